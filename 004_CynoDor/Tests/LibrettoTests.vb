Imports System.IO
Imports System.Reflection
Imports UglyToad.PdfPig.Writer
Imports Xunit

''' <summary>
''' CynoDor's booklet core through its main window, and the routines it rests on: EsplodiLibretto,
''' SplitRigaZeroNove, EsplodiPDFPubblicoPregeo, EstraiDatiDaLibretto and RicomponiLibretto.
''' </summary>
Public Class LibrettoTests
    Implements IDisposable

    Private Const Zero As String = "0|10122010|1234|D040|0220|1|ROSSI MARIO|GEOMETRA|PADOVA|"
    Private Const Nove As String = "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|"
    ''' <summary>
    ''' One station, 100, with two observations, led by the 0 and 9 rows.
    ''' </summary>
    Private Shared ReadOnly Corpo As String = Zero & vbCrLf & Nove & vbCrLf &
        "1|100|1.500||" & vbCrLf & "2|200|12.3456|100.0000|50.123|1.600||" & vbCrLf &
        "2|201|112.3456|99.0000|70.456|1.600||" & vbCrLf
    ''' <summary>
    ''' Tagged 6 rows: EMP carries the extract name, FIS a tax code, and each TIT a holder; the
    ''' program keeps these apart from the booklet text.
    ''' </summary>
    Private Shared ReadOnly Etichette As String = "6|<EMP>ESTR1.EMP|" & vbCrLf &
        "6|<FIS>RSSMRA70A01G224X|" & vbCrLf & "6|<TIT>BIANCHI LUIGI|" & vbCrLf & "6|<TIT>VERDI ANNA|" & vbCrLf

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so Prepara and Chiudi
    ''' bracket every test here.
    ''' </summary>
    Public Sub New()
        Prepara()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Chiudi()
    End Sub

    ''' <summary>
    ''' Writes a file under Cartella; the name may include subfolders, which must already exist.
    ''' </summary>
    Private Shared Function Scrivi(Nome As String, Testo As String) As String
        Dim Percorso As String = Path.Combine(Cartella, Nome)
        File.WriteAllText(Percorso, Testo)
        Return Percorso
    End Function

    Private Shared Function Titolari(f As Form1) As String()
        Return f.ListBox2.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray()
    End Function

    <Fact>
    Public Sub Avvio_AprendoIlLibrettoDiDefault()
        Dim Libretto As String = Scrivi("lavoro.dat", Corpo & Etichette)
        Directory.CreateDirectory(Path.Combine(Cartella, "DP2000", "OK_GeoMAPPA"))
        ' The first line of the default list names the booklet that a start with no text opens.
        Scrivi(Path.Combine("DP2000", "OK_GeoMAPPA", "FileDP2000Default.TXT"), Libretto & vbCrLf & "altro" & vbCrLf)
        Dim f = Principale("")
        Assert.Equal(Libretto, f.Text)
        ' The tagged rows are taken out of the text: the holders go to ListBox2, EMP to the
        ' Estratto menu and FIS to LibrettoSplit.
        Assert.Equal(Corpo, f.TextBox1.Text)
        Assert.Equal({"BIANCHI LUIGI", "VERDI ANNA"}, Titolari(f))
        Assert.Equal("ESTR1.EMP", f.EstrattoToolStripMenuItem.Text)
        Assert.Equal("RSSMRA70A01G224X", LibrettoSplit.TecnicoCodiceFiscale)
        ' No licence here: the start leaves the program in its demo.
        Assert.Equal(10, Logato)
        Assert.True(f.Width >= 500 And f.Height >= 500)
    End Sub

    <Fact>
    Public Sub Chiusura_SalvaPosizioneELibretto_SoloFuoriDallaDemo()
        Dim Libretto As String = Scrivi("lavoro.dat", Corpo & Etichette)
        Directory.CreateDirectory(Path.Combine(Cartella, "DP2000", "OK_GeoMAPPA"))
        Scrivi(Path.Combine("DP2000", "OK_GeoMAPPA", "FileDP2000Default.TXT"), Libretto)
        Dim f = Principale("")
        ' This added row must not reach the file, because in the demo closing writes nothing.
        f.TextBox1.Text &= "2|202|200.0000|100.0000|10.000|1.600||" & vbCrLf
        f.Close()
        Assert.Equal(Corpo & Etichette, File.ReadAllText(Libretto))

        Chiudi()
        ' A fresh start reads the file again, so the added row is gone; with Logato at 1, closing
        ' writes the booklet back.
        f = Principale("")
        Logato = 1
        f.Left = 40
        f.Close()
        ' The tagged rows are written in a fixed order: EMP, FIS, ISC, MAI, TEL, then one row per
        ' holder. Empty ISC, MAI and TEL rows are added, and the same text also goes to
        ' provviso.TXT.
        Dim Atteso As String = Corpo & "6|<EMP>ESTR1.EMP|" & vbCrLf & "6|<FIS>RSSMRA70A01G224X|" & vbCrLf &
            "6|<ISC>|" & vbCrLf & "6|<MAI>|" & vbCrLf & "6|<TEL>|" & vbCrLf &
            "6|<TIT>BIANCHI LUIGI|" & vbCrLf & "6|<TIT>VERDI ANNA|" & vbCrLf
        Assert.Equal(Atteso, File.ReadAllText(Libretto))
        Assert.Equal(Atteso, File.ReadAllText(Path.Combine(Cartella, "provviso.TXT")))
        ' The window's left edge is read back with GetSetting, under the executable's name in
        ' upper case.
        Assert.Equal("40", GetSetting("OK_GeoMappa", UCase(Path.GetFileName(Application.ExecutablePath)), "LEFT"))

        ' The next start opens the window where it was closed.
        Chiudi()
        Assert.Equal(40, Principale("").Left)
    End Sub

    <Fact>
    Public Sub DaDat_SpostaLeRigheEtichettate_AnnullatoNonCambiaNulla()
        Dim f = Principale(Corpo)
        FileScelti.Enqueue(Scrivi("altro.dat", Nove & vbCrLf & Etichette & "1|300|1.400||" & vbCrLf))
        ' ToolStripButton18 loads a .dat file: the tagged rows move into the holders list, and the
        ' rest becomes both the text and the shared Libretto.
        f.ToolStripButton18.PerformClick()
        Assert.Equal(Nove & vbCrLf & "1|300|1.400||" & vbCrLf, f.TextBox1.Text)
        Assert.Equal({"BIANCHI LUIGI", "VERDI ANNA"}, Titolari(f))
        Assert.Equal(f.TextBox1.Text, Libretto)

        ' Nothing is queued now, so the file choice is cancelled and the text stays as it was.
        f.DaDATToolStripMenuItem.PerformClick()
        Assert.Equal(Nove & vbCrLf & "1|300|1.400||" & vbCrLf, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub DaTxt_LibrettoPubblicoConTag()
        Dim f = Principale(Corpo)
        ' In a public booklet, text before [TAG LIBRETTO] is dropped and the booklet section
        ' becomes the text. The POSSESSORI and CODICE FISCALE sections go to their PDF_ fields.
        FileScelti.Enqueue(Scrivi("pubblico.txt", "Libretto pubblico" & vbCrLf & "[TAG LIBRETTO]" & vbCrLf & Corpo &
            "[TAG POSSESSORI]" & vbCrLf & "NERI PAOLO" & vbCrLf & "[TAG CODICE FISCALE]" & vbCrLf & "NRIPLA60B02F205Z" & vbCrLf))
        f.ToolStripButton19.PerformClick()
        Assert.Equal(Corpo, f.TextBox1.Text)
        Assert.Equal("NERI PAOLO", PDF_Possessori)
        Assert.Equal("NRIPLA60B02F205Z", PDF_CodiceFiscale)

        FileScelti.Enqueue(Scrivi("semplice.txt", Nove & vbCrLf & "6|<TIT>GIALLI ADA|" & vbCrLf))
        ' A text without tags is loaded like a .dat file, with its tagged rows moved out.
        f.DaTAXToolStripMenuItem.PerformClick()
        Assert.Equal(Nove & vbCrLf, f.TextBox1.Text)
        Assert.Equal({"GIALLI ADA"}, Titolari(f))
    End Sub

    ''' <summary>A PDF whose text is the given lines, one under the other.</summary>
    Private Shared Function Pdf(Nome As String, ParamArray Righe As String()) As String
        Dim Documento As New PdfDocumentBuilder()
        Dim Carattere = Documento.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Courier)
        Dim Pagina = Documento.AddPage(UglyToad.PdfPig.Content.PageSize.A4)
        For i As Integer = 0 To Righe.Length - 1
            Pagina.AddText(Righe(i), 9, New UglyToad.PdfPig.Core.PdfPoint(20, 800 - 14 * i), Carattere)
        Next
        Dim Percorso As String = Path.Combine(Cartella, Nome)
        File.WriteAllBytes(Percorso, Documento.Build())
        Return Percorso
    End Function

    <Fact>
    Public Sub DaPdf_CreaIlDatEPortaEtichetteEProposta()
        Dim f = Principale(Corpo)
        Dim NomePdf As String = Pdf("pubblico.pdf", "[TAG LIBRETTO]", Zero, Nove, "1|100|1.500||",
            "[TAG PROPOSTA]", "6|PARTICELLA|12|", "[TAG POSSESSORI]", "NERI PAOLO", "GIALLI ADA",
            "[TAG CODICE FISCALE]", "NRIPLA60B02F205Z")
        Dim Libretto As String = Zero & vbCrLf & Nove & vbCrLf & "1|100|1.500||" & vbCrLf
        FileScelti.Enqueue(NomePdf)
        ' ToolStripButton17 writes a .DAT file beside the PDF, holding the booklet and the
        ' proposal rows. It announces the file once and then loads it.
        f.ToolStripButton17.PerformClick()
        Assert.Equal(Libretto & "6|PARTICELLA|12|" & vbCrLf, File.ReadAllText(Path.ChangeExtension(NomePdf, "DAT")))
        Assert.Equal({"E' stato creato il Libretto : " & vbCrLf & Path.ChangeExtension(NomePdf, "DAT")}, Messaggi.ToArray())
        Assert.Equal(Libretto & "6|PARTICELLA|12|" & vbCrLf, f.TextBox1.Text)
        ' The holders appear sorted, GIALLI before NERI, not in their PDF order, and the clipboard
        ' receives them as 6|<TIT> rows.
        Assert.Equal({"GIALLI ADA", "NERI PAOLO"}, Titolari(f))
        Assert.Equal("NRIPLA60B02F205Z", LibrettoSplit.TecnicoCodiceFiscale)
        Assert.Contains("6|<TIT>NERI PAOLO|", Clipboard.GetText())

        ' From the menu the booklet is loaded the same way, then Pregeo is offered: the demo
        ' writes nothing into it.
        DrivePregeoProg = Cartella
        Directory.CreateDirectory(Path.Combine(Cartella, "pregeo"))
        Dim INI As String = Scrivi(Path.Combine("pregeo", "PREGEO.INI"), "[Pregeo]" & vbCrLf & "Versione=X" & vbCrLf & "[Tecnico]" & vbCrLf & "Cognome=ROSSI" & vbCrLf)
        Dim Prima As Byte() = File.ReadAllBytes(INI)
        Messaggi.Clear()
        FileScelti.Enqueue(NomePdf)
        ' The queued answers meet, in order, the creation notice (Ok), the Pregeo question (Yes)
        ' and the CAD question (No).
        Risposte.Enqueue(MsgBoxResult.Ok)
        Risposte.Enqueue(MsgBoxResult.Yes)
        Risposte.Enqueue(MsgBoxResult.No)
        f.DaPDFToolStripMenuItem.PerformClick()
        Assert.Equal({"Vuoi salvare il Libretto in Pregeo?", "Vuoi esportare il Libretto elaborato in CAD?"}, Messaggi.Skip(1))
        Assert.Equal(Prima, File.ReadAllBytes(INI))
    End Sub

    <Fact>
    Public Sub DaClipboard_VuotaAvvisa()
        Dim f = Principale(Corpo)
        Clipboard.Clear()
        ' The menu and the toolbar button both warn on an empty clipboard and leave the text as it
        ' was.
        f.DaClipBoardToolStripMenuItem.PerformClick()
        f.ToolStripButton20.PerformClick()
        Assert.Equal({"Non sono presenti testi nella Clipboard.", "Non sono presenti testi nella Clipboard."}, Messaggi.ToArray())
        Assert.Equal(Corpo, f.TextBox1.Text)

        ' The menu moves the tagged rows out; the toolbar pastes the text as it is.
        Clipboard.SetText(Corpo & Etichette)
        f.DaClipBoardToolStripMenuItem.PerformClick()
        Assert.Equal(Corpo, f.TextBox1.Text)
        Assert.Equal({"BIANCHI LUIGI", "VERDI ANNA"}, Titolari(f))
        f.ToolStripButton20.PerformClick()
        Assert.Equal(Corpo & Etichette, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Nuovo_RigheZeroNoveConIlTecnico()
        Dim f = Principale(Corpo & Etichette)
        ' These technician fields fill the new 0 row; the other fields of rows 0 and 9 are those
        ' asserted below.
        LibrettoSplit.TecnicoCognome = "ROSSI" : LibrettoSplit.TecnicoNome = "MARIO"
        LibrettoSplit.TecnicoQualifica = "GEOMETRA" : LibrettoSplit.TecnicoProvincia = "PADOVA"
        ' ConDialogo clicks the menu and closes the Form6 that opens. The whole text, tagged rows
        ' included, is replaced by the new rows 0 and 9.
        ConDialogo(Of Form6)(Sub() f.ToolStripMenuItem5.PerformClick(), Sub(d) d.Close())
        Assert.Equal("0|22122021|9999|E515|0150|474|ROSSI MARIO|GEOMETRA|PADOVA|" & vbCrLf &
            "9|10|10|20|9999|PREGEO 10.00-G,APAG 2.12|TM|STAZIONE TOTALE E GPS TRIMBLE|" & vbCrLf, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub SalvaConNome_SenzaRigheDelTecnico_DemoEVuotoAvvisano()
        Dim f = Principale(Corpo)
        ' In the demo, Salva con nome only warns; then, with Logato at 1, an empty text gets its
        ' own warning.
        f.ToolStripButton16.PerformClick()
        Logato = 1
        f.TextBox1.Text = ""
        f.SalvaConNomeToolStripMenuItem.PerformClick()
        Assert.Equal({"Versione Demo!", "Occio!" & vbCrLf & "Non è presente nessun Libretto!"}, Messaggi.ToArray())

        f.TextBox1.Text = Corpo & Etichette & "6|<ISC>123|" & vbCrLf
        Dim Salvato As String = Path.Combine(Cartella, "salvato.dat")
        FileScelti.Enqueue(Salvato)
        ' The saved file keeps the TIT rows and drops the EMP, FIS and ISC rows.
        f.ToolStripButton16.PerformClick()
        Assert.Equal(Corpo & "6|<TIT>BIANCHI LUIGI|" & vbCrLf & "6|<TIT>VERDI ANNA|" & vbCrLf, File.ReadAllText(Salvato))

        ' A last row without its line break is saved too.
        f.TextBox1.Text = Corpo & "7|200|201|"
        Salvato = Path.Combine(Cartella, "salvato2.dat")
        FileScelti.Enqueue(Salvato)
        f.ToolStripButton16.PerformClick()
        Assert.Equal(Corpo & "7|200|201|" & vbCrLf, File.ReadAllText(Salvato))
    End Sub

    <Fact>
    Public Sub MostraSchema_StazioniEPrimeOsservazioni()
        Dim f = Principale(Corpo & "2|300|1.0000|100.0000|9.000|1.600||" & vbCrLf & "2|400|2.0000|100.0000|9.000|1.600||" & vbCrLf)
        ' ToolStripButton28 writes temp/SchemaLibretto.txt, which opens with a blank line. The
        ' expected schema holds the station row and the observations to 200, 300 and 400, without
        ' 201.
        f.ToolStripButton28.PerformClick()
        Dim Schema As String = File.ReadAllText(Path.Combine(Cartella, "temp", "SchemaLibretto.txt"))
        Assert.Equal(vbCrLf & "1|100|1.500||" & vbCrLf & "2|200|12.3456|100.0000|50.123|1.600||" & vbCrLf &
            "2|300|1.0000|100.0000|9.000|1.600||" & vbCrLf & "2|400|2.0000|100.0000|9.000|1.600||" & vbCrLf, Schema)
        ' The text Attendi reads from ospiti.log ends with the schema file's name.
        Assert.EndsWith("SchemaLibretto.txt", Attendi("ospiti.log").Trim())
    End Sub

    <Fact>
    Public Sub Verifiche_RapportoANotepad()
        Dim f = Principale(Corpo)
        ' ToolStripButton21 writes TEMP/Report.TXT with the counts of stations and observations,
        ' and its path ends the ospiti.log text, as it does for the schema.
        f.ToolStripButton21.PerformClick()
        Dim Rapporto As String = File.ReadAllText(Path.Combine(Cartella, "TEMP", "Report.TXT"))
        Assert.Contains("Stazioni: 1" & vbCrLf & "Osservazioni: 2" & vbCrLf & "Nessun errore trovato.", Rapporto)
        Assert.EndsWith("Report.TXT", Attendi("ospiti.log").Trim())
    End Sub

    <Fact>
    Public Sub VerificheSuLibretto_TrovaDataProtocolloOsservazioniSenzaStazione()
        ' A six-digit date, the protocol 0123, and a missing 9 row after row 0 are each reported
        ' with their row number, counting from 1.
        Libretto = "0|101210|0123|D040|0220|" & vbCrLf & "1|100|1.500||" & vbCrLf & "2|200|1|100|5|1.6||" & vbCrLf
        VerificheSuLibretto()
        Dim Rapporto As String = File.ReadAllText(Path.Combine(Cartella, "TEMP", "Report.TXT"))
        Assert.Contains("Riga 1: data errata 101210", Rapporto)
        Assert.Contains("Riga 1: protocollo errato 0123", Rapporto)
        Assert.Contains("Riga 2: manca la riga 9 dopo la riga 0", Rapporto)
        ' Here only the observation before any station and the untyped row X are wrong, so the
        ' count is 2.
        Libretto = Zero & vbCrLf & Nove & vbCrLf & "2|200|1|100|5|1.6||" & vbCrLf & "X" & vbCrLf
        VerificheSuLibretto()
        Rapporto = File.ReadAllText(Path.Combine(Cartella, "TEMP", "Report.TXT"))
        Assert.Contains("Riga 3: osservazione senza stazione", Rapporto)
        Assert.Contains("Riga 4: riga senza tipo: X", Rapporto)
        Assert.Contains("Errori trovati: 2", Rapporto)
    End Sub

    <Fact>
    Public Sub InserisciEliminaSeparatori()
        Dim Libretto As String = Corpo & "1|101|1.5||" & vbCrLf & "2|300|1|100|5|1.6||" & vbCrLf & "7|A|B|" & vbCrLf & "8|PF01|1|2|" & vbCrLf
        Dim f = Principale(Corpo)
        ' The rows after Corpo are typed, each ended with Enter, which the box's KeyDown takes.
        f.TextBox1.SelectionStart = f.TextBox1.TextLength
        Dim Tasto As KeyEventArgs = Nothing
        ' Split leaves an empty piece after the last CRLF, so Take(4) keeps just the four rows,
        ' each typed at the caret, which sits at the end of the text.
        For Each Riga As String In Split(Mid(Libretto, Len(Corpo) + 1), vbCrLf).Take(4)
            f.TextBox1.SelectedText = Riga
            Tasto = New KeyEventArgs(Keys.Enter)
            ' OnKeyDown is protected, so it is called by reflection to raise KeyDown as a real
            ' Enter would.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.TextBox1, {Tasto})
        Next
        ' The handler suppresses the key press, yet each row still ends with CRLF, so the handler
        ' writes the line break itself.
        Assert.True(Tasto.SuppressKeyPress)
        Assert.Equal(Libretto, f.TextBox1.Text)
        ' ToolStripButton22 puts a 6|---| row before each 1 row and before the 7 and 8 rows;
        ' ToolStripButton23 removes them all.
        f.ToolStripButton22.PerformClick()
        Assert.Equal(Zero & vbCrLf & Nove & vbCrLf & "6|---|" & vbCrLf & "1|100|1.500||" & vbCrLf &
            "2|200|12.3456|100.0000|50.123|1.600||" & vbCrLf & "2|201|112.3456|99.0000|70.456|1.600||" & vbCrLf &
            "6|---|" & vbCrLf & "1|101|1.5||" & vbCrLf & "2|300|1|100|5|1.6||" & vbCrLf & "6|---|" & vbCrLf & "7|A|B|" & vbCrLf &
            "6|---|" & vbCrLf & "8|PF01|1|2|" & vbCrLf, f.TextBox1.Text)
        f.ToolStripButton23.PerformClick()
        Assert.Equal(Libretto, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub OkGeoMappa_AvviaIlLanciatoreEChiude()
        Dim f = Principale(Corpo)
        ' Only the launcher that this CynoDor started: a child of the test's own process (the
        ' parent's id is the second field after the name in /proc/<id>/stat).
        Dim Io As String = CStr(Process.GetCurrentProcess().Id)
        ' In /proc/<id>/stat the name sits in parentheses. After the last ')', splitting at spaces
        ' gives an empty piece, then the state, then the parent id at index 2.
        Dim Avviati = Function() Directory.GetDirectories("/proc").Where(Function(d) File.Exists(d & "/cmdline") AndAlso
            File.ReadAllText(d & "/cmdline").Contains("OK_GeoMappa.EXE") AndAlso File.ReadAllText(d & "/stat").Split(")"c).Last().Split(" "c)(2) = Io).ToArray()
        ' Chiudi on the menu closes the window and starts OK_GeoMappa.EXE.
        f.ChiudiToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
        Dim Processi As String() = {}
        ' The launcher may take time to appear, so this polls up to 50 times, 100 ms apart, about
        ' 5 seconds in all.
        For i As Integer = 1 To 50
            Processi = Avviati()
            If Processi.Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotEmpty(Processi)
        For Each p In Processi
            ' Each launcher found is killed so that none outlives the test.
            Process.GetProcessById(CInt(Path.GetFileName(p))).Kill()
        Next
    End Sub

    <Fact>
    Public Sub EsplodiLibretto_SezioniNellOrdineDelLibretto()
        ' Row 8 comes before row 9, and a TIT row and marker rows are mixed in. Each marker row
        ' (Relazione Tecnica, Dati per aggiornamento, PARTICELLA) takes itself and the rows after
        ' it into its section, even a 1 or 2 row.
        LibrettoSplit.Libretto = Zero & vbCrLf & "8|PF01|10|20|" & vbCrLf & Nove & vbCrLf & "6|<TIT>X|" & vbCrLf &
            "1|100|1.5||" & vbCrLf & "6|nota|" & vbCrLf & "7|A|B|" & vbCrLf & "3|100|101|" & vbCrLf &
            "4|G1|" & vbCrLf & "5|G2|" & vbCrLf & "6|***** Relazione Tecnica *****|" & vbCrLf & "6|testo|" & vbCrLf &
            "6|Dati per aggiornamento|" & vbCrLf & "1|12|foglio|" & vbCrLf & "6|PARTICELLA|12|" & vbCrLf & "2|coda|" & vbCrLf
        EsplodiLibretto()
        With LibrettoSplit
            Assert.Equal(Zero & vbCrLf, .RigaZero)
            Assert.Equal(Nove & vbCrLf, .RigaNove)
            Assert.Equal("3|100|101|" & vbCrLf, .Poligonali)
            ' A plain 6 row after a station stays with rows 1 and 2, while the 6|<TIT> row appears
            ' in none of the checked sections.
            Assert.Equal("1|100|1.5||" & vbCrLf & "6|nota|" & vbCrLf, .Riga12)
            Assert.Equal("4|G1|" & vbCrLf & "5|G2|" & vbCrLf, .Riga45)
            Assert.Equal("7|A|B|" & vbCrLf, .Riga7)
            Assert.Equal("6|***** Relazione Tecnica *****|" & vbCrLf & "6|testo|" & vbCrLf, .Relazione)
            Assert.Equal("8|PF01|10|20|" & vbCrLf, .Riga8)
            Assert.Equal("6|Dati per aggiornamento|" & vbCrLf & "1|12|foglio|" & vbCrLf, .Censuario)
            Assert.Equal("6|PARTICELLA|12|" & vbCrLf & "2|coda|" & vbCrLf, .Proposta)
        End With
    End Sub

    <Fact>
    Public Sub SplitRigaZeroNove_CampiETecnico_RigheCorteVuote()
        LibrettoSplit.Libretto = Zero & vbCrLf & Nove & vbCrLf
        EsplodiLibretto()
        SplitRigaZeroNove()
        With LibrettoSplit
            ' Cognome and nome come from splitting the 0 row's name field at its space, and FM
            ' comes from the 9 row.
            Assert.Equal({"10122010", "1234", "D040", "0220", "ROSSI", "MARIO", "GEOMETRA", "PADOVA", "FM"},
                {.LibrettoData, .LibrettoProtocollo, .LibrettoCFComune, .LibrettoFoglio, .TecnicoCognome,
                 .TecnicoNome, .TecnicoQualifica, .TecnicoProvincia, .LibrettoTipologiaPregeo})
        End With
        ' A 0 row with only its date, and no 9 row, leaves the other fields empty instead of
        ' failing.
        LibrettoSplit.Libretto = "0|10122010|" & vbCrLf
        EsplodiLibretto()
        SplitRigaZeroNove()
        Assert.Equal({"", "", ""}, {LibrettoSplit.LibrettoProtocollo, LibrettoSplit.TecnicoCognome, LibrettoSplit.LibrettoTipologiaPregeo})
    End Sub

    <Fact>
    Public Sub EsplodiPDFPubblicoPregeo_ParteDopoOgniTag()
        ' Text before the first tag is skipped and a blank line inside a section is dropped.
        ' Holder names are trimmed and joined without a final break, an unknown tag's text is
        ' ignored, and an absent tag leaves its field empty.
        PDF_Modulistica = "intestazione" & vbCrLf & "[TAG LIBRETTO]" & vbCrLf & Zero & vbCrLf & vbCrLf & Nove & vbCrLf &
            "[TAG PROPOSTA]" & vbCrLf & "6|DITTA|A|" & vbCrLf & "[TAG POSSESSORI]" & vbCrLf & " UNO " & vbCrLf & "DUE" & vbCrLf &
            "[TAG CODICE ESTRATTO]" & vbCrLf & "T123/2020" & vbCrLf & "[TAG ALTRO]" & vbCrLf & "ignorato" & vbCrLf
        EsplodiPDFPubblicoPregeo()
        Assert.Equal(Zero & vbCrLf & Nove & vbCrLf, PDF_TempLibretto)
        Assert.Equal("6|DITTA|A|" & vbCrLf, PDF_Proposta)
        Assert.Equal("UNO" & vbCrLf & "DUE", PDF_Possessori)
        Assert.Equal({"T123/2020", ""}, {PDF_CodiceEstratto, PDF_CodiceFiscale})
    End Sub

    <Fact>
    Public Sub EstraiERicomponi_RestituisconoLoStessoLibretto()
        Dim f = Principale(Corpo & Etichette)
        Logato = 1
        ' RicomponiLibretto joins the text and the tag fields into LibrettoSplit.Libretto, and
        ' EstraiDatiDaLibretto takes the tagged rows out again. Doing both in turn therefore gives
        ' the same text back.
        f.RicomponiLibretto()
        Dim Ricomposto As String = LibrettoSplit.Libretto
        f.TextBox1.Text = Ricomposto
        f.EstraiDatiDaLibretto()
        Assert.Equal(Corpo, f.TextBox1.Text)
        ' Titolari holds one holder per line, each ended by CRLF.
        Assert.Equal({"ESTR1.EMP", "RSSMRA70A01G224X", "BIANCHI LUIGI" & vbCrLf & "VERDI ANNA" & vbCrLf},
            {LibrettoSplit.EstrattoNome, LibrettoSplit.TecnicoCodiceFiscale, LibrettoSplit.Titolari})
        f.RicomponiLibretto()
        Assert.Equal(Ricomposto, LibrettoSplit.Libretto)

        ' A last row without its line break stays a row of its own before the tagged rows.
        f.TextBox1.Text = Corpo & "7|200|201|"
        f.RicomponiLibretto()
        Assert.StartsWith(Corpo & "7|200|201|" & vbCrLf & "6|<EMP>ESTR1.EMP|" & vbCrLf, LibrettoSplit.Libretto)
    End Sub
End Class
