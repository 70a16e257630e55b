Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DaPregeoDATIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaPregeoDATIToolStripMenuItem.Click
        DaPregeoDati.ShowDialog()
        ' The dialog ends with Dispose, after which Mono leaves the windows it disabled disabled.
        Enabled = True
    End Sub

    Private Sub LibrettoDaDisegnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibrettoDaDisegnoToolStripMenuItem.Click
        Form10.ShowDialog()
    End Sub

    Private Sub WwToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WwToolStripMenuItem.Click
        ScattaUnaFoto()
    End Sub

    ''' <summary>
    ''' Riapri: reads again, as the start does, the booklet named in the caption, or provviso.txt
    ''' when the caption is empty. What was typed since is lost.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim Nome As String = Text
        If Nome = "" Then Nome = CartellaOK_Geo & "\provviso.txt"
        If Dir(Nome, vbNormal) = "" Then
            MsgBox("Libretto non trovato!" & vbCrLf & Nome)
            Exit Sub
        End If
        TextBox1.Text = My.Computer.FileSystem.ReadAllText(Nome)
        EstraiDatiDaLibretto()
        EstrattoToolStripMenuItem.Text = LibrettoSplit.EstrattoNome
    End Sub

    ''' <summary>
    ''' An SDR20 file of the total station: fixed-column records whose first two characters are
    ''' the record's code. 02 station (point 5-8, instrument height 39-48, description 49-64)
    ''' gives a row 1; 03 target height (5-14) holds for the observations after it; 09
    ''' observation (target 9-12, slope distance 13-22, zenith angle 23-32, horizontal angle
    ''' 33-42, code 43-58) gives a row 2. 09MC records, the instrument's corrected copy of an
    ''' observation, are left out. The values are taken as recorded (gon for Pregeo).
    ''' </summary>
    Private Sub SOKKIASET5XSDR20ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SOKKIASET5XSDR20ToolStripMenuItem.Click
        Dim cDlg As New OpenFileDialog With {.Filter = "Sokkia SDR20 file (*.SDR)|*.SDR|All files (*.*)|*.*", .Multiselect = False, .RestoreDirectory = False}
        If cDlg.ShowDialog <> DialogResult.OK Then Exit Sub

        FileRemoto = cDlg.FileName
        Dim DaImportare As String = "0|16022026|9999|G693|0010|1|COGNOME NOME|GEOMETRA|PADOVA|" & vbCrLf &
                        "9|10|10|20|0|PREGEO 10.00-G,APAG 2.15|FR|STAZIONE TOTALE|" & vbCrLf
        Dim AltezzaPrisma As String = ""
        For Each Record As String In Split(Replace(My.Computer.FileSystem.ReadAllText(FileRemoto), vbCr, ""), vbLf)
            Select Case Mid(Record, 1, 2)
                Case "02"
                    DaImportare &= "1|" & Trim(Mid(Record, 5, 4)) & "|" & Trim(Mid(Record, 39, 10)) & "|" & Trim(Mid(Record, 49, 16)) & "|" & vbCrLf
                Case "03"
                    AltezzaPrisma = Trim(Mid(Record, 5, 10))
                Case "09"
                    If Mid(Record, 3, 2) <> "MC" Then
                        DaImportare &= "2|" & Trim(Mid(Record, 9, 4)) & "|" & Trim(Mid(Record, 33, 10)) & "|" & Trim(Mid(Record, 23, 10)) & "|" &
                            Trim(Mid(Record, 13, 10)) & "|" & AltezzaPrisma & "|" & Trim(Mid(Record, 43, 16)) & "|" & vbCrLf
                    End If
            End Select
        Next

        TextBox1.Text = DaImportare
        TextBox1.SelectionStart = Len(TextBox1.Text)
    End Sub

    ''' <summary>
    ''' The table of point codes, "CODICE|DESCRIZIONE" a line, in the resources folder. When it is
    ''' missing there, the one shipped beside CynoDor.exe is copied in (else it starts empty).
    ''' </summary>
    Private Function TabellaCodici() As String
        Dim Tabella As String = CartellaOK_GeoRISORSE & "\CodiciDescrizioni.txt"
        If Dir(Tabella, vbNormal) = "" Then
            Dim Fornita As String = Path.Combine(Application.StartupPath, "CodiciDescrizioni.txt")
            My.Computer.FileSystem.WriteAllText(Tabella, If(File.Exists(Fornita), File.ReadAllText(Fornita), ""), False, System.Text.Encoding.ASCII)
        End If
        Return Tabella
    End Function

    Private Sub EditCodiciDescrizioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditCodiciDescrizioniToolStripMenuItem.Click
        ' As the owners are edited: the window waits until Notepad is closed.
        Process.Start("NOTEPAD.EXE", TabellaCodici()).WaitForExit()
    End Sub

    ''' <summary>
    ''' Replaces the code of each observation row (2|point|hz|zenith|distance|prism height|code|)
    ''' that the table holds, in any case, with its description.
    ''' </summary>
    Private Sub ConvertiCodiciInDescrizioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertiCodiciInDescrizioniToolStripMenuItem.Click
        If NessunLibretto() Then Exit Sub
        Dim Codici As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each Voce As String In Split(Replace(My.Computer.FileSystem.ReadAllText(TabellaCodici()), vbCr, ""), vbLf)
            Dim Campi() As String = Split(Voce, "|")
            If UBound(Campi) >= 1 AndAlso Trim(Campi(0)) <> "" Then Codici(Trim(Campi(0))) = Trim(Campi(1))
        Next

        Dim Righe() As String = Split(TextBox1.Text, vbCrLf)
        For I As Integer = 0 To UBound(Righe)
            Dim Campi() As String = Split(Righe(I), "|")
            If Campi(0) = "2" AndAlso UBound(Campi) >= 6 AndAlso Codici.ContainsKey(Trim(Campi(6))) Then
                Campi(6) = Codici(Trim(Campi(6)))
                Righe(I) = Join(Campi, "|")
            End If
        Next
        TextBox1.Text = Join(Righe, vbCrLf)
        TextBox1.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' Riordina Libretto: the booklet's rows in the order of its sections, joined as
    ''' ToolStripButton25_Click_1 joins them; Form4 shows the sections in its eight lists.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If NessunLibretto() Then Exit Sub
        With LibrettoSplit
            .Libretto = TextBox1.Text
            EsplodiLibretto()
            .Libretto = .RigaZero & .RigaNove & .Poligonali & .Riga12 & .Riga45 & .Riga7 & .Relazione & .Riga8 & .Censuario & .Proposta
            TextBox1.Text = .Libretto
            TextBox1.SelectionStart = 0

            Dim Liste() As ListBox = {Form4.ListBox0, Form4.ListBox9, Form4.ListBox3, Form4.ListBox1, Form4.ListBox4, Form4.ListBox7, Form4.ListBoxRel, Form4.ListBoxModCen}
            Dim Sezioni() As String = {.RigaZero, .RigaNove, .Poligonali, .Riga12, .Riga45, .Riga7, .Relazione, .Censuario}
            For I As Integer = 0 To 7
                Liste(I).Items.Clear()
                For Each Riga As String In Split(Sezioni(I), vbCrLf)
                    If Riga <> "" Then Liste(I).Items.Add(Riga)
                Next
            Next
        End With
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Brings row 0's date to the eight digits ddmmyyyy that SalPregeo demands: separators go,
    ''' and a six-digit ddmmyy gets its century, 20 up to this year's two digits, else 19.
    ''' </summary>
    Private Sub AggiornaFormatoDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiornaFormatoDataToolStripMenuItem.Click
        If NessunLibretto() Then Exit Sub
        Dim Righe() As String = Split(TextBox1.Text, vbCrLf)
        Dim Zero() As String = Split(Righe(0), "|")
        If Zero(0) <> "0" OrElse UBound(Zero) < 1 Then Exit Sub

        Dim Data As String = Replace(Replace(Replace(Zero(1), "/", ""), "-", ""), ".", "")
        If Len(Data) = 6 AndAlso IsNumeric(Data) Then
            Data = Mid(Data, 1, 4) & If(Val(Mid(Data, 5, 2)) > Now.Year Mod 100, "19", "20") & Mid(Data, 5, 2)
        End If
        If Len(Data) <> 8 OrElse Not IsNumeric(Data) Then
            MsgBox("Data errata! " & Zero(1))
            Exit Sub
        End If
        Zero(1) = Data
        Righe(0) = Join(Zero, "|")
        TextBox1.Text = Join(Righe, vbCrLf)
        TextBox1.SelectionStart = 0
    End Sub

    Private Sub CompletaNomePFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompletaNomePFToolStripMenuItem.Click
        CambiaNomiPF(Function(Nome As String)
                         NomePF1 = Nome
                         UniformaNomePF()
                         Return NomePF1
                     End Function)
    End Sub

    ''' <summary>The comune of a full PF name (PFnn/foglio/comune) becomes row 0's comune code.</summary>
    Private Sub PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem.Click
        CambiaNomiPF(Function(Nome As String)
                         Dim Parti() As String = Split(Nome, "/")
                         If UBound(Parti) = 2 Then Parti(2) = LibrettoSplit.LibrettoCFComune
                         Return Join(Parti, "/")
                     End Function)
    End Sub

    ''' <summary>
    ''' Rewrites through Cambia every PF name (a name starting with "PF": field 1 of the survey
    ''' rows 1, 2 and 8, any field of rows 3 and 7), once row 0 has given the foglio and the comune.
    ''' Descriptions stay. The census model and the proposal that follow are no survey rows.
    ''' </summary>
    Private Sub CambiaNomiPF(Cambia As Func(Of String, String))
        If NessunLibretto() Then Exit Sub
        With LibrettoSplit
            .Libretto = TextBox1.Text
            EsplodiLibretto()
            SplitRigaZeroNove()
            If .LibrettoFoglio = "" OrElse .LibrettoCFComune = "" Then
                MsgBox("Foglio o Comune mancante nella riga 0!")
                Exit Sub
            End If
        End With

        Dim Righe() As String = Split(TextBox1.Text, vbCrLf)
        For I As Integer = 0 To UBound(Righe)
            If InizioCensuarioOProposta(Righe(I)) Then Exit For
            Dim Campi() As String = Split(Righe(I), "|")
            Select Case Campi(0)
                Case "1", "2", "3", "7", "8"
                    ' Rows 3 and 7 are lists of points; the others name their point in field 1.
                    Dim Ultimo As Integer = If(Campi(0) = "3" OrElse Campi(0) = "7", UBound(Campi), Math.Min(1, UBound(Campi)))
                    For J As Integer = 1 To Ultimo
                        If UCase(Campi(J)).StartsWith("PF") Then Campi(J) = Cambia(Campi(J))
                    Next
                    Righe(I) = Join(Campi, "|")
            End Select
        Next
        TextBox1.Text = Join(Righe, vbCrLf)
        TextBox1.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' Aggiungimi al Desk. Mono has no Windows shortcut (.lnk, COM): the shortcut is a
    ''' freedesktop launcher, CynoDor.desktop, in the desktop folder, that starts CynoDor under Mono
    ''' as the README does (the stand-ins found beside it).
    ''' </summary>
    Private Sub AggiungimiAlDeskToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiungimiAlDeskToolStripMenuItem.Click
        Dim Desk As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Directory.CreateDirectory(Desk)
        File.WriteAllText(Path.Combine(Desk, "CynoDor.desktop"),
            "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=CynoDor" & vbLf &
            "Exec=env MONO_IOMAP=all ""PATH=" & Application.StartupPath & ":" & Environment.GetEnvironmentVariable("PATH") & """ mono """ & Application.ExecutablePath & """" & vbLf &
            "Path=" & Application.StartupPath & vbLf & "Terminal=false" & vbLf)
        MsgBox("Fatto!")
    End Sub

    ''' <summary>
    ''' Enter starts a row as the routines split them, with CrLf (Mono's multiline box puts a bare LF).
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        TextBox1.SelectedText = vbCrLf
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>True, once the user is told, when the window holds no booklet.</summary>
    Private Function NessunLibretto() As Boolean
        If Trim(TextBox1.Text) <> "" Then Return False
        MsgBox("Occio!" & vbNewLine & "Non è presente nessun Libretto!")
        Return True
    End Function

End Class
