Imports System.IO
Imports Xunit

''' <summary>
''' The main window's menu and toolbar entries, Da SpyPreIII and Copia censuario among them, each
''' through Form1's own entry as the program joins it.
''' </summary>
Public Class MenuTests
    Implements IDisposable

    ''' <summary>
    ''' Seven records, each closed by CRLF, so Split(Libretto, vbCrLf) gives eight items: index 0 is
    ''' row 0, 1 is row 9, 2 is row 8, 3 is row 1, 4 and 5 are rows 2, 6 is row 7 and 7 is the empty
    ''' string after the last break; RiordinaLibretto_PerSezioniEInForm4 indexes it this way.
    ''' </summary>
    Private Const Libretto As String =
        "0|101210|1|D040|0220|1|ROSSI MARIO|GEOMETRA|PADOVA|" & vbCrLf &
        "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|" & vbCrLf &
        "8|PF01/0220/A001|100.00|200.00||PF01 PALO|" & vbCrLf &
        "1|100|1.55|STAZ A|" & vbCrLf &
        "2|PF01|45.1200|98.4560|12.345|1.80|SF|" & vbCrLf &
        "2|PF02/0220|145.1200|99.4560|22.345|1.80|re|" & vbCrLf &
        "7|PF01|PF02|" & vbCrLf

    ''' <summary>
    ''' xUnit builds a new MenuTests for every test, so each test gets its own Form1 and no test
    ''' sees another's edits.
    ''' </summary>
    Private ReadOnly f As Form1

    ''' <summary>
    ''' Prepara runs before Principale, so the form opens only after that step; Dispose undoes it
    ''' with Chiudi, even when an assertion has failed.
    ''' </summary>
    Public Sub New()
        Prepara()
        f = Principale(Libretto)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Chiudi()
    End Sub

    ''' <summary>
    ''' Reads the My.Forms default instance, the same Form4 the program fills, so the tests see the
    ''' list boxes as the program left them; a test that shows it must close it.
    ''' </summary>
    Private Shared ReadOnly Property Quattro As Form4
        Get
            Return Global.CynoDor.My.MyProject.Forms.Form4
        End Get
    End Property

    ''' <summary>
    ''' A text that ends in CRLF yields a trailing empty item, which is why several expected arrays
    ''' end with "".
    ''' </summary>
    Private Function Righe() As String()
        Return Split(f.TextBox1.Text, vbCrLf)
    End Function

    <Fact>
    Public Sub DaPregeoDati_ApreLaFinestra()
        ' Mono reads "C:\pregeo\dati" from the current folder.
        Directory.CreateDirectory(Path.Combine(Cartella, "C:", "pregeo", "dati"))
        ' The folder is kept so the Finally block can restore it whatever the dialog does; other
        ' tests resolve relative paths from it.
        Dim Corrente As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Cartella)
        Try
            ConDialogo(Of DaPregeoDati)(Sub() f.DaPregeoDATIToolStripMenuItem.PerformClick(), Sub(d) d.Close())
        Finally
            Directory.SetCurrentDirectory(Corrente)
        End Try
    End Sub

    <Fact>
    Public Sub LibrettoDaDisegno_ApreForm10()
        ConDialogo(Of Form10)(Sub() f.LibrettoDaDisegnoToolStripMenuItem.PerformClick(), Sub(d) d.Close())
    End Sub

    <Fact>
    Public Sub ScattaUnaFoto_NellArchivio()
        ' Assert.Single fails on no PNG as well as on more than one, so the click must save
        ' exactly one picture.
        f.WwToolStripMenuItem.PerformClick()
        Assert.Single(Directory.GetFiles(Path.Combine(Cartella, "archivi", "salvaistantanea"), "*.png"))
    End Sub

    <Fact>
    Public Sub Chiudi_PassaPerLaChiusura()
        Logato = 1
        f.TextBox1.Text = Libretto & "6|NOTA|" & vbCrLf
        f.ToolStripButton3.PerformClick()
        ' IsDisposed rather than Visible: the button must close the form, not just hide it.
        Assert.True(f.IsDisposed)
        ' Form1_Closing rebuilt the booklet into provviso.txt.
        Assert.StartsWith(Libretto & "6|NOTA|" & vbCrLf & "6|<EMP>", File.ReadAllText(Path.Combine(Cartella, "provviso.TXT")))
    End Sub

    <Fact>
    Public Sub Riapri_IlLibrettoDelTitoloOProvviso()
        ' With f.Text not set to a file, the reload brings back the booklet the form opened with,
        ' throwing away the edit.
        f.TextBox1.Text = "0|modificato|"
        f.ToolStripMenuItem1.PerformClick()
        Assert.Equal(Libretto, f.TextBox1.Text)

        Dim Altro As String = Path.Combine(Cartella, "ALTRO.DAT")
        File.WriteAllText(Altro, "0|01012020|2|D040|0220|" & vbCrLf & "9|2|" & vbCrLf & "6|<EMP>E1.EMP|" & vbCrLf)
        ' The reload reads the file named in the title; its 6|<EMP> row is taken out of the text,
        ' and the name after the tag, E1.EMP, shows on EstrattoToolStripMenuItem instead.
        f.Text = Altro
        f.ToolStripMenuItem1.PerformClick()
        Assert.Equal("0|01012020|2|D040|0220|" & vbCrLf & "9|2|" & vbCrLf, f.TextBox1.Text)
        Assert.Equal("E1.EMP", f.EstrattoToolStripMenuItem.Text)
    End Sub

    <Fact>
    Public Sub Riapri_LibrettoMancante_NonCambiaNulla()
        ' For a missing file the edited text stays, and exactly one message is raised, starting
        ' with "Libretto non trovato!".
        f.Text = Path.Combine(Cartella, "manca.dat")
        f.TextBox1.Text = "0|modificato|"
        f.ToolStripMenuItem1.PerformClick()
        Assert.Equal("0|modificato|", f.TextBox1.Text)
        Assert.StartsWith("Libretto non trovato!", Messaggi.Single())
    End Sub

    ''' <summary>SDR20 records in their fixed columns (see the reader).</summary>
    Private Shared Function Sdr(ParamArray Record() As String) As String
        ' Joins the records with CRLF and adds one more after the last, so Sdr("a", "b") gives "a"
        ' CRLF "b" CRLF.
        Return String.Join(vbCrLf, Record) & vbCrLf
    End Function

    <Fact>
    Public Sub Sdr20_DueStazioni()
        ' {0,4} and {1,10} right-align in 4 and 10 columns, and {5,-16} left-aligns the code in
        ' 16, giving the fixed columns the reader needs.
        Dim NomeFile As String = Path.Combine(Cartella, "rilievo.sdr")
        File.WriteAllText(NomeFile, Sdr(
            "00NMSDR20 V03-05    0000 01-Jan-26 10:00 221111",
            String.Format("02TP{0,4}{1,10}{2,10}{3,10}{4,10}{5,-16}", "100", "1000.000", "2000.000", "100.000", "1.550", "STAZ A"),
            String.Format("03NM{0,10}", "1.800"),
            String.Format("09F1{0,4}{1,4}{2,10}{3,10}{4,10}{5,-16}", "100", "1", "12.345", "98.4560", "45.1200", "SF"),
            String.Format("09MC{0,4}{1,4}{2,10}{3,10}{4,10}{5,-16}", "100", "1", "12.344", "98.4561", "45.1201", "SF"),
            String.Format("02TP{0,4}{1,10}{2,10}{3,10}{4,10}{5,-16}", "200", "1010.000", "2010.000", "100.500", "1.600", "STAZ B"),
            String.Format("03NM{0,10}", "2.000"),
            String.Format("09F2{0,4}{1,4}{2,10}{3,10}{4,10}{5,-16}", "200", "3", "32.100", "100.1200", "210.5000", "")))
        FileScelti.Enqueue(NomeFile)
        f.SOKKIASET5XSDR20ToolStripMenuItem.PerformClick()
        ' Skip(2) leaves the first two lines out. Each 02TP record gives a row 1 (point, third
        ' number, code). Each 09F1 or 09F2 record gives a row 2 with the three numbers in reverse
        ' order and the height of the latest 03NM record: 1.800 for station 100, 2.000 for station
        ' 200. The 09MC record yields no row, and an empty code gives "||".
        Assert.Equal({"1|100|1.550|STAZ A|", "2|1|45.1200|98.4560|12.345|1.800|SF|",
                      "1|200|1.600|STAZ B|", "2|3|210.5000|100.1200|32.100|2.000||", ""}, Righe().Skip(2).ToArray())
    End Sub

    <Fact>
    Public Sub DaSpyPre_SoloLeRigheDelLibretto()
        ' Only lines starting "<LIBRETTO>," are kept, with that prefix removed; the "<TESTATA>"
        ' line is dropped.
        Dim NomeFile As String = Path.Combine(Cartella, "storico.DAT")
        File.WriteAllText(NomeFile, "<TESTATA>,X" & vbCrLf & "<LIBRETTO>,0|101210|1|" & vbCrLf & "<LIBRETTO>,1|100|1.55||" & vbCrLf)
        FileScelti.Enqueue(NomeFile)
        f.DaSpyPreIIIStoricoLibrettiToolStripMenuItem.PerformClick()
        Assert.Equal("0|101210|1|" & vbCrLf & "1|100|1.55||" & vbCrLf, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Sdr20_DialogoAnnullato_NonCambiaNulla()
        ' Nothing is queued in FileScelti, and the booklet must come through unchanged.
        f.SOKKIASET5XSDR20ToolStripMenuItem.PerformClick()
        Assert.Equal(Libretto, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub EditCodici_TabellaFornitaNelleRisorse()
        f.EditCodiciDescrizioniToolStripMenuItem.PerformClick()
        Dim Tabella As String = Path.Combine(Cartella, "risorse", "CodiciDescrizioni.txt")
        ' Empty here: the table shipped beside CynoDor.exe is not beside the test host.
        Assert.True(File.Exists(Tabella))
        ' The log holds paths with forward slashes, so the expected path's backslashes are turned
        ' to match; its last entry must end with the table's path.
        Assert.EndsWith("|" & Tabella.Replace("\", "/"), Attendi("ospiti.log").Trim())
    End Sub

    <Fact>
    Public Sub Converti_CodiciDelleOsservazioni()
        ' The table is replaced before the click. "re" in the booklet still becomes RECINZIONE, so
        ' the match ignores case. Row 1's "STAZ A" is in the table yet stays, so only the code
        ' field of rows 2 is converted.
        File.WriteAllText(Path.Combine(Cartella, "risorse", "CodiciDescrizioni.txt"), "SF|SPIGOLO FABBRICATO" & vbCrLf & "RE|RECINZIONE" & vbCrLf & "STAZ A|NO" & vbCrLf)
        f.ConvertiCodiciInDescrizioniToolStripMenuItem.PerformClick()
        Assert.Equal({"1|100|1.55|STAZ A|", "2|PF01|45.1200|98.4560|12.345|1.80|SPIGOLO FABBRICATO|",
                      "2|PF02/0220|145.1200|99.4560|22.345|1.80|RECINZIONE|"}, Righe().Skip(3).Take(3).ToArray())
    End Sub

    <Fact>
    Public Sub RiordinaLibretto_PerSezioniEInForm4()
        ' Expected order: rows 0 and 9, then rows 1, 2, 2 and 7, then row 8 (Attesa(2)) moved to
        ' the end, followed by the trailing "".
        f.ToolStripButton5.PerformClick()
        Dim Attesa = Split(Libretto, vbCrLf)
        Assert.Equal({Attesa(0), Attesa(1), Attesa(3), Attesa(4), Attesa(5), Attesa(6), Attesa(2), ""}, Righe())
        ' Form4 gets rows 1 and 2 in ListBox1 and row 7 in ListBox7; ListBoxRel stays empty for
        ' this booklet.
        Assert.Equal({Attesa(3), Attesa(4), Attesa(5)}, Quattro.ListBox1.Items.Cast(Of String).ToArray())
        Assert.Equal({Attesa(6)}, Quattro.ListBox7.Items.Cast(Of String).ToArray())
        Assert.Equal(0, Quattro.ListBoxRel.Items.Count)
        ' The default instance outlives the test, so it is closed here to keep Form4 from showing
        ' up in later tests.
        Quattro.Close()
    End Sub

    <Fact>
    Public Sub NessunLibretto_NonCambiaNulla()
        f.TextBox1.Text = ""
        f.ToolStripButton5.PerformClick()
        f.AggiornaFormatoDataToolStripMenuItem.PerformClick()
        ' On an empty booklet, each of the two commands raises one message and changes nothing,
        ' and Form4 is never shown.
        Assert.Equal(2, Messaggi.Count)
        Assert.Equal("", f.TextBox1.Text)
        Assert.False(Quattro.Visible)
    End Sub

    <Fact>
    Public Sub AggiornaFormatoData_OttoCifre()
        f.AggiornaFormatoDataToolStripMenuItem.PerformClick()
        ' Row 0's "101210" is read as day 10, month 12, year 10 and becomes "10122010"; 10 is not
        ' above this year's two digits, so the century is 20.
        Assert.Equal("0|10122010|1|D040|0220|1|ROSSI MARIO|GEOMETRA|PADOVA|", Righe()(0))
        ' The century: 20 up to this year's two digits, else 19.
        f.TextBox1.Text = "0|31/12/99|1|"
        f.AggiornaFormatoDataToolStripMenuItem.PerformClick()
        ' The slashes go, and 99 is above this year's two digits, so the year becomes 1999.
        Assert.Equal("0|31121999|1|", f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub AggiornaFormatoData_DataErrata_NonCambiaNulla()
        f.TextBox1.Text = "0|1012|1|"
        f.AggiornaFormatoDataToolStripMenuItem.PerformClick()
        Assert.Equal("0|1012|1|", f.TextBox1.Text)
        ' A four-digit date is refused with one message naming the date, and the text stays as it
        ' was.
        Assert.Equal("Data errata! 1012", Messaggi.Single())
    End Sub

    <Fact>
    Public Sub CopiaCensuario_RigheDiSettantaCaratteri()
        ' PadRight(69) plus a closing "|" makes each census row 70 characters; the booklet's other
        ' rows have other lengths and are not copied.
        Dim Censuario As String() = {"1|0220|125|SEMINATIVO|".PadRight(69) & "|", "1|0220|126|BOSCO|".PadRight(69) & "|"}
        ' The last of them has no line break after it.
        f.TextBox1.Text = Libretto & Censuario(0) & vbCrLf & Censuario(1)
        f.CopiaCensuarioPerFoglioElettronicoToolStripMenuItem.PerformClick()
        ' Pipes become tabs and every copied row ends with CRLF, the last included, although it
        ' had none in the text; the same text goes to the single message and to the clipboard.
        Dim Atteso As String = Replace(Censuario(0) & vbCrLf & Censuario(1) & vbCrLf, "|", vbTab)
        Assert.Equal({Atteso}, Messaggi)
        Assert.Equal(Atteso, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub CompletaNomePF_ConFoglioEComune()
        ' Only the names change: row 8's description "PF01 PALO" stays as it is.
        f.CompletaNomePFToolStripMenuItem.PerformClick()
        ' Names with no foglio get "/0220/D040" (foglio and comune from row 0); "PF02/0220" gets
        ' only "/D040". The names in row 7 are completed too, while station 100 and row 8's full
        ' name stay as they are.
        Assert.Equal({"8|PF01/0220/A001|100.00|200.00||PF01 PALO|", "1|100|1.55|STAZ A|", "2|PF01/0220/D040|45.1200|98.4560|12.345|1.80|SF|",
                      "2|PF02/0220/D040|145.1200|99.4560|22.345|1.80|re|", "7|PF01/0220/D040|PF02/0220/D040|"}, Righe().Skip(2).Take(5).ToArray())
    End Sub

    <Fact>
    Public Sub PFDaCodiceCatastaleACodiceFiscale_ComuneDellaRigaZero()
        f.PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem.PerformClick()
        ' In row 8's name, the last part "A001" is replaced by row 0's comune "D040".
        Assert.Equal("8|PF01/0220/D040|100.00|200.00||PF01 PALO|", Righe()(2))
        ' Every row from the fourth on must be exactly as in Libretto.
        Assert.Equal(Split(Libretto, vbCrLf).Skip(3), Righe().Skip(3))
    End Sub

    <Fact>
    Public Sub AltezzaCarattere()
        f.ToolStripMenuItem8.PerformClick()
        Assert.Equal(8.0F, f.TextBox1.Font.Size)
        f.ToolStripMenuItem3.PerformClick()
        Assert.Equal(14.0F, f.TextBox1.Font.Size)
    End Sub

    <Fact>
    Public Sub AggiungimiAlDesk_LanciatoreSulDesktop()
        Dim Desk As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim Lanciatore As String = Path.Combine(Desk, "CynoDor.desktop")
        ' Recorded before the click, so the Finally block removes the desktop folder only if the
        ' test made it.
        Dim C_eraDesk As Boolean = Directory.Exists(Desk)
        Try
            f.AggiungimiAlDeskToolStripMenuItem.PerformClick()
            Dim Testo As String = File.ReadAllText(Lanciatore)
            Assert.StartsWith("[Desktop Entry]" & vbLf, Testo)
            Assert.Contains(vbLf & "Exec=env MONO_IOMAP=all ", Testo)
            ' The launcher must run the test host's executable path, in quotes, through mono.
            Assert.Contains(" mono """ & Application.ExecutablePath & """" & vbLf, Testo)
            Assert.Equal("Fatto!", Messaggi.Single())
        Finally
            File.Delete(Lanciatore)
            If Not C_eraDesk AndAlso Directory.Exists(Desk) Then Directory.Delete(Desk)
        End Try
    End Sub

End Class
