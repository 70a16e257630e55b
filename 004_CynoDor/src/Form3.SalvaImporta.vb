' Validates, exports and loads the libretto text held in TextBox1 and in the shared LibrettoSplit
' structure, driven by Form3's toolbar buttons. The Pregeo export is a chain: SalPregeo recomposes
' and checks the libretto and reports through ContinuaSiNo, and SalvaTecnicoInPregeoINI and
' SalvaElaboraConPregeo run only if that flag is not -1. SalvaElaboraConPregeo may launch
' OK_Estratti.exe to pick an associated estratto, empties the TEMP folder under CartellaOK_Geo and
' writes IMPORTA_LIBRETTO.TXT before calling SalvaLibrettoInPregeo. The other actions save the box
' as a .DAT file without rows carrying certain tags, or fill it from a .DAT, a .TXT or the
' clipboard. Logato = 10 blocks both save paths.
Imports System.IO
Imports System.Text
Partial Public Class Form3
    Inherits System.Windows.Forms.Form


    Sub SalvaElaboraConPregeo()

        ' Logato = 10 exits silently here, because the toolbar handler has already shown the demo
        ' message.
        If Logato = 10 Then Exit Sub
        Dim LoStr, CloT As String
        Dim n As Long
        Dim VettoreMOD As Object

        With LibrettoSplit

            If .Libretto = "" Then

                MsgBox("Svegliaaaaaaaa... Il Libretto è vuoto!!!")
                Exit Sub

            End If

            VettoreMOD = Split(.Libretto, vbCrLf)

            CloT = ""
            ' Drops every line containing "6|<". The last split element is skipped, so the
            ' libretto must end with CRLF or its final line is lost.
            For n = 0 To UBound(VettoreMOD) - 1
                If InStr(VettoreMOD(n), "6|<") < 1 Then
                    CloT = CloT & VettoreMOD(n) & vbCrLf
                End If
            Next

            LoStr = CloT

            ' With no estratto name and a type other than "CM", the user may pick one. A "CM"
            ' libretto never keeps a name.
            If .EstrattoNome = "" Then

                If Not (LibrettoSplit.LibrettoTipologiaPregeo = "CM") Then
                    If MsgBox("Vuoi associare un Estratto al Libretto?", vbYesNo) = vbYes Then

                        ' The old file is deleted first, so its presence after the helper exits
                        ' proves the helper wrote it.
                        If Dir(CartellaOK_Geo & "\TEMP\ESTRATTOASSOCIATO.txt") <> "" Then
                            Kill(CartellaOK_Geo & "\TEMP\ESTRATTOASSOCIATO.txt")
                        End If

                        Dim proc As Process = Process.Start(Application.StartupPath & "\OK_Estratti.exe", "ASSOCIA")
                        ' Blocks until the helper closes, so the file is read only once it is
                        ' complete.
                        proc.WaitForExit()
                        proc.Dispose()

                        If Dir(CartellaOK_Geo & "\TEMP\ESTRATTOASSOCIATO.txt") <> "" Then
                            With My.Computer.FileSystem
                                Dim paf As String = .ReadAllText(CartellaOK_Geo & "\TEMP\ESTRATTOASSOCIATO.txt")
                                ' The file holds a path, and only its uppercased file name is
                                ' kept. For example, "C:\A\estr01.pdf" gives "ESTR01.PDF".
                                CloT = UCase(System.IO.Path.GetFileName(paf))
                            End With
                        Else
                            ' "N" marks "no estratto", both here and when the user answers No.
                            CloT = "N"
                        End If
                        .EstrattoNome = CloT

                    Else
                        .EstrattoNome = "N"
                    End If
                End If
            Else
                If .LibrettoTipologiaPregeo = "CM" Then
                    .EstrattoNome = ""
                End If
            End If

            ' Dir is checked first because Kill raises an error when no file matches. This runs
            ' after ESTRATTOASSOCIATO.txt was read, so that file is wiped too.
            If Dir(CartellaOK_Geo & "\TEMP\*.txt") <> "" Then
                Kill(CartellaOK_Geo & "\TEMP\*.txt")
            End If

            ' Written after the wipe so it survives it. Encoding.Default is the system ANSI code
            ' page.
            My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\TEMP\IMPORTA_LIBRETTO.TXT", .SoloLibretto, False, System.Text.Encoding.Default)

            VettoreMOD = Split(LoStr, vbCrLf)

            Dim Vettore As Object = Split(VettoreMOD(0), "|")

            ' The first kept line must have at least three "|" fields. Characters 7–8 of field 1
            ' join field 2: field 1 "ABCDEFGHIJ" and field 2 "123" give "GH123".
            LoStr = Mid(Vettore(1), 7, 2) & Vettore(2)
            .NomeLibrettoDat = LoStr
            SalvaLibrettoInPregeo()

            ' Puts the caret at the end of the text with nothing selected.
            TextBox1.SelectionStart = Len(TextBox1.Text)
            TextBox1.SelectionLength = 0

        End With

    End Sub


    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click

        If Logato = 10 Then
            MsgBox("Versione Demo!")
            Exit Sub
        End If

        ' SalPregeo sets ContinuaSiNo to 1 only when every check passes.
        SalPregeo()
        If ContinuaSiNo = -1 Then Exit Sub
        SalvaTecnicoInPregeoINI()
        SalvaElaboraConPregeo()

    End Sub


    ''' <summary>
    ''' Refreshes LibrettoSplit from the current text, then rejects it on the first failed check,
    ''' showing a message.
    ''' </summary>
    Sub SalPregeo()

        If Logato = 10 Then Exit Sub

        RicomponiLibretto()
        EsplodiLibretto()
        SplitRigaZeroNove()

        ' Set to failure before any check, so every early Exit Sub leaves -1 for the caller.
        ContinuaSiNo = -1

        Dim LoStr, CloT As String
        Dim n As Long

        With LibrettoSplit

            LoStr = .LibrettoData

            ' The only date check is its length: anything under 8 characters is refused.
            If Len(LoStr) < 8 Then
                MsgBox("Data errata! " & vbCrLf & vbCrLf & .LibrettoData & vbCrLf & vbCrLf & "Correggere e ripetere l'operazione!")
                Exit Sub
            End If

            LoStr = .LibrettoProtocollo

            ' The checks run in order. "0123" fails here, "" or "  " fails the blank test, and
            ' "12A4" fails the digit loop.
            If Mid(LoStr, 1, 1) = "0" Then
                MsgBox("Il protocollo non può iniziare con 0")
                Exit Sub
            End If

            If Trim(LoStr) = "" Then
                MsgBox("Protocollo mancante!")
                Exit Sub
            End If

            CloT = "1234567890"
            For n = 1 To Len(LoStr)
                If InStr(CloT, Mid(LoStr, n, 1)) < 1 Then
                    MsgBox("Protocollo errato! Deve essere un numero!")
                    Exit Sub
                End If
            Next


            'evitare malagrioli!!!!
            If Len(LoStr) > 8 Then
                ' Reached only by all-digit strings, so "123456789" passes the loop and is refused
                ' here.
                MsgBox("Protocollo max lunghezza 8 caratteri!")
                Exit Sub
            End If

            If .LibrettoTipologiaPregeo = "CM" Then .EstrattoNome = ""

            ' The limit applied is 33 characters.
            If Len(.EstrattoNome) > 33 Then

                MsgBox("Lunghezza nome estratto superiore a 29 caratteri!" & vbCrLf & .EstrattoNome)
                Exit Sub

            End If

            If InStr(.EstrattoNome, " ") > 0 Then

                MsgBox("Sono presenti spazi nel nome dell'estratto!" & vbCrLf & .EstrattoNome)
                Exit Sub

            End If

            ' Any occurrence of this text anywhere in the libretto blocks the save.
            If InStr(.Libretto, "AGG.IN AUTOM.I CAMPI: QUOTA") <> 0 Then

                MsgBox("Errore di Descrizione nelle righe 8 Altimetriche!" & vbCrLf & "AGG.IN AUTOM.I CAMPI: QUOTA")

                Exit Sub
            End If

            ' Reached only when every check above has passed.
            ContinuaSiNo = 1

        End With


    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click

        RicomponiLibretto()
        ' The dialog is modal, so EstraiDatiDaLibretto runs only after Form6 closes.
        Form6.ShowDialog()
        EstraiDatiDaLibretto()

    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        Form5.ShowDialog()
    End Sub


    Sub SalvaConNome()

        ' Works on the raw TextBox1 text and does not call SalPregeo, so no validation runs first.
        If Logato = 10 Then
            MsgBox("Versione Demo!")
            Exit Sub
        End If

        Dim LoStr As String
        Dim Vettore As Object


        LoStr = TextBox1.Text

        If Trim(LoStr) = "" Then
            MsgBox("Occio!" & vbCrLf & "Non è presente nessun Libretto!")
            Exit Sub
        End If
        ' The last row is ended too, so that the loop below keeps it.
        If Not LoStr.EndsWith(vbCrLf) Then LoStr &= vbCrLf

        Vettore = Split(LoStr, vbCrLf)
        Dim n As Integer
        Dim Testo As String

        ' The last split element, empty, is skipped, as in SalvaElaboraConPregeo.
        For n = 0 To UBound(Vettore) - 1

            ' A row is kept only if it holds none of the six tags.
            If InStr(Vettore(n), "<EMP>") <= 0 And InStr(Vettore(n), "<FIS>") <= 0 And
                InStr(Vettore(n), "<ISC>") <= 0 And InStr(Vettore(n), "<MAI>") <= 0 And
                InStr(Vettore(n), "<TEL>") <= 0 And InStr(Vettore(n), "<INT>") <= 0 Then
                Testo = Testo & Vettore(n) & vbCrLf
            End If

        Next

        Dim FilNam As String

        With New SaveFileDialog
            .Filter = "DAT files (*.DAT)|*.DAT|All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Comparisons on Windows ignore case, so uppercasing the path still writes to the
                ' chosen file.
                FilNam = UCase(.FileName)
            Else
                Exit Sub
            End If
        End With

        ' ASCII encoding turns each non-ASCII character into "?". The chosen file is overwritten.
        My.Computer.FileSystem.WriteAllText(FilNam, Testo, False, System.Text.Encoding.ASCII)

        TextBox1.SelectionStart = Len(TextBox1.Text)
        TextBox1.SelectionLength = 0

    End Sub

    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        SalvaConNome()
    End Sub

    Private Sub ToolStripButton17_Click(sender As Object, e As EventArgs) Handles ToolStripButton17.Click
        CaricaPDF()
    End Sub

    Private Sub ToolStripButton18_Click(sender As Object, e As EventArgs) Handles ToolStripButton18.Click
        LibrettoDaFileDat()
    End Sub

    Sub LibrettoDaFileDat()

        With New OpenFileDialog
            .Filter = "DAT files (*.DAT)|*.DAT|All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Comando keeps the uppercased path of the loaded file.
                Comando = UCase(.FileName)
                TextBox1.Text = My.Computer.FileSystem.ReadAllText(Comando)
            Else
                Exit Sub
            End If
        End With

        ' Skipped on Cancel, so the old box text and the data extracted from it stay as they were.
        EstraiDatiDaLibretto()
        TextBox1.SelectionStart = Len(TextBox1.Text)

    End Sub

    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripButton19.Click
        LibrettoDaFileTXT()
    End Sub

    Sub LibrettoDaFileTXT()

        With New OpenFileDialog
            .Filter = "TXT files (*.TXT)|*.TXT|All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Comando = UCase(.FileName)

                Dim LoStr As String

                LoStr = My.Computer.FileSystem.ReadAllText(Comando)

                ' Text with "[TAG" is taken as form data. EsplodiPDFPubblicoPregeo turns
                ' PDF_Modulistica into the libretto that it leaves in PDF_TempLibretto.
                If InStr(LoStr, "[TAG") > 0 Then
                    PDF_Modulistica = LoStr
                    EsplodiPDFPubblicoPregeo()
                    TextBox1.Text = PDF_TempLibretto
                Else
                    TextBox1.Text = LoStr
                End If


            Else
                Exit Sub
            End If
        End With

        EstraiDatiDaLibretto()
        TextBox1.SelectionStart = Len(TextBox1.Text)

    End Sub

    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs) Handles ToolStripButton20.Click

        If Not (Clipboard.ContainsText()) Then
            MsgBox("Non sono presenti testi nella Clipboard.")
            Exit Sub
        End If

        ' Replaces the box text with the clipboard text. EstraiDatiDaLibretto is not called here.
        TextBox1.Text = Clipboard.GetText()
        TextBox1.SelectionStart = Len(TextBox1.Text)

    End Sub

    Private Sub FileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.Click

    End Sub


End Class
