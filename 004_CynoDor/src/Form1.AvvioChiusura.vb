' Form1 loads a booklet of pipe-separated rows into TextBox1 and keeps it there with its tagged
' "6|<...>" rows stripped out. It restores the window's colour and geometry from saved settings,
' then takes the text from the path listed in FileDP2000Default.TXT or from provviso.txt.
' EstraiDatiDaLibretto moves the tagged rows into LibrettoSplit fields, and RicomponiLibretto adds
' them back before writing the file. The PDF and clipboard imports both fill TextBox1 and then
' call EstraiDatiDaLibretto. The routines share TextBox1, LibrettoSplit, the window caption (the
' save path) and Comando (the chosen PDF path).
Imports System.IO
Imports System.IO.Compression
Imports System.ComponentModel
Imports System.Text
Imports CynoDor.ModuliStringheTXT
Imports CynoDor.RoutineComuni
Imports CynoDor.Module4



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings, booklet text and the row 0/9 check all run in this order. The booklet is parsed
    ''' only at the end, through EstraiDatiDaLibretto, after any Form6 edit.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Colore As String
        Dim Testo As String
        Dim Messaggio As String
        Dim Righe

        Dim NomeEXE As String

        Colore = GetSetting("OK_GeoMappa", "Configura", "Colore", "Beige")
        Me.BackColor = Color.FromName(Colore)

        Testo = ""
        NomeEXE = UCase(Path.GetFileName(Application.ExecutablePath))

        CreaCartellaOK_Geo()
        ' Under Mono a tool strip joined to the right-hand panel keeps a horizontal layout.
        ToolStrip1.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow

        TempoScadutoNew()

        CaricaRisorsePregeo()
        ConfiguraIOPRE()

        ToolStripTextBox1.Text = VersionePregeo
        ' Under Mono the box that the vertical tool strip hosts is left 1 pixel wide.
        ToolStripTextBox1.TextBox.Bounds = ToolStripTextBox1.Bounds

        ' Placed here, not centred after Load (Mono centres a CenterScreen window after its Load).
        StartPosition = FormStartPosition.Manual
        ' GetSetting with no default returns an empty string, and Val of it is 0. On a first run
        ' the window therefore opens at 0,0, and a saved negative position is also clamped to 0.
        If Val(GetSetting("OK_GeoMappa", NomeEXE, "TOP")) < 0 Then
            Me.Top = 0
        Else
            Me.Top = Val(GetSetting("OK_GeoMappa", NomeEXE, "TOP"))
        End If

        If Val(GetSetting("OK_GeoMappa", NomeEXE, "LEFT")) < 0 Then
            Me.Left = 0
        Else
            Me.Left = Val(GetSetting("OK_GeoMappa", NomeEXE, "LEFT"))
        End If

        Dim Altezza As Integer
        Dim Larghezza As Integer
        ' Both sides default to 500 and are raised to at least 500. A saved height of 320, for
        ' example, opens as 500.
        Altezza = Val(GetSetting("OK_GeoMappa", NomeEXE, "HEIGHT", 500))
        Larghezza = Val(GetSetting("OK_GeoMappa", NomeEXE, "WIDTH", 500))
        If Altezza < 500 Then Altezza = 500
        If Larghezza < 500 Then Larghezza = 500

        Me.Height = Altezza
        Me.Width = Larghezza
        ' This file holds the booklet path on its first line. Only Righe(0) is kept as
        ' NomeLibretto, which later becomes the caption and the save path.
        If Dir(CartellaOK_Geo & "\DP2000\OK_GeoMAPPA\FileDP2000Default.TXT", vbNormal) <> "" Then
            NomeLibretto = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\DP2000\OK_GeoMAPPA\FileDP2000Default.TXT")
            Righe = Split(NomeLibretto, vbCrLf)
            NomeLibretto = Righe(0)
        End If


        ' If a path is recorded but its file is missing, Testo stays empty and the short-text
        ' branch below supplies the template. provviso.txt is the copy that RicomponiLibretto
        ' writes on every close.
        If NomeLibretto <> "" Then
            If Dir(NomeLibretto, vbNormal) <> "" Then
                Testo = My.Computer.FileSystem.ReadAllText(NomeLibretto)
            End If
        Else ' Libretto default
            If Dir(CartellaOK_Geo & "\provviso.txt", vbNormal) <> "" Then

                Testo = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\provviso.txt")
            End If

        End If
        TextBox1.Text = Testo
        TextBox1.SelectionStart = Len(TextBox1.Text)

        ' Text under 20 characters is treated as empty. It is replaced by a generic row 0 and row
        ' 9, shown to the user, and then Form6 opens.
        If Len(Testo) < 20 Then ' Libretto vuoto brutto ... aggiungo righe 0 e 9
            Testo = "0|10122010|1|D040|0220|1|COGNOME NOME|GEOMETRA|PADOVA|"
            Testo = Testo & vbCrLf
            Testo = Testo & "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|"

            TextBox1.Text = Testo
            LibrettoSplit.Libretto = Testo
            Messaggio = Messaggio & "Libretto Vuoto ! Aggiunto Righe 0/9 generiche!" & vbCrLf
            Messaggio = Messaggio & TextBox1.Text & vbCrLf
            MsgBox(Messaggio)
            Form6.ShowDialog()
        End If

        Righe = Split(Testo, vbCrLf)
        ' The UBound check runs first, so Righe(1) is never read when the text has a single line.
        ' A booklet must have row 9 right after row 0.
        If UBound(Righe) < 1 OrElse Val(Righe(1)) <> 9 Then
            MsgBox("Il Libretto non contiene la riga 9 dopo la riga 0 !" & vbCrLf &
                   "Utilizzare il comando 'Edita riga 0/9'!")
            Form6.ShowDialog()
        End If


        ' The caption takes NomeLibretto, because RicomponiLibretto writes the booklet to whatever
        ' path the caption holds.
        EstraiDatiDaLibretto()
        Text = NomeLibretto
        EstrattoToolStripMenuItem.Text = LibrettoSplit.EstrattoNome
    End Sub

    ''' <summary>
    ''' The six LibrettoSplit fields are cleared and refilled from the tagged rows. TextBox1 is then
    ''' rewritten with only the non-blank untagged rows, and MettiPossessoriInlist2 runs last on the
    ''' new owner list.
    ''' </summary>
    Public Sub EstraiDatiDaLibretto()
        Dim SoloLibretto As String
        Dim I As Long
        Dim Righe

        ' The added line break ends the last row, and both loops stop at UBound - 1 to skip the
        ' empty element that follows. Blank rows left by the Replace are dropped in the second loop.
        SoloLibretto = TextBox1.Text & vbCrLf
        ' The Replace removes only one break from each pair it finds. Three breaks in a row ("a",
        ' CRLF, CRLF, CRLF, "b") become two, and the blank row that remains is dropped by the Trim
        ' test in the second loop.
        SoloLibretto = Replace(SoloLibretto, vbCrLf & vbCrLf, vbCrLf)
        With LibrettoSplit
            .Titolari = ""
            .TecnicoCodiceFiscale = ""
            .TecnicoEmail = ""
            .EstrattoNome = ""
            .TecnicoTelefono = ""
            .TecnicoNumeroIscrizione = ""

            Righe = Split(SoloLibretto, vbCrLf)

            For I = 0 To UBound(Righe) - 1
                ' Tags are matched anywhere in a row, not only at its start. Mid from 8 skips the
                ' seven-character tag, and every pipe is removed, so "6|<EMP>ABC|" gives "ABC".
                ' TIT rows are gathered whole, one per line.
                If InStr(Righe(I), "6|<TIT>") > 0 Then

                    .Titolari = .Titolari & Righe(I) & vbCrLf
                ElseIf InStr(Righe(I), "6|<EMP>") > 0 Then
                    .EstrattoNome = Replace(Mid(Righe(I), 8), "|", "")
                ElseIf InStr(Righe(I), "6|<FIS>") > 0 Then
                    .TecnicoCodiceFiscale = Replace(Mid(Righe(I), 8), "|", "")
                ElseIf InStr(Righe(I), "6|<ISC>") > 0 Then
                    .TecnicoNumeroIscrizione = Replace(Mid(Righe(I), 8), "|", "")

                ElseIf InStr(Righe(I), "6|<TEL>") > 0 Then
                    .TecnicoTelefono = Replace(Mid(Righe(I), 8), "|", "")
                ElseIf InStr(Righe(I), "6|<MAI>") > 0 Then
                    .TecnicoEmail = Replace(Mid(Righe(I), 8), "|", "")
                End If


            Next
            ' After the loop the owner block loses its tags and pipes and is upper-cased. Each
            ' owner still ends with vbCrLf, which RicomponiLibretto relies on.
            .Titolari = Replace(.Titolari, "6|<TIT>", "")
            .Titolari = UCase(Replace(.Titolari, "|", ""))

            SoloLibretto = ""
            For I = 0 To UBound(Righe) - 1
                ' Any row that contains "6|<" anywhere is left out, so tags that are not
                ' recognised above are dropped from the text as well.
                If Trim(Righe(I)) <> "" Then If InStr(Righe(I), "6|<") <= 0 Then SoloLibretto = SoloLibretto & Righe(I) & vbCrLf
            Next
        End With
        TextBox1.Text = SoloLibretto
        TextBox1.SelectionStart = Len(TextBox1.Text)
        MettiPossessoriInlist2()
    End Sub


    ''' <summary>
    ''' The caption is converted with CSng, so each entry's text must be a number.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click, ToolStripMenuItem8.Click, ToolStripMenuItem9.Click, ToolStripMenuItem10.Click, ToolStripMenuItem11.Click
        ' Altezza Carattere: the entries' captions are the sizes (8, 10, 12, 14, 16).
        TextBox1.Font = New Font(TextBox1.Font.FontFamily, CSng(CType(sender, ToolStripMenuItem).Text), TextBox1.Font.Style)
        ' Under Mono the booklet's box takes the height of its new font: laid out again, it fills.
        TextBox1.Parent.PerformLayout()
    End Sub

    ''' <summary>
    ''' The chosen PDF becomes the booklet. It can then be saved to Pregeo and exported to CAD, and
    ''' if SalPregeo leaves ContinuaSiNo at -1 the rest is abandoned.
    ''' </summary>
    Private Sub DaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaPDFToolStripMenuItem.Click
        CaricaPDF()
        If MsgBox("Vuoi salvare il Libretto in Pregeo?", vbYesNo) = vbYes Then
            SalPregeo()
            If ContinuaSiNo = -1 Then Exit Sub ' Abbandona
            SalvaTecnicoInPregeoINI()
            ' ContinuaSiNo is held at -1 while SalvaElaboraConPregeo runs and is reset to 0
            ' afterwards.
            ContinuaSiNo = -1
            SalvaElaboraConPregeo()
            ContinuaSiNo = 0

            If MsgBox("Vuoi esportare il Libretto elaborato in CAD?", vbYesNo) = vbYes Then
                Dim V As Object, NomeDXF As String
                ' The DXF name comes from row 0: characters from the 5th onward of field 1, and
                ' the trimmed field 2. For "0|10122010|1|..." this gives "OUTDXF_2010_1".
                NomeDXF = TextBox1.Text
                V = Split(NomeDXF, vbCrLf)
                NomeDXF = V(0)

                V = Split(NomeDXF, "|")
                NomeDXF = "OUTDXF_" & Mid(V(1), 5) & "_" & Trim(V(2))
                ' The End statement stops the program at once, without raising Form1_Closing.
                ' RicomponiLibretto therefore does not run on this path.
                Process.Start(Application.StartupPath & "\Elab2dxf.exe", NomeDXF & "|" & Path.ChangeExtension(Comando, "DXF"))
                End
            End If

        End If
    End Sub
    ''' <summary>
    ''' The PDF is read as text and split up by EsplodiPDFPubblicoPregeo into the PDF_ variables.
    ''' Comando keeps the file path for the DAT and DXF names.
    ''' </summary>
    Public Sub CaricaPDF()
        Dim Titolari
        Dim I As Long


        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Filter = "PDF files (*.PDF)Then|*.PDF|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = False
        If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Comando = OpenFileDialog1.FileName
        Else
            Exit Sub
        End If

        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Comando)
        EsplodiPDFPubblicoPregeo()

        Libretto = PDF_TempLibretto

        ' The .DAT file gets the booklet and proposal before any tagged rows are added. ASCII
        ' encoding writes each non-ASCII character as "?".
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(Comando, "DAT"), Libretto & PDF_Proposta, False, System.Text.Encoding.ASCII)
        MsgBox("E' stato creato il Libretto : " & vbCrLf & Path.ChangeExtension(Comando, "DAT"))

        If PDF_CodiceFiscale <> "" Then
            Libretto = Libretto & "6|<FIS>" & PDF_CodiceFiscale & "|" & vbCrLf
        End If

        If PDF_CodiceEstratto <> "" Then
            TrovaEstrattoDaCodiceEstratto()
            Libretto = Libretto & "6|<EMP>" & LibrettoSplit.EstrattoNome & "|" & vbCrLf
        End If

        If Trim(PDF_Possessori) <> "" Then
            ' The appended vbCrLf makes the last element empty, so the loop to UBound - 1 covers
            ' every owner. "A", CRLF, "B" splits into "A", "B", "" and gives two TIT rows.
            Titolari = Split(PDF_Possessori & vbCrLf, vbCrLf)
            For I = 0 To UBound(Titolari) - 1
                Libretto = Libretto & "6|<TIT>" & Titolari(I) & "|" & vbCrLf
            Next
        End If



        ' The proposal rows follow the tagged rows, and the whole booklet is copied to the
        ' clipboard unless it is blank.
        Libretto = Libretto & PDF_Proposta
        If Trim(Libretto) <> "" Then
            Clipboard.Clear()
            Clipboard.SetText(Libretto)
        End If

        TextBox1.Text = Libretto
        ' Parsing moves the tagged rows just added back into LibrettoSplit, so TextBox1 shows only
        ' the plain rows.
        EstraiDatiDaLibretto()


        TextBox1.SelectionStart = Len(TextBox1.Text)

    End Sub

    Private Sub DaDATToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaDATToolStripMenuItem.Click
        LibrettoDaFileDat()
    End Sub

    Private Sub DaTAXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaTAXToolStripMenuItem.Click
        LibrettoDaFileTXT()
    End Sub

    Private Sub DaClipBoardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaClipBoardToolStripMenuItem.Click
        ' The clipboard text replaces the booklet outright and is parsed like a PDF import.
        If Clipboard.ContainsText = False Then
            MsgBox("Non sono presenti testi nella Clipboard.")
            Exit Sub
        End If

        Me.TextBox1.Text = Clipboard.GetText
        EstraiDatiDaLibretto()
        Me.TextBox1.SelectionStart = Len(Me.TextBox1.Text)
    End Sub

    ''' <summary>
    ''' The geometry is saved under the upper-case executable name, which is the same key Form1_Load
    ''' reads. The booklet is then rebuilt and written.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Dim NomeEXE As String
        NomeEXE = UCase(Path.GetFileName(Application.ExecutablePath))
        SaveSetting("OK_GeoMappa", NomeEXE, "TOP", Me.Top)
        SaveSetting("OK_GeoMappa", NomeEXE, "LEFT", Me.Left)
        SaveSetting("OK_GeoMappa", NomeEXE, "HEIGHT", Me.Height)
        SaveSetting("OK_GeoMappa", NomeEXE, "WIDTH", Me.Width)
        RicomponiLibretto()

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Close, not Dispose: the window's closing routine (Form1_Closing) runs.
        Me.Close()
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Exits at once when Logato is 10. Otherwise the booklet is rebuilt as the plain rows, then
    ''' the five single-value tag rows (written even when empty), then the TIT rows.
    ''' </summary>
    Public Sub RicomponiLibretto()
        Dim SoloLibretto As String
        Dim I As Long
        Dim Righe
        If Logato = 10 Then Exit Sub
        With LibrettoSplit
            SoloLibretto = TextBox1.Text
            ' A last row without its line break would run into the first tagged row.
            If SoloLibretto <> "" And Not SoloLibretto.EndsWith(vbCrLf) Then SoloLibretto &= vbCrLf
            .SoloLibretto = SoloLibretto
            ' Any leftover "6|<EMP>" inside the extract name is removed, so the tag is not doubled
            ' when the row is written below.
            .EstrattoNome = Replace(.EstrattoNome, "6|<EMP>", "")

            SoloLibretto = SoloLibretto & "6|<EMP>" & .EstrattoNome & "|" & vbCrLf
            SoloLibretto = SoloLibretto & "6|<FIS>" & .TecnicoCodiceFiscale & "|" & vbCrLf
            SoloLibretto = SoloLibretto & "6|<ISC>" & .TecnicoNumeroIscrizione & "|" & vbCrLf
            SoloLibretto = SoloLibretto & "6|<MAI>" & .TecnicoEmail & "|" & vbCrLf
            SoloLibretto = SoloLibretto & "6|<TEL>" & .TecnicoTelefono & "|" & vbCrLf


            ' The split is taken before the Replace on the next line, so the Replace has no effect
            ' on Righe. For Titolari "ROSSI" plus CRLF, Righe is "ROSSI" and "", which gives
            ' "6|<TIT>ROSSI|" and a trailing break.
            Righe = Split(.Titolari, vbCrLf)
            .Titolari = Replace(.Titolari, "6|<TIT>", "")
            For I = 0 To UBound(Righe) - 1
                Righe(I) = "6|<TIT>" & Righe(I) & "|"
            Next
            ' Each owner line in Titolari ends with vbCrLf, so the last element of Righe is empty. The
            ' loop leaves it untagged, and Join turns it into a trailing line break after the last
            ' TIT row.
            .Libretto = SoloLibretto & Join(Righe, vbCrLf)
            ' provviso.TXT is written every time, and Form1_Load reads it back when no default
            ' booklet path is listed.
            My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\provviso.TXT", .Libretto, False, System.Text.Encoding.ASCII)


            ' Text is the window caption, which Form1_Load set to the booklet path. When it is
            ' empty, only provviso.TXT is written.
            If Text <> "" Then
                My.Computer.FileSystem.WriteAllText(Text, .Libretto, False, System.Text.Encoding.ASCII)
            End If

        End With

    End Sub

    Private Sub RinumeraStazioneToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ImportaRighe8DaTAFToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub RiordinaPuntiStazioneToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Riga09ToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs)
    End Sub


    ''' <summary>
    ''' The renumbering dialog is modal, so this returns only after it closes.
    ''' </summary>
    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        RinumeraStazione.ShowDialog()

    End Sub

    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        Form2.ShowDialog()
    End Sub


End Class
