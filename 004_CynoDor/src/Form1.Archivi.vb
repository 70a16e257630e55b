' Merges rows from pipe-separated text into archive text files kept in CartellaOK_GeoRISORSE. The
' text is either Libretto or each .EMP file in a chosen folder. Fields 3 and 4 of the first row
' name the archive through PercorsoArchivio, and every "6|DITTA|" or "6|PARTICELLA|" row not
' already present as a whole line is appended. The shared buffer ArchivioDitte holds each archive
' in turn: it is reset, filled from the existing file, extended and written back in full.
Imports System.ComponentModel
Imports System.Text
Imports CynoDor.OK_Geo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub LibrettoDaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibrettoDaPDFToolStripMenuItem.Click


    End Sub
    Private Sub ArchiviaDitteToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub
    ''' <summary>
    ''' The header row must split into at least five fields (UBound 4 or more). For example,
    ''' "a|b|c|d|e" gives the archive DITTE-d-e.txt.
    ''' </summary>
    Sub ArchiviaDitte()
        Dim Testo As String = Libretto
        If Trim(Testo) = "" Then
            Exit Sub
        End If
        ' Clearing the buffer first means a missing archive starts empty instead of carrying over
        ' text loaded by an earlier call.
        ArchivioDitte = ""

        Dim EsplodePerRiga
        EsplodePerRiga = Split(Testo, vbCrLf)
        Dim EsplodeRif
        EsplodeRif = Split(EsplodePerRiga(0), "|")
        If UBound(EsplodeRif) < 4 Then
            Exit Sub
        End If

        Dim PercorsoDitte As String = PercorsoArchivio("DITTE", EsplodeRif(3), EsplodeRif(4))
        If PercorsoDitte = "" Then
            Exit Sub
        End If
        If Dir(PercorsoDitte, FileAttribute.Normal) <> "" Then
            ArchivioDitte = My.Computer.FileSystem.ReadAllText(PercorsoDitte)
        End If
        Dim i As Long

        ' The last piece, after the final vbCrLf, is examined too: it is the last row of a text
        ' that does not end in vbCrLf.
        For i = 0 To UBound(EsplodePerRiga)
            ' As in the folder import, a row that the archive already holds is not added again.
            If InStr(EsplodePerRiga(i), "6|DITTA|") > 0 And InStr(vbCrLf & ArchivioDitte, vbCrLf & EsplodePerRiga(i) & vbCrLf) = 0 Then
                ArchivioDitte = ArchivioDitte & EsplodePerRiga(i) & vbCrLf
            End If
        Next

        ' Append is False, so the file is replaced by the merged buffer. ASCII encoding writes any
        ' non-ASCII character as "?".
        My.Computer.FileSystem.WriteAllText(PercorsoDitte, ArchivioDitte, False, System.Text.Encoding.ASCII)

    End Sub
    ''' <summary>
    ''' The only step is to run ArchiviaParticelle on the current Libretto text.
    ''' </summary>
    Private Sub ArchiviaParticelleToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ArchiviaParticelle()

    End Sub

    ''' <summary>
    ''' Does the same as ArchiviaDitte, but for the PARTICELLE archive and "6|PARTICELLA|" rows. It
    ''' reuses the ArchivioDitte buffer.
    ''' </summary>
    Sub ArchiviaParticelle()
        Dim Testo As String = Libretto
        If Trim(Testo) = "" Then
            Exit Sub
        End If
        ArchivioDitte = ""

        Dim EsplodePerRiga
        EsplodePerRiga = Split(Testo, vbCrLf)
        Dim EsplodeRif
        EsplodeRif = Split(EsplodePerRiga(0), "|")
        If UBound(EsplodeRif) < 4 Then
            Exit Sub
        End If

        Dim PercorsoParticelle As String = PercorsoArchivio("PARTICELLE", EsplodeRif(3), EsplodeRif(4))
        If PercorsoParticelle = "" Then
            Exit Sub
        End If
        If Dir(PercorsoParticelle, FileAttribute.Normal) <> "" Then
            ArchivioDitte = My.Computer.FileSystem.ReadAllText(PercorsoParticelle)
        End If
        Dim i As Long

        For i = 0 To UBound(EsplodePerRiga)
            ' The vbCrLf on both sides makes this a whole-line match that also works on the
            ' archive's first line. For example, with archive "X" & vbCrLf & "Y" & vbCrLf, the row
            ' "Y" is found, while "YZ" would be added.
            If InStr(EsplodePerRiga(i), "6|PARTICELLA|") > 0 And InStr(vbCrLf & ArchivioDitte, vbCrLf & EsplodePerRiga(i) & vbCrLf) = 0 Then
                ArchivioDitte = ArchivioDitte & EsplodePerRiga(i) & vbCrLf
            End If
        Next

        My.Computer.FileSystem.WriteAllText(PercorsoParticelle, ArchivioDitte, False, System.Text.Encoding.ASCII)

    End Sub
    Private Sub CreaArchivioDaEstrattiToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' For example, ("DITTE", "A1", "7") gives CartellaOK_GeoRISORSE &amp; "\DITTE-A1-7.txt". A
    ''' part containing a character not allowed in file names gives "", which every caller treats as
    ''' a reason to skip.
    ''' </summary>
    Private Function PercorsoArchivio(Prefisso As String, Parte1 As String, Parte2 As String) As String
        Dim NomeFile As String = Prefisso & "-" & Parte1 & "-" & Parte2 & ".txt"
        If NomeFile.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Then
            Return ""
        End If
        Return CartellaOK_GeoRISORSE & "\" & NomeFile
    End Function
    ''' <summary>
    ''' The import makes two passes over the same file list, the first for DITTE and the second for
    ''' PARTICELLE. Each file is matched to its own archive through its header.
    ''' </summary>
    Sub CreaArchivioDaEstratti()
        ' Any error, such as an unreadable file, moves on to the next statement instead of
        ' stopping the import; an archive that cannot be read is left as it is.
        On Error Resume Next
        Dim Cartella As String
        FolderBrowserDialog1.Description = "Seleziona la cartella con Estratti.EMP"

        ' Cancelling the dialog ends the import before ListBox1 is touched.
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Testo As String

        Dim i As Long
        Dim iRiga As Long
        Cartella = FolderBrowserDialog1.SelectedPath
        If Trim(Cartella) = "" Then
            Exit Sub
        End If
        ' ListBox1 holds the file list for both passes, so it is cleared before being filled with
        ' this folder's files.
        ListBox1.Items.Clear()

        For Each Fl As String In My.Computer.FileSystem.GetFiles(Cartella)
            ' The extension, in any case.
            If UCase(System.IO.Path.GetExtension(Fl)) = ".EMP" Then
                ListBox1.Items.Add(Fl)

            End If
        Next
        For i = 0 To ListBox1.Items.Count - 1

            Testo = My.Computer.FileSystem.ReadAllText(ListBox1.Items(i))
            ArchivioDitte = ""

            Dim EsplodePerRiga
            EsplodePerRiga = Split(Testo, vbCrLf)
            Dim EsplodeRif
            ' Appending "||||" guarantees indices 3 and 4 exist even for a short header. For
            ' example, "A" becomes "A||||", which splits into five fields, so index 4 is "".
            EsplodeRif = Split(EsplodePerRiga(0) & "||||", "|")

            ' Files whose header contains "AUTOALLESTITO" are left out of both archives.
            If InStr(EsplodePerRiga(0), "AUTOALLESTITO") > 0 Then
                Continue For
            End If
            Dim PercorsoDitte As String = PercorsoArchivio("DITTE", EsplodeRif(3), EsplodeRif(4))
            If PercorsoDitte = "" Then
                Continue For
            End If
            If Dir(PercorsoDitte, FileAttribute.Normal) <> "" Then
                ' Clearing Err first means only a failure of this read is tested. Skipping then
                ' keeps an existing archive from being overwritten with the new rows alone.
                Err.Clear()
                ArchivioDitte = My.Computer.FileSystem.ReadAllText(PercorsoDitte)
                If Err.Number <> 0 Then Continue For
            End If

            ' The loop stops before the last piece after the final vbCrLf, so that piece is never
            ' examined. For a file ending in vbCrLf, that piece is empty.
            For iRiga = 0 To UBound(EsplodePerRiga) - 1
                If InStr(EsplodePerRiga(iRiga), "6|DITTA|") > 0 Then
                    ' A line that the archive already holds as a whole line is not added again.
                    If InStr(vbCrLf & ArchivioDitte, vbCrLf & EsplodePerRiga(iRiga) & vbCrLf) > 0 Then
                    Else
                        ArchivioDitte = ArchivioDitte & EsplodePerRiga(iRiga) & vbCrLf
                    End If
                End If
            Next

            My.Computer.FileSystem.WriteAllText(PercorsoDitte, ArchivioDitte, False, System.Text.Encoding.ASCII)

        Next

        ' This second pass repeats the file reads and header checks of the first pass, but fills
        ' the PARTICELLE archive.
        For i = 0 To ListBox1.Items.Count - 1

            Testo = My.Computer.FileSystem.ReadAllText(ListBox1.Items(i))
            ArchivioDitte = ""

            Dim EsplodePerRiga
            EsplodePerRiga = Split(Testo, vbCrLf)
            Dim EsplodeRif
            EsplodeRif = Split(EsplodePerRiga(0) & "||||", "|")

            If InStr(EsplodePerRiga(0), "AUTOALLESTITO") > 0 Then
                Continue For
            End If
            Dim PercorsoParticelle As String = PercorsoArchivio("PARTICELLE", EsplodeRif(3), EsplodeRif(4))
            If PercorsoParticelle = "" Then
                Continue For
            End If
            If Dir(PercorsoParticelle, FileAttribute.Normal) <> "" Then
                Err.Clear()
                ArchivioDitte = My.Computer.FileSystem.ReadAllText(PercorsoParticelle)
                If Err.Number <> 0 Then Continue For
            End If

            For iRiga = 0 To UBound(EsplodePerRiga) - 1
                If InStr(EsplodePerRiga(iRiga), "6|PARTICELLA|") > 0 Then
                    If InStr(vbCrLf & ArchivioDitte, vbCrLf & EsplodePerRiga(iRiga) & vbCrLf) > 0 Then
                    Else
                        ArchivioDitte = ArchivioDitte & EsplodePerRiga(iRiga) & vbCrLf
                    End If
                End If
            Next

            My.Computer.FileSystem.WriteAllText(PercorsoParticelle, ArchivioDitte, False, System.Text.Encoding.ASCII)

        Next



    End Sub

    ''' <summary>
    ''' The only step is to call SalvaConNome.
    ''' </summary>
    Private Sub SalvaConNomeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaConNomeToolStripMenuItem.Click
        SalvaConNome()

    End Sub


End Class
