Imports System.IO
Imports Xunit

''' <summary>
''' CynoDor with Pregeo (a copy of the stand-in tree stubs/pregeo, which the setting
''' OK_GeoMappa/Pregeo/Cartella points at) and with the suite's other programs (the stand-ins of
''' bin/).
''' </summary>
Public Class PregeoTests
    Implements IDisposable

    ''' <summary>Pregeo's drive: a folder named C:, as Mono reads "C:\pregeo" from the current folder.</summary>
    Private Shared ReadOnly Drive As String = Path.Combine(Cartella, "C:")
    ''' <summary>
    ''' The parent of the test host's base folder; stubs/pregeo and bin/ are looked up under it.
    ''' </summary>
    Private Shared ReadOnly Radice As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ".."))
    Private Shared ReadOnly Dati As String = Path.Combine(Drive, "pregeo", "dati")
    Private Shared ReadOnly Estratti As String = Path.Combine(Drive, "pregeo", "estratti")

    ''' <summary>
    ''' A row 0 that passes the save checks: eight-digit date, protocol 1234, and comune and foglio
    ''' D040 and 0220.
    ''' </summary>
    Private Const Zero As String = "0|10122010|1234|D040|0220|1|ROSSI MARIO|GEOMETRA|PADOVA|"
    Private Const Nove As String = "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|"
    ''' <summary>
    ''' Two rows with no final CRLF; Testo adds the breaks when it joins them.
    ''' </summary>
    Private Const Rilievo As String = "1|100|1.550||" & vbCrLf & "2|201|150.0000|100.1234|42.100|1.600||"

    ''' <summary>
    ''' Read before the constructor changes the setting, so Dispose can put it back; "" means it was
    ''' unset, and then it is deleted.
    ''' </summary>
    Private ReadOnly CartellaPrima As String = GetSetting("OK_GeoMappa", "Pregeo", "Cartella", "")
    ''' <summary>
    ''' Only links this instance made are kept here, so Dispose never deletes a program that was
    ''' already in place.
    ''' </summary>
    Private ReadOnly Collegati As New List(Of String)

    Public Sub New()
        Prepara()
        ' Each test gets a fresh copy of the stub tree under Drive, so the files it writes into
        ' dati or estratti are its own.
        FileIO.FileSystem.CopyDirectory(Path.Combine(Radice, "stubs", "pregeo"), Path.Combine(Drive, "pregeo"))
        SaveSetting("OK_GeoMappa", "Pregeo", "Cartella", Drive)
        ' SalvaElabora_TecnicoEstrattoELibrettoInPregeo sets this variable, so it is cleared for
        ' every other test.
        Environment.SetEnvironmentVariable("OK_GEO_OSPITE_SCELTA", Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Chiudi()
        ' Runs after Chiudi, restoring the Pregeo folder setting or deleting it when there was
        ' none.
        If CartellaPrima = "" Then DeleteSetting("OK_GeoMappa", "Pregeo", "Cartella") Else SaveSetting("OK_GeoMappa", "Pregeo", "Cartella", CartellaPrima)
        For Each Collegato As String In Collegati
            File.Delete(Collegato)
        Next
    End Sub

    Private Shared Function Testo(ParamArray Righe() As String) As String
        ' Joins the rows with CRLF and closes the last, so Testo(Zero, Nove) gives two lines each
        ' ending in CRLF.
        Return Join(Righe, vbCrLf) & vbCrLf
    End Function

    ''' <summary>
    ''' The code starts the suite's programs from Application.StartupPath, which in the tests is the
    ''' test host's folder: the stand-ins of bin/ are linked there while the test runs.
    ''' </summary>
    Private Sub Raggiungibili(ParamArray Nomi() As String)
        For Each Nome As String In Nomi
            Dim Collegamento As String = Path.Combine(Application.StartupPath, Nome)
            ' An existing file is left alone and not recorded, so Dispose will not delete it.
            If File.Exists(Collegamento) Then Continue For
            ' WaitForExit makes sure the link exists before the test clicks anything that starts
            ' the program.
            Process.Start("ln", "-s """ & Path.Combine(Radice, "bin", Nome) & """ """ & Collegamento & """").WaitForExit()
            Collegati.Add(Collegamento)
        Next
    End Sub

    ''' <summary>The stand-ins' log once it matches what is expected (up to ten seconds).</summary>
    Private Shared Function Ospiti(Atteso As String) As String
        Dim Log As String = ""
        For i As Integer = 1 To 100
            Log = Attendi("ospiti.log")
            If Text.RegularExpressions.Regex.IsMatch(Log, Atteso) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' On timeout the last log read is returned, so the caller's Assert.Matches fails showing
        ' what was actually logged.
        Return Log
    End Function

    <Fact>
    Public Sub DaPregeoDati_ElencaIDatDiPregeoEImportaQuelloScelto()
        Dim Libretto1 As String = Testo(Zero, Nove, Rilievo)
        File.WriteAllText(Path.Combine(Dati, "101234.DAT"), Libretto1)
        Dim f As Form1 = Principale(Testo(Zero, Nove))
        Dim Corrente As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Cartella)
        Try
            Dim d As DaPregeoDati = Global.CynoDor.My.MyProject.Forms.DaPregeoDati
            d.Show()
            ' Selecting the entry is enough to load the file into the dialog's TextBox1, as the
            ' next assertion checks; ToolStripButton1 then copies it into Form1.
            d.ListBox1.SelectedIndex = d.ListBox1.Items.Cast(Of String).ToList().FindIndex(Function(x) x.EndsWith("/101234.DAT"))
            Assert.Equal(Libretto1, d.TextBox1.Text)
            d.ToolStripButton1.PerformClick()
            Assert.Equal(Libretto1, f.TextBox1.Text)
        Finally
            Directory.SetCurrentDirectory(Corrente)
        End Try
    End Sub

    <Fact>
    Public Sub DaPregeo_AvviaOmniaGeoEChiude()
        Raggiungibili("OK_OmniaGeo.EXE")
        Dim f As Form1 = Principale(Testo(Zero, Nove))
        f.DaPregeoToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.Matches("/OK_OmniaGeo.EXE\|", Ospiti("/OK_OmniaGeo.EXE\|"))
    End Sub

    <Fact>
    Public Sub SalvaElabora_TecnicoEstrattoELibrettoInPregeo()
        File.WriteAllText(Path.Combine(Estratti, "E1.EMP"), Testo("0|15032024|T1|D040|0220|"))
        Environment.SetEnvironmentVariable("OK_GEO_OSPITE_SCELTA", "E1.EMP")
        Raggiungibili("OK_Estratti.exe")
        Dim f As Form1 = Principale(Testo(Zero, Nove, Rilievo, "6|<FIS>RSSMRA60A01G224X|", "6|<MAI>rossi@example.it|", "6|<TEL>049123456|", "6|<ISC>1234|"))
        ' The text box takes row 9's sixth field.
        Assert.Equal("PREGEO 10.00-G,APAG 2.12", f.ToolStripTextBox1.Text)
        f.ToolStripButton10.PerformClick()
        ' Without Logato set, the first click raises only "Versione Demo!" and writes nothing.
        Assert.Equal({"Versione Demo!"}, Messaggi)
        Logato = 1
        ' The queued Yes answers the question about linking an estratto; the estratto chosen is
        ' the one named in OK_GEO_OSPITE_SCELTA, E1.EMP.
        Risposte.Enqueue(MsgBoxResult.Yes)
        f.ToolStripButton10.PerformClick()
        Assert.Equal("Vuoi associare un Estratto al Libretto?", Messaggi.Last())
        Assert.Equal("E1.EMP", LibrettoSplit.EstrattoNome)
        ' The DAT saved in dati keeps only rows 0, 9 and the survey; the 6|<FIS>, <MAI>, <TEL> and
        ' <ISC> rows go into PREGEO.INI instead.
        Assert.Equal(Testo(Zero, Nove, Rilievo), File.ReadAllText(Path.Combine(Dati, "101234.DAT")))
        Assert.Equal(Testo(Zero, Nove, Rilievo), Attendi("IMPORTA_LIBRETTO.TXT"))
        Dim INI As String() = File.ReadAllLines(Path.Combine(Drive, "pregeo", "PREGEO.INI"))
        ' Written as Pregeo's other files, with no byte-order mark before its first line.
        Assert.Equal(CByte(AscW(";"c)), File.ReadAllBytes(Path.Combine(Drive, "pregeo", "PREGEO.INI"))(0))
        ' Cognome and Nome come from splitting row 0's seventh field at its space; Qualifica and
        ' Provincia are the next two fields, and Versione is row 9's sixth field.
        For Each Voce As String In {"Versione=PREGEO 10.00-G,APAG 2.12", "Cognome=ROSSI", "Nome=MARIO", "Qualifica=GEOMETRA", "Provincia=PADOVA",
                                    "CodiceFiscale=RSSMRA60A01G224X", "NumeroIscrizione=1234", "Email=rossi@example.it", "Telefono=049123456"}
            Assert.Contains(Voce, INI)
        Next
    End Sub

    <Fact>
    Public Sub SalPregeo_RifiutaDataProtocolloEstrattoEQuoteErrati()
        Dim f As Form1 = Principale(Testo(Zero, Nove))
        Logato = 1
        For Each Caso As String() In {
                ({"0|1012201|1234|D040|0220|", "Data errata!"}),
                ({"0|10122010|0123|D040|0220|", "Il protocollo non può iniziare con 0"}),
                ({"0|10122010||D040|0220|", "Protocollo mancante!"}),
                ({"0|10122010|12A4|D040|0220|", "Protocollo errato! Deve essere un numero!"}),
                ({"0|10122010|123456789|D040|0220|", "Protocollo max lunghezza 8 caratteri!"}),
                ({Zero & vbCrLf & "6|<EMP>" & New String("E"c, 30) & ".EMP|", "Lunghezza nome estratto superiore a 29 caratteri!"}),
                ({Zero & vbCrLf & "6|<EMP>E 1.EMP|", "Sono presenti spazi nel nome dell'estratto!"}),
                ({Zero & vbCrLf & "6|AGG.IN AUTOM.I CAMPI: QUOTA|", "Errore di Descrizione nelle righe 8 Altimetriche!"})}
            Messaggi.Clear()
            ' Each case swaps in its own row 0 or 6 row; EstraiDatiDaLibretto is called so the
            ' checks run on the new text rather than on what was read at start.
            f.TextBox1.Text = Testo(Caso(0), Nove, Rilievo)
            f.EstraiDatiDaLibretto()
            f.ToolStripButton10.PerformClick()
            Assert.StartsWith(Caso(1), Messaggi.Single())
            ' ContinuaSiNo at -1 after each refusal, with a single message, shows the save stopped
            ' at that check; for example, the nine-character protocol exceeds the limit of 8.
            Assert.Equal(-1, ContinuaSiNo)
        Next
        ' After all eight refusals, dati holds only the stub tree's ESEMPIO.DAT, so no case wrote
        ' a booklet.
        Assert.Equal({"ESEMPIO.DAT"}, Directory.GetFiles(Dati).Select(Function(x) Path.GetFileName(x)))
    End Sub

    <Fact>
    Public Sub GestioneTitolari_ModificaImportaDaEstrattoEAssocia()
        File.WriteAllText(Path.Combine(Estratti, "E1.EMP"), Testo("0|15032024|T1|D040|0220|", "6|DITTA|1|BIANCHI ANNA|BNCNNA65B41G224Y|", "6|PARTICELLA|0220|125|"))
        Dim f As Form1 = Principale(Testo(Zero, Nove, "6|<EMP>E1.EMP|", "6|<TIT>ROSSI  MARIO|", "6|<TIT>VERDI LUCA|"))
        f.ModificaDirettaToolStripMenuItem.PerformClick()
        Dim Atteso As String = "NOTEPAD.EXE\|" & Cartella & "/(temp|TEMP)/Temp_Titolari.TXT"
        Assert.Matches(Atteso, Ospiti(Atteso))
        ' The list holds the <TIT> names without the tag, and "ROSSI  MARIO" comes back with one
        ' space.
        Assert.Equal({"ROSSI MARIO", "VERDI LUCA"}, f.ListBox2.Items.Cast(Of String))
        f.ImportaDaEstrattoToolStripMenuItem.PerformClick()
        ' The estratto's DITTA row goes in front of the existing names; its PARTICELLA row is not
        ' taken.
        Assert.Equal({"6|DITTA|1|BIANCHI ANNA|BNCNNA65B41G224Y|", "ROSSI MARIO", "VERDI LUCA"}, f.ListBox2.Items.Cast(Of String))
        f.AssociaTitolariToolStripMenuItem.PerformClick()
        Assert.Equal({"Fatto!"}, Messaggi)
        ' The .INT file in dati holds the list items one per CRLF-ended line.
        Assert.Equal(Testo("6|DITTA|1|BIANCHI ANNA|BNCNNA65B41G224Y|", "ROSSI MARIO", "VERDI LUCA"), File.ReadAllText(Path.Combine(Dati, "101234.INT")))

        ' Accented letters come back from Notepad as they went.
        f.ListBox2.Items.Add("VERDI NICCOLÒ")
        f.ModificaDirettaToolStripMenuItem.PerformClick()
        Assert.Equal("VERDI NICCOLÒ", f.ListBox2.Items.Cast(Of String).Last())
    End Sub

    <Fact>
    Public Sub RelazioneTecnica_SalvaRigheSeiEAnnullaLasciaIlLibretto()
        Dim f As Form1 = Principale(Testo(Zero, Nove, Rilievo, "6|***** Relazione Tecnica *****|", "6|Prima riga, già fatta.|", "8|201|1000.000|2000.000||"))
        Dim Letto As String = Nothing
        ConDialogo(Of Relazione_Tecnica)(Sub() f.ToolStripButton25.PerformClick(),
                                         Sub(d)
                                             ' The dialog receives the 6 rows that follow the
                                             ' "Relazione Tecnica" header, without the "6|" and
                                             ' "|".
                                             Letto = d.TextBox1.Text
                                             d.TextBox1.Text = "Prima riga, già fatta." & vbCrLf & vbCrLf & "Seconda riga, più breve."
                                             ' On saving, the blank line is dropped and each
                                             ' remaining line becomes a 6 row, placed before the 8
                                             ' row.
                                             d.ToolStripButton1.PerformClick()
                                         End Sub)
        ' Accented letters reach the dialog and the booklet as they are.
        Assert.Equal("Prima riga, già fatta." & vbCrLf, Letto)
        Dim Atteso As String = Testo(Zero, Nove, Rilievo, "6|***** Relazione Tecnica *****|", "6|Prima riga, già fatta.|", "6|Seconda riga, più breve.|", "8|201|1000.000|2000.000||")
        Assert.Equal(Atteso, f.TextBox1.Text)
        ConDialogo(Of Relazione_Tecnica)(Sub() f.ToolStripButton25.PerformClick(),
                                         Sub(d)
                                             d.TextBox1.Text = ""
                                             ' Cancelling with the text emptied must not remove
                                             ' the rows saved above.
                                             d.ToolStripButton2.PerformClick()
                                         End Sub)
        Assert.Equal(Atteso, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Archivi_DitteParticelleDaEstrattiEApri()
        Const Ditta As String = "6|DITTA|1|ROSSI MARIO|RSSMRA60A01G224X|"
        Dim Risorse As String = Path.Combine(Cartella, "risorse")
        ' A row 0 that stops before the foglio names no archive: nothing is archived.
        Dim f As Form1 = Principale(Testo("0|10122010|1234|D040", Nove, Ditta))
        f.ToolStripMenuItem2.PerformClick()
        f.ArchiviaParticelleToolStripMenuItem1.PerformClick()
        Assert.Empty(Directory.GetFiles(Risorse, "*-D040*"))

        f.TextBox1.Text = Testo(Zero, Nove, Rilievo, "6|PARTICELLA|0220|125|", Ditta)
        f.ToolStripMenuItem2.PerformClick()
        f.ToolStripMenuItem2.PerformClick()
        f.ArchiviaParticelleToolStripMenuItem1.PerformClick()
        ' After the list is built and archiving runs, DITTE-D040-0220.txt holds the DITTA row
        ' exactly once, although ToolStripMenuItem2 was clicked twice.
        Assert.Equal(Testo(Ditta), File.ReadAllText(Path.Combine(Risorse, "DITTE-D040-0220.txt")))

        Dim Cartella_EMP As String = Directory.CreateDirectory(Path.Combine(Cartella, "emp")).FullName
        File.WriteAllText(Path.Combine(Cartella_EMP, "A.EMP"), Testo("0|15032024|T1|D040|0220|", Ditta, "6|DITTA|2|BIANCHI ANNA|X|", "6|PARTICELLA|0220|126|"))
        File.WriteAllText(Path.Combine(Cartella_EMP, "B.emp"), Testo("0|15032024|T2|D040|0221|", "6|DITTA|3|NERI ADA|Y|", "6|DITTA|3|NERI ADA|Y|"))
        File.WriteAllText(Path.Combine(Cartella_EMP, "C.EMP"), Testo("0|15032024|AUTOALLESTITO|D040|0220|", "6|DITTA|4|GIALLI UGO|Z|"))
        File.WriteAllText(Path.Combine(Cartella_EMP, "D.TXT"), Testo("0|15032024|T4|D040|0220|", "6|DITTA|5|BLU EVA|W|"))
        ' Set as well as queued in FileScelti, so the folder reaches the command either way.
        f.FolderBrowserDialog1.SelectedPath = Cartella_EMP
        ' An archive that cannot be read (here another program holds it, letting none read it)
        ' is left as it was.
        Using Occupato As New FileStream(Path.Combine(Risorse, "DITTE-D040-0220.txt"), FileMode.Open, FileAccess.Read, FileShare.Write)
            FileScelti.Enqueue(Cartella_EMP)
            f.ArchivioDaEstrattiToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(Testo(Ditta), File.ReadAllText(Path.Combine(Risorse, "DITTE-D040-0220.txt")))
        FileScelti.Enqueue(Cartella_EMP)
        f.ArchivioDaEstrattiToolStripMenuItem.PerformClick()
        ' A.EMP's new DITTA row is appended after the existing one, which is not repeated. C.EMP,
        ' whose protocol is AUTOALLESTITO, and D.TXT, which has no .EMP extension, add nothing.
        Assert.Equal(Testo(Ditta, "6|DITTA|2|BIANCHI ANNA|X|"), File.ReadAllText(Path.Combine(Risorse, "DITTE-D040-0220.txt")))
        ' Particella 125 comes from the booklet archived above, 126 from A.EMP.
        Assert.Equal(Testo("6|PARTICELLA|0220|125|", "6|PARTICELLA|0220|126|"), File.ReadAllText(Path.Combine(Risorse, "PARTICELLE-D040-0220.txt")))
        ' B.emp is read despite its lower-case extension; its foglio 0221 makes a separate
        ' archive, and its two identical rows are written once.
        Assert.Equal(Testo("6|DITTA|3|NERI ADA|Y|"), File.ReadAllText(Path.Combine(Risorse, "DITTE-D040-0221.txt")))

        Raggiungibili("OK_GEOARCHIVIO")
        f.ApriArchivioToolStripMenuItem.PerformClick()
        Assert.Matches("/OK_GEOARCHIVIO\|", Ospiti("/OK_GEOARCHIVIO\|"))
    End Sub

    <Fact>
    Public Sub ProgrammiDiUtilita_AvvianoIlLoroProgramma()
        Raggiungibili("OK_TAFMIS.EXE", "OK_Monografie.EXE", "OK_OmniaGeo.EXE", "OK_AutoTipologie.EXE")
        Dim f As Form1 = Principale(Testo(Zero, Nove))
        ' One after the other: the stand-ins write the same log.
        For Each Voce As (ToolStripMenuItem, String) In {(f.TAFMISURATEToolStripMenuItem, "/OK_TAFMIS.EXE"), (f.MonografieToolStripMenuItem, "/OK_Monografie.EXE"),
                (f.OmniaGeoToolStripMenuItem, "/OK_OmniaGeo.EXE"), (f.AutotipologieToolStripMenuItem, "/OK_AutoTipologie.EXE"),
                (f.AttivaPregeoToolStripMenuItem, Drive & "/pregeo/PREGEO.EXE")}
            Voce.Item1.PerformClick()
            Assert.Matches(Voce.Item2 & "\|", Ospiti(Voce.Item2 & "\|"))
        Next
    End Sub

    <Fact>
    Public Sub TrovaEstratto_DaPDFPubblico_SceglieLEstrattoColCodice()
        File.WriteAllText(Path.Combine(Estratti, "E2.EMP"), Testo("0|01012024|T555|D040|0220|"))
        File.WriteAllText(Path.Combine(Estratti, "E3.EMP"), Testo("0|01012024|T556|D040|0220|"))
        Dim Pubblico As String = Path.Combine(Cartella, "pubblico.txt")
        ' The line after "[TAG CODICE ESTRATTO]", T555, matches the third field of row 0 in E2.EMP
        ' and not E3.EMP's T556.
        File.WriteAllText(Pubblico, Testo("[TAG LIBRETTO]", Zero, Nove, "[TAG CODICE ESTRATTO]", "T555"))
        Dim f As Form1 = Principale(Testo(Zero, Nove))
        FileScelti.Enqueue(Pubblico)
        f.ToolStripButton17.PerformClick()
        Assert.Equal("E2.EMP", LibrettoSplit.EstrattoNome)
    End Sub

End Class
