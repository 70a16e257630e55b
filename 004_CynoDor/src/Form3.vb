' Merges records from survey text into archive files kept in the CartellaOK_GeoRISORSE folder, one
' file per key, where the key is fields 3 and 4 of the text's first line. Lines containing
' "6|DITTA|" go to DITTE-<f3>-<f4>.txt and lines containing "6|PARTICELLA|" go to
' PARTICELLE-<f3>-<f4>.txt. ArchiviaDitte and ArchiviaParticelle take the text from Libretto,
' while CreaArchivioDaEstratti takes it from every .EMP file in a chosen folder. Every path loads
' any existing archive, appends the lines it lacks, and rewrites the whole file. The shared
' ArchivioDitte variable holds the archive being built for both kinds of file.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Private Sub LibrettoDaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibrettoDaPDFToolStripMenuItem.Click

    End Sub

    Private Sub ArchiviaDitteToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Example: a first line "a|b|c|X|Y" selects DITTE-X-Y.txt, which is created by the final write
    ''' if it does not exist yet.
    ''' </summary>
    Sub ArchiviaDitte()
        Dim i As Long
        Dim Libr As String = Libretto
        ' Blank text returns before any file is read or written.
        If Trim(Libr) = "" Then Exit Sub

        ' Cleared so that content left by an earlier call cannot be written into this key's file.
        ArchivioDitte = ""
        Dim VetViaLibr As Object = Split(Libr, vbCrLf)
        Dim VetLe As Object = Split(VetViaLibr(0), "|")
        ' A first line with fewer than five fields gives no key, so nothing is written.
        ' ArchivioDitte is already empty at this point.
        If UBound(VetLe) < 4 Then Exit Sub

        If Dir$(CartellaOK_GeoRISORSE & "\" & "DITTE-" & VetLe(3) & "-" & VetLe(4) & ".txt") <> "" Then
            ArchivioDitte = My.Computer.FileSystem.ReadAllText(CartellaOK_GeoRISORSE & "\" & "DITTE-" & VetLe(3) & "-" & VetLe(4) & ".txt")
        End If

        ' The last split element is read too: the last row of a text that does not end with
        ' vbCrLf. A row that the archive already holds is not added again.
        For i = 0 To UBound(VetViaLibr)
            ' Wrapping both sides in vbCrLf makes only whole lines match. With an archive of
            ' "6|DITTA|AB" and a row "6|DITTA|A", the search finds nothing, so the row is added.
            If InStr(VetViaLibr(i), "6|DITTA|") > 0 And InStr(vbCrLf & ArchivioDitte, vbCrLf & VetViaLibr(i) & vbCrLf) = 0 Then
                ArchivioDitte = ArchivioDitte & VetViaLibr(i) & vbCrLf
            End If
        Next i

        ' Passing False replaces the file instead of appending to it. Characters outside ASCII are
        ' written as "?".
        My.Computer.FileSystem.WriteAllText(CartellaOK_GeoRISORSE & "\" & "DITTE-" & VetLe(3) & "-" & VetLe(4) & ".txt", ArchivioDitte, False, System.Text.Encoding.ASCII)

    End Sub
    Private Sub ArchiviaParticelleToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ArchiviaParticelle()
    End Sub
    ''' <summary>
    ''' Follows the same steps as ArchiviaDitte, but for PARTICELLA rows and the PARTICELLE file. It
    ''' reuses the ArchivioDitte buffer.
    ''' </summary>
    Sub ArchiviaParticelle()
        Dim i As Long
        Dim Libr As String = Libretto
        If Trim(Libr) = "" Then Exit Sub

        ArchivioDitte = ""
        Dim VetViaLibr As Object = Split(Libr, vbCrLf)
        Dim VetLe As Object = Split(VetViaLibr(0), "|")
        If UBound(VetLe) < 4 Then Exit Sub

        If Dir$(CartellaOK_GeoRISORSE & "\" & "PARTICELLE-" & VetLe(3) & "-" & VetLe(4) & ".txt") <> "" Then
            ArchivioDitte = My.Computer.FileSystem.ReadAllText(CartellaOK_GeoRISORSE & "\" & "PARTICELLE-" & VetLe(3) & "-" & VetLe(4) & ".txt")
        End If


        For i = 0 To UBound(VetViaLibr)
            If InStr(VetViaLibr(i), "6|PARTICELLA|") > 0 And InStr(vbCrLf & ArchivioDitte, vbCrLf & VetViaLibr(i) & vbCrLf) = 0 Then
                ArchivioDitte = ArchivioDitte & VetViaLibr(i) & vbCrLf
            End If
        Next i

        My.Computer.FileSystem.WriteAllText(CartellaOK_GeoRISORSE & "\" & "PARTICELLE-" & VetLe(3) & "-" & VetLe(4) & ".txt", ArchivioDitte, False, System.Text.Encoding.ASCII)

    End Sub
    Private Sub CreaArchivioDaEstrattiToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    'estratti
    Sub CreaArchivioDaEstratti()
        ' Any error, such as an unreadable file, moves on to the next statement instead of
        ' stopping the import; an archive that cannot be read is left as it is.
        On Error Resume Next
        Dim Libr As String
        Dim i As Long
        ' Cancelling the dialog returns without changing any archive.
        FolderBrowserDialog1.Description = "Seleziona la cartella con Estratti.EMP"
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim Nomefile As String = FolderBrowserDialog1.SelectedPath

        If Trim(Nomefile) = "" Then Exit Sub
        ' The list box holds the files to import and is read by both passes below.
        ListBox1.Items.Clear()
        Dim b As Long
        ' GetFiles lists only the top level of the folder, not its subfolders.
        For Each f In My.Computer.FileSystem.GetFiles(Nomefile)
            ' Matches the extension ".EMP", ignoring case.
            If UCase(System.IO.Path.GetExtension(f)) = ".EMP" Then
                ListBox1.Items.Add(f)
            End If
        Next

        ' The first pass builds the DITTE archives for every listed file. The second pass does the
        ' same for the PARTICELLE archives.
        For b = 0 To ListBox1.Items.Count - 1
            Libr = My.Computer.FileSystem.ReadAllText(ListBox1.Items(b))

            ArchivioDitte = ""
            Dim VetViaLibr As Object = Split(Libr, vbCrLf)
            ' Adding "||||" guarantees fields up to index 4 even for a header with no separators.
            Dim VetLe As Object = Split(VetViaLibr(0) & "||||", "|")
            ' A file whose first line contains "AUTOALLESTITO" adds nothing to any archive.
            If InStr(VetViaLibr(0), "AUTOALLESTITO") > 0 Then
            Else
                If Dir$(CartellaOK_GeoRISORSE & "\" & "DITTE-" & VetLe(3) & "-" & VetLe(4) & ".txt") <> "" Then
                    ' Clearing Err first means the check that follows sees only an error from this
                    ' read.
                    Err.Clear()
                    ArchivioDitte = My.Computer.FileSystem.ReadAllText(CartellaOK_GeoRISORSE & "\" & "DITTE-" & VetLe(3) & "-" & VetLe(4) & ".txt")
                    If Err.Number <> 0 Then Continue For
                End If


                ' The loop stops one element early. The text after the final vbCrLf, which is
                ' empty when the file ends with vbCrLf, is never checked.
                For i = 0 To UBound(VetViaLibr) - 1
                    If InStr(VetViaLibr(i), "6|DITTA|") > 0 Then
                        ' A line that the archive already holds as a whole line is not added
                        ' again.
                        If InStr(vbCrLf & ArchivioDitte, vbCrLf & VetViaLibr(i) & vbCrLf) > 0 Then
                        Else
                            ArchivioDitte = ArchivioDitte & VetViaLibr(i) & vbCrLf
                        End If
                    End If
                Next i

                ' The file is rewritten even when no line was added.
                My.Computer.FileSystem.WriteAllText(CartellaOK_GeoRISORSE & "\" & "DITTE-" & VetLe(3) & "-" & VetLe(4) & ".txt", ArchivioDitte, False, System.Text.Encoding.ASCII)
            End If
        Next

        ' Each file is read and split again. ArchivioDitte is reset so it holds only the
        ' PARTICELLE archive for this key.
        For b = 0 To ListBox1.Items.Count - 1
            Libr = My.Computer.FileSystem.ReadAllText(ListBox1.Items(b))

            ArchivioDitte = ""
            Dim VetViaLibr As Object = Split(Libr, vbCrLf)
            Dim VetLe As Object = Split(VetViaLibr(0) & "||||", "|")
            If InStr(VetViaLibr(0), "AUTOALLESTITO") > 0 Then
            Else

                If Dir$(CartellaOK_GeoRISORSE & "\" & "PARTICELLE-" & VetLe(3) & "-" & VetLe(4) & ".txt") <> "" Then
                    Err.Clear()
                    ArchivioDitte = My.Computer.FileSystem.ReadAllText(CartellaOK_GeoRISORSE & "\" & "PARTICELLE-" & VetLe(3) & "-" & VetLe(4) & ".txt")
                    If Err.Number <> 0 Then Continue For
                End If


                For i = 0 To UBound(VetViaLibr) - 1
                    If InStr(VetViaLibr(i), "6|PARTICELLA|") > 0 Then
                        If InStr(vbCrLf & ArchivioDitte, vbCrLf & VetViaLibr(i) & vbCrLf) > 0 Then
                        Else
                            ArchivioDitte = ArchivioDitte & VetViaLibr(i) & vbCrLf
                        End If
                    End If
                Next i

                My.Computer.FileSystem.WriteAllText(CartellaOK_GeoRISORSE & "\" & "PARTICELLE-" & VetLe(3) & "-" & VetLe(4) & ".txt", ArchivioDitte, False, System.Text.Encoding.ASCII)
            End If
        Next


    End Sub
    Private Sub SalvaConNomeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaConNomeToolStripMenuItem.Click
        SalvaConNome()
    End Sub

End Class
