' Handles the form's toolbar and menu commands for a libretto, which is kept as text in TextBox1.
' Each row of that text begins with a numeric type followed by "|", and block separators are
' "6|---|" rows. The owner list is held in LibrettoSplit.Titolari and shown in ListBox2. Every
' path that changes Titolari then calls MettiPossessoriInlist2 to rebuild the list from it. Some
' commands pass text to Notepad through files in CartellaOK_Geo\temp, and other commands start
' separate executables by setting ModuloDaAttivare and then calling AttivaModulo.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton21_Click(sender As Object, e As EventArgs) Handles ToolStripButton21.Click
        ' The report file is opened only after VerificheSuLibretto returns, and Notepad is not
        ' waited on, so the form stays usable while the report is open.
        VerificheSuLibretto()
        Process.Start("NOTEPAD.EXE", CartellaOK_Geo & "\TEMP\Report.TXT")
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub LibrettoDATDaDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibrettoDATDaDXFToolStripMenuItem.Click
        Form10.ShowDialog()
    End Sub

    Private Sub InserisciSeparatoreDiBloccoToolStripMenuItem_Click(sender As Object, e As EventArgs)



    End Sub

    Public Sub InserisciSeparatorediBlocco()
        '6 riga vuota come primo carattere significa inserisci riga vuota
        'using the replace function to remove 
        'multiple occurrences from a string
        TextBox1.Text = Replace(TextBox1.Text, "6|---|" & vbCrLf, "")
        ' Any separators already present are removed first, so running this again does not stack a
        ' second separator on rows that already have one.
        Dim Righe As Object
        Righe = Split(TextBox1.Text, vbCrLf)
        Dim I As Long
        ' Stops one element short of UBound. When the text ends in CRLF, the last element is the
        ' empty string after it.
        For I = 0 To UBound(Righe) - 1

            If InStr(Righe(I), "***** Relazione") > 0 Then Righe(I) = "6|---|" & vbCrLf & Righe(I)

            ' Once a separator is prepended, this element starts with "6|", so Val reads it as 6
            ' in the loops below; the type-7 loop reads the row's own type without it.
            If Mid(Righe(I), 1, 2) = "1|" Then Righe(I) = "6|---|" & vbCrLf & Righe(I)
            If Mid(Righe(I), 1, 2) = "4|" Then Righe(I) = "6|---|" & vbCrLf & Righe(I)
            If InStr(Righe(I), "6|Dati per ag") > 0 Then Righe(I) = "6|---|" & vbCrLf & Righe(I)
        Next
        ' Only the first type-7 row is handled. If the row before it is a type-6 row (ignoring any
        ' separator it was already given), the separator goes above that row, so the two stay
        ' together in one block.
        For I = 0 To UBound(Righe) - 1
            If Val(Righe(I)) = 7 Then
                If Val(Replace(Righe(I - 1), "6|---|" & vbCrLf, "")) = 6 Then
                    Righe(I - 1) = "6|---|" & vbCrLf & Righe(I - 1)
                    Exit For
                Else
                    Righe(I) = "6|---|" & vbCrLf & Righe(I)
                    Exit For
                End If
            End If
        Next
        ' Starting at 1 keeps Righe(I - 1) in range. Only the first type-8 line that follows a non-8
        ' line is marked.
        For I = 1 To UBound(Righe) - 1
            ' Val reads digits up to the first "|". For example, Val("8|...") = 8, and a prefixed
            ' element "6|---|\r\n8|..." reads as 6.
            If Val(Righe(I)) = 8 And Not Val(Righe(I - 1)) = 8 Then
                Righe(I) = "6|---|" & vbCrLf & Righe(I)
                Exit For
            End If
        Next
        TextBox1.Text = Join(Righe, vbCrLf)
        ' Moves the caret to the end of the rebuilt text.
        TextBox1.SelectionStart = Len(TextBox1.Text)
    End Sub

    Private Sub ToolStripButton22_Click(sender As Object, e As EventArgs) Handles ToolStripButton22.Click

        '6 riga vuota come primo carattere significa inserisci riga vuota
        InserisciSeparatorediBlocco()
    End Sub

    Private Sub ToolStripButton23_Click(sender As Object, e As EventArgs) Handles ToolStripButton23.Click

        '6 riga vuota come primo carattere significa inserisci riga vuota
        'using the replace function to remove 
        'multiple occurrences from a string
        TextBox1.Text = Replace(TextBox1.Text, "6|---|" & vbCrLf, "")
        TextBox1.SelectionStart = Len(TextBox1.Text)
    End Sub

    Private Sub EliminaSeparatoreDiBlocco6ToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ChiudiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChiudiToolStripMenuItem.Click
        TornaAGeomappa()
        ' TornaAGeomappa runs before the form is disposed.
        Me.Dispose()
    End Sub

    Private Sub DaPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaPregeoToolStripMenuItem.Click
        ' AttivaModulo takes no arguments. The executable name goes into ModuloDaAttivare just
        ' before each call, here and in the handlers at the end of the class.
        ModuloDaAttivare = "OK_OmniaGeo.EXE"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        CalcoloCelerimetrico.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        With LibrettoSplit
            ' Starts a new libretto from scratch. It holds a type-0 header with fixed fields plus
            ' the technician's surname, name, qualification and province, then a fixed type-9 row.
            ' Both rows end in CRLF. This replaces whatever TextBox1 held.
            .Libretto = "0|22122021|9999|E515|0150|474|" & .TecnicoCognome & " " &
.TecnicoNome & "|" & .TecnicoQualifica & "|" & .TecnicoProvincia & "|" & vbCrLf &
"9|10|10|20|9999|PREGEO 10.00-G,APAG 2.12|TM|STAZIONE TOTALE E GPS TRIMBLE|" & vbCrLf
            TextBox1.Text = .Libretto
        End With

        ' EstraiDatiDaLibretto runs only after the Form6 dialog closes.
        Form6.ShowDialog()
        EstraiDatiDaLibretto()
        TextBox1.SelectionStart = Len(TextBox1.Text)

    End Sub


    Private Sub ArchiviaParticelleToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ArchiviaParticelleToolStripMenuItem1.Click
        ArchiviaParticelle()

    End Sub

    Private Sub ArchiviaPropostaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ArchiviaPropostaToolStripMenuItem1.Click

    End Sub

    Private Sub ArchiviaPropostaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ArchivioDaEstrattiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivioDaEstrattiToolStripMenuItem.Click
        CreaArchivioDaEstratti()


    End Sub

    Private Sub ApriArchivioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriArchivioToolStripMenuItem.Click
        ' With Wait set to False, Shell returns at once and the -1 timeout has no effect.
        Shell(Application.StartupPath & "\OK_GEOARCHIVIO", AppWinStyle.MinimizedFocus, False, -1)
    End Sub

    Private Sub ToolStripMenuItem2_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ArchiviaDitte()

    End Sub

    Private Sub ToolStripButton24_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton26_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ListBox3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton25_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ModificaDirettaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificaDirettaToolStripMenuItem.Click
        ModificaDirettaTitolari()
    End Sub

    ''' <summary>
    ''' Lets the owners be edited as plain text. The list is written to a file, opened in Notepad,
    ''' then read back once Notepad exits and normalised. The same normalisation is applied before
    ''' and after editing.
    ''' </summary>
    Public Sub ModificaDirettaTitolari()
        With LibrettoSplit
            .Titolari = ""

            Dim I As Long

            For I = 0 To ListBox2.Items.Count - 1
                .Titolari = .Titolari & ListBox2.Items(I) & vbCrLf
            Next

            .Titolari = UCase(.Titolari)
            .Titolari = Replace(.Titolari, vbTab, " ")
            ' Each pass halves runs of spaces. A run of 4 becomes 2 and then 1, but a run of 5
            ' becomes 3 and then 2, so only runs of up to 4 collapse to a single space.
            .Titolari = Replace(.Titolari, "  ", " ")
            .Titolari = Replace(.Titolari, "  ", " ")
            .Titolari = Replace(.Titolari, vbCrLf & vbCrLf, vbCrLf)
            ' In UTF-8, which ReadAllText reads back below, accented letters stay as they are.
            My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\Temp_Titolari.TXT", .Titolari, False, System.Text.Encoding.UTF8)
            Dim ed As String
            ed = CartellaOK_Geo & "\temp\Temp_Titolari.TXT"
            Dim Editor As Process
            Editor = Process.Start("NOTEPAD.EXE", ed)
            ' Blocks the UI thread until the Notepad window is closed, so the file is read only
            ' after the user has saved and exited.
            Editor.WaitForExit()
            ed = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\temp\Temp_Titolari.TXT")

            ' Appending CRLF makes sure a last line without a line break is not the final split
            ' element, which the loop below skips.
            ed = Replace(ed & vbCrLf, vbCrLf & vbCrLf, vbCrLf)

            Dim Righe

            Righe = Split(ed, vbCrLf)
            ed = ""
            For I = 0 To UBound(Righe) - 1
                ' Lines that are empty or only whitespace are dropped. Every kept line ends in
                ' CRLF, which MettiPossessoriInlist2 relies on.
                If Not Trim(Righe(I)) = "" Then
                    ed = ed & Righe(I) & vbCrLf
                End If
            Next
            .Titolari = UCase(ed)
            .Titolari = Replace(.Titolari, vbTab, " ")
            .Titolari = Replace(.Titolari, "  ", " ")
            .Titolari = Replace(.Titolari, "  ", " ")
            .Titolari = Replace(.Titolari, vbCrLf & vbCrLf, vbCrLf)
        End With
        MettiPossessoriInlist2()
    End Sub

    ''' <summary>
    ''' Rebuilds ListBox2 from Titolari. Each CRLF-terminated line becomes one item, and text after
    ''' the last CRLF is ignored.
    ''' </summary>
    Public Sub MettiPossessoriInlist2()
        ListBox2.Items.Clear()

        Dim POSSESSORI
        POSSESSORI = Split(LibrettoSplit.Titolari, vbCrLf)
        Dim J As Long
        For J = 0 To UBound(POSSESSORI) - 1
            ListBox2.Items.Add(POSSESSORI(J))
        Next
        ' Runs backwards so RemoveAt does not shift the items still to be checked. Only adjacent
        ' duplicates are removed, so A, A, B, A becomes A, B, A.
        For J = ListBox2.Items.Count - 1 To 1 Step -1
            If ListBox2.Items(J) = ListBox2.Items(J - 1) Then
                ListBox2.Items.RemoveAt(J)
            End If
        Next
    End Sub
    Private Sub DaPregeoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DaPregeoToolStripMenuItem1.Click

    End Sub

    Private Sub ImportaDaEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaDaEstrattoToolStripMenuItem.Click

        ' An estratto must be linked to the libretto, otherwise nothing is read.
        If LibrettoSplit.EstrattoNome = "" Then

            MsgBox("Nessun Estratto Associato a questo Libretto!")
            Exit Sub
        End If
        Dim ed As String

        ed = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\pregeo\estratti\" & LibrettoSplit.EstrattoNome)
        Dim J As Long
        Dim Righe
        Righe = Split(ed, vbCrLf)
        ed = ""
        For J = 0 To UBound(Righe) - 1
            ' Only lines containing "6|DITTA|" are kept. Like the other loops, the last split
            ' element is not examined, so a final line without CRLF is skipped.
            If InStr(Righe(J), "6|DITTA|") > 0 Then
                ed = ed & Righe(J) & vbCrLf
            End If
        Next
        ' Imported owners are added after the existing ones rather than replacing them. Duplicates
        ' are dropped only when they end up next to each other in the list.
        LibrettoSplit.Titolari = LibrettoSplit.Titolari & ed
        MettiPossessoriInlist2()

    End Sub

    Private Sub ToolStripButton25_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton25.Click

        With LibrettoSplit
            ' Libretto must hold the current text before EsplodiLibretto runs. The parts used
            ' below are read only after that call.
            .Libretto = TextBox1.Text
            EsplodiLibretto()
            ' The report section goes through a temp file, which the Relazione_Tecnica dialog
            ' works on. The edited text is read back after the dialog closes.
            My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\Relazione_Tecnica.txt", .Relazione, False, System.Text.Encoding.UTF8)
            Relazione_Tecnica.ShowDialog()
            .Relazione = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\temp\Relazione_Tecnica.txt")
            ' Rebuilds the libretto in a fixed section order, with the technical report between
            ' the type-7 and type-8 rows.
            .Libretto = .RigaZero & .RigaNove & .Poligonali & .Riga12 & .Riga45 & .Riga7 & .Relazione & .Riga8 & .Censuario & .Proposta
            TextBox1.Text = .Libretto
            TextBox1.SelectionStart = 0
        End With
    End Sub

    Private Sub Form1_Activated(sender As Object, e As EventArgs)
        TextBox1.Top = 0
        ' TextBox1 fills the space from the top of the form down to ListBox2 and takes ListBox2's
        ' width.
        TextBox1.Height = ListBox2.Top - TextBox1.Top
        TextBox1.Width = ListBox2.Width

    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs)
        TextBox1.Top = 0
        TextBox1.Height = ListBox2.Top - TextBox1.Top
        TextBox1.Width = ListBox2.Width

    End Sub
    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        ' Under Mono the list keeps the mouse while Notepad runs: a click there would reach it.
        ListBox2.Capture = False
        ' Clicking any entry opens the whole owner list for editing, not only the clicked item.
        ModificaDirettaTitolari()
    End Sub

    Private Sub IncollaTitolariToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click

    End Sub

    Private Sub ToolStripButton27_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PuntiInArcoCerchioToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub BilateraToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub UniformaNomePFToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Public Sub UniformaNomePF()
        ' A 4-character name gets "/" plus LibrettoFoglio and "/" plus LibrettoCFComune. A
        ' 9-character name gets only "/" plus LibrettoCFComune. Names of any other length are left
        ' unchanged.
        If Len(NomePF1) = 4 Then NomePF1 = NomePF1 + "/" + LibrettoSplit.LibrettoFoglio + "/" + LibrettoSplit.LibrettoCFComune Else If Len(NomePF1) = 9 Then NomePF1 = NomePF1 + "/" + LibrettoSplit.LibrettoCFComune

    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub


    Private Sub TracciamentoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton27_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub AssociaTitolariToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssociaTitolariToolStripMenuItem.Click
        Dim I As Long
        With LibrettoSplit
            ' Titolari is rebuilt from the list as shown, so edits made in ListBox2 are what
            ' ASSOCIAINTESTATI works on.
            .Titolari = ""
            For I = 0 To ListBox2.Items.Count - 1
                .Titolari = .Titolari & ListBox2.Items(I) & vbCrLf
            Next
            ' An empty list stops here, before any association is made.
            If .Titolari = "" Then

                MsgBox("Nessun Titolare trovato!!!")
                Exit Sub
            End If
            ASSOCIAINTESTATI()
            MsgBox("Fatto!")
        End With
    End Sub

    Private Sub ToolStripButton28_Click(sender As Object, e As EventArgs) Handles ToolStripButton28.Click
        Dim I As Long
        Dim Schema As String
        Schema = ""
        Dim Righe, Campi
        Righe = Split(TextBox1.Text, vbCrLf)
        ' Builds a condensed view of the libretto. Each type-1 row is kept with a blank line
        ' before and after it, followed by the type-2 row directly below it. Other rows are kept
        ' when their second field is a 3-character code ending in "00" (type 2) or equal to "000"
        ' (types above 2), or when they contain "2|PF".
        For I = 1 To UBound(Righe) - 1

            If Val(Righe(I)) = 1 Then
                Schema = Schema & vbCrLf & Righe(I) & vbCrLf
            End If
            If Val(Righe(I)) = 2 And Not Val(Righe(I - 1)) = 1 Then
                Campi = Split(Righe(I), "|")
                ' For example, "2|100|..." after a type-3 row is kept because "100" has length 3
                ' and ends in "00", while "2|101|..." is not kept.
                If Len(Campi(1)) = 3 And Microsoft.VisualBasic.Right(Campi(1), 2) = "00" Then
                    Schema = Schema & Righe(I) & vbCrLf

                End If

            End If
            If Val(Righe(I)) > 2 And Not Val(Righe(I - 1)) = 1 Then
                Campi = Split(Righe(I), "|")
                If Len(Campi(1)) = 3 And Microsoft.VisualBasic.Right(Campi(1), 3) = "000" Then
                    Schema = Schema & Righe(I) & vbCrLf
                End If

            End If
            If Val(Righe(I)) = 2 And Val(Righe(I - 1)) = 1 Then
                Schema = Schema & Righe(I) & vbCrLf
            End If
            If Val(Righe(I)) = 2 And InStr(Righe(I), "2|PF") > 0 Then
                Schema = Schema & Righe(I) & vbCrLf
            End If
        Next

        ' Written as ASCII, so any non-ASCII characters become "?" in the schema file.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\SchemaLibretto.txt", Schema, False, System.Text.Encoding.ASCII)
        Process.Start("Notepad.exe", CartellaOK_Geo & "\temp\SchemaLibretto.txt")
    End Sub

    Private Sub ToolStripButton29_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

    End Sub

    Private Sub TAFMISURATEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAFMISURATEToolStripMenuItem.Click

        ModuloDaAttivare = "OK_TAFMIS.EXE"
        AttivaModulo()
    End Sub

    Private Sub MonografieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonografieToolStripMenuItem.Click

        ModuloDaAttivare = "OK_Monografie.EXE"
        AttivaModulo()
    End Sub

    Private Sub MisurateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MisurateToolStripMenuItem.Click

        ModuloDaAttivare = "OK_Misurate.EXE"
        AttivaModulo()
    End Sub

    Private Sub OmniaGeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OmniaGeoToolStripMenuItem.Click

        ModuloDaAttivare = "OK_OmniaGeo.EXE"
        AttivaModulo()
    End Sub

    Private Sub AutotipologieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutotipologieToolStripMenuItem.Click

        ModuloDaAttivare = "OK_AutoTipologie.EXE"
        AttivaModulo()
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs)

    End Sub
End Class
