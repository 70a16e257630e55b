' Menu handlers that read or rewrite the text in TextBox1 as lines split on CRLF, with fields
' separated by "|". Two import handlers fill TextBox1 from a file chosen in a dialog and store its
' path in FileRemoto: a .DAT file, keeping only its "<LIBRETTO>" lines, or a .JOB file of
' code=value lines turned into pipe records. Another handler rewrites type-1 and type-2 rows in
' place by inserting a height field, and another copies 70-character lines to the clipboard as
' tab-separated text. TextBox1_TextChanged copies the text into Libretto on every change, so each
' handler that assigns TextBox1.Text also updates Libretto.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub RendiLibrettoAltimetricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendiLibrettoAltimetricoToolStripMenuItem.Click
        Dim g As Integer
        Dim Righe As Object = Split(TextBox1.Text, vbCrLf)
        Dim Campi As Object
        Dim AltezzaStazione As String
        ' The last element is not processed; it is empty when the text ends with a line break.
        For g = 0 To UBound(Righe) - 1
            ' Lines containing a comma are left unchanged.
            If Not InStr(Righe(g), ",") > 0 Then
                Campi = Split(Righe(g), "|")
                ' Val picks the row type from the first field; a non-numeric first field gives 0,
                ' and the row is left as it is.
                Select Case Val(Campi(0))
                    Case 1
                        ' Because of the trailing pipe, UBound 3 means three data fields. For
                        ' example, "1|A|B|" becomes "1|A|1.50|B|".
                        If UBound(Campi) = 3 Then ' manca la prospettiva
                            Righe(g) = Campi(0) & "|" & Campi(1) & "|" & "1.50" & "|" & Campi(2) & "|"
                            AltezzaStazione = "1.50"
                        ElseIf UBound(Campi) = 4 Then
                            ' AltezzaStazione carries the height from the last type-1 row into the
                            ' type-2 rows that follow it. Before any type-1 row it is unset, and that
                            ' field is written empty.
                            AltezzaStazione = Campi(2)
                        End If
                    Case 2
                        If UBound(Campi) = 6 Then
                            ' Six data fields get AltezzaStazione inserted before the last one.
                            ' For example, "2|a|b|c|d|e|" becomes "2|a|b|c|d|h|e|".
                            Righe(g) = Campi(0) & "|" & Campi(1) & "|" & Campi(2) & "|" & Campi(3) & "|" & Campi(4) & "|" & AltezzaStazione & "|" & Campi(5) & "|"
                        ElseIf UBound(Campi) = 5 Then
                            ' A five-field row gets "100.000" as its fourth field and AltezzaStazione
                            ' as its sixth. For example, "2|P|A|D|Z|" becomes "2|P|A|100.000|D|h|Z|".
                            Righe(g) = Campi(0) & "|" & Campi(1) & "|" & Campi(2) & "|" & "100.000" & "|" & Campi(3) & "|" & AltezzaStazione & "|" & Campi(4) & "|"
                        End If
                End Select
            End If
        Next
        ' Join uses the same separator as Split, so lines that were not touched come back
        ' unchanged.
        TextBox1.Text = Join(Righe, vbCrLf)
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0
    End Sub

    Private Sub DaSpyPreIIIStoricoLibrettiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaSpyPreIIIStoricoLibrettiToolStripMenuItem.Click
        Dim cDlg As New OpenFileDialog With {.Filter = "Storico SpyPre (*.DAT)|*.DAT", .Multiselect = False, .RestoreDirectory = False, .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SpyPreIII\Storico_Libretti\"}

        If cDlg.ShowDialog = DialogResult.OK Then
            ' FileRemoto is shared form state that keeps the imported file's path.
            FileRemoto = cDlg.FileName
            Dim DaImportare As String = My.Computer.FileSystem.ReadAllText(FileRemoto)
            Dim Righe As Object = Split(DaImportare, vbCrLf)
            ' DaImportare is reused as the accumulator for the kept lines.
            DaImportare = ""
            Dim Campi As Object
            Dim h As Integer
            For h = 0 To UBound(Righe)
                Campi = Split(Righe(h), ",")
                If Campi(0) = "<LIBRETTO>" Then
                    ' "<LIBRETTO>" plus its comma is 11 characters, so Mid from position 12 keeps
                    ' only the text after that prefix.
                    DaImportare = DaImportare & Mid(Righe(h), 12) & vbCrLf
                End If
            Next
            TextBox1.Text = DaImportare
            TextBox1.SelectionStart = 0
            TextBox1.SelectionLength = 0
        End If

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Each assignment to TextBox1.Text in this class passes through here, which keeps Libretto
        ' equal to the box's text.
        Libretto = TextBox1.Text
    End Sub

    Private Sub CopiaCensuarioPerFoglioElettronicoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaCensuarioPerFoglioElettronicoToolStripMenuItem.Click
        Dim Censuario As String
        Dim i As Integer
        Dim Righe As Object
        Dim Tabella As String

        Righe = Split(TextBox1.Text, vbCrLf)
        For i = 0 To UBound(Righe)
            ' Only lines exactly 70 characters long are collected.
            If Len(Righe(i)) = 70 Then
                Censuario = Censuario & Righe(i) & vbCrLf
            End If
        Next
        ' Turning pipes into tabs makes each field land in its own cell when pasted into a
        ' spreadsheet.
        Tabella = Replace(Censuario, "|", vbTab)

        ' When no line has 70 characters, Tabella stays empty and the message branch runs.
        If Tabella <> "" Then
            Clipboard.SetText(Tabella)
            MsgBox(Tabella)
        Else
            MsgBox("Nessun Censuario da copiare!")
        End If
    End Sub

    Private Sub DaTrimble5600JobToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaTrimble5600JobToolStripMenuItem.Click
        Dim cDlg As New OpenFileDialog With {.Filter = "Trimble 5600 file (*.JOB)|*.JOB", .Multiselect = False, .RestoreDirectory = False}
        Dim DaImportare As String
        Dim Righe As Object
        Dim Campi As Object
        Dim h As Integer
        Dim fProgetto As String = Nothing
        Dim fNumColl As String = Nothing
        Dim fOperatore As String = Nothing
        Dim fNumStaz As String = Nothing
        Dim fCampo1 As String = Nothing
        Dim fCampo2 As String = Nothing

        If cDlg.ShowDialog = DialogResult.OK Then
            FileRemoto = cDlg.FileName
            DaImportare = My.Computer.FileSystem.ReadAllText(FileRemoto)
            Righe = Split(DaImportare, vbCrLf)
            '0|16022026|9999|G693|0010|1|COGNOME NOME|GEOMETRA|PADOVA|
            '9|10|10|20|0|PREGEO 10.00-G,APAG 2.15|FR|STAZIONE TOTALE|
            DaImportare = "0|16022026|9999|G693|0010|1|COGNOME NOME|GEOMETRA|PADOVA|" & vbCrLf &
                        "9|10|10|20|0|PREGEO 10.00-G,APAG 2.15|FR|STAZIONE TOTALE|" & vbCrLf
            Dim fOra As String
            Dim fData As String

            ' Each line is read as code=value. Values stay in the f variables between lines, so
            ' each output row uses the most recent value seen for each code.
            For h = 0 To UBound(Righe) - 1
                Campi = Split(Righe(h), "=")
                Select Case Campi(0)

                    Case "2" ' operatore
                        fOperatore = Campi(1)

                    Case "4"
                        fProgetto = Campi(1)

                    ' The "1|" row is written when code 3 is read. Operator and project must
                    ' therefore appear earlier in the file, or that row gets empty or earlier
                    ' values.
                    Case "3" ' data
                        fData = Campi(1)
                        DaImportare = DaImportare & "1|" & fOperatore & "|" & fData & "|" & fProgetto & "|" & vbCrLf

                    Case "5" ' numero stazione
                        fNumStaz = Campi(1)

                    Case "6"
                        fNumColl = Campi(1)

                    Case "7"
                        fCampo1 = Campi(1)

                    Case "8"
                        fCampo2 = Campi(1)

                    ' Code 9 closes a station. It emits a "2|" row from the latest codes 5, 7, 8,
                    ' 9, 6 and 4, in that order.
                    Case "9"
                        fOra = Campi(1)
                        '2|016|STZ 1|269|004|NP|NP|
                        DaImportare = DaImportare & "2|" & fNumStaz & "|" & fCampo1 & "|" & fCampo2 & "|" & fOra & "|" & fNumColl & "|" & fProgetto & "|" & vbCrLf
                End Select
            Next

            TextBox1.Text = DaImportare
            ' The caret is placed at the end of the imported text.
            TextBox1.SelectionStart = Len(TextBox1.Text)

        End If

    End Sub

    Private Sub RinumeraPuntiInRighe78ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RinumeraPuntiInRighe78ToolStripMenuItem.Click
        ' ShowDialog opens RinumeraRiga8 modally, so this handler returns only after that form
        ' closes.
        RinumeraRiga8.ShowDialog()
    End Sub

    Private Sub AttivaPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AttivaPregeoToolStripMenuItem.Click
        Pregeo.LancioPregeo()
    End Sub

    Private Sub ImportaPuntiDaEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaPuntiDaEstrattoToolStripMenuItem.Click
        ' ImportaPuntiEstratto is also opened modally.
        ImportaPuntiEstratto.ShowDialog()
    End Sub

End Class
