Imports System.IO
Imports Xunit

''' <summary>
''' The dialogs that the main window opens, each from its entry on a booklet of two stations and
''' a dozen observations, and the rules of LibrettoPunti that they rest on.
''' </summary>
Public Class DialoghiTests
    Implements IDisposable

    ''' <summary>
    ''' Row 0 of the booklet; "10122010|1|" and "ROSSI MARIO" occur nowhere else in Libretto, so the
    ''' tests' Replace calls change row 0 alone.
    ''' </summary>
    Private Const Zero As String = "0|10122010|1|D040|0220|1|ROSSI MARIO|GEOMETRA|PADOVA|"
    ''' <summary>
    ''' Row 9; by the edit test, emptying Form6's grid row 14 clears its last field, STAZIONE
    ''' TOTALE.
    ''' </summary>
    Private Const Nove As String = "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|"
    Private Const PF01 As String = "8|PF01/0220/D040|5034567.120|1723456.780||PF01 SPIGOLO FABBRICATO|"
    ''' <summary>
    ''' Two stations, 100 and 200, each a row 1 followed by six row 2 observations, twelve in all;
    ''' 103 is observed from both, PF01 from 100, PF02 from 200, and the closing row 7 names 101,
    ''' 102 and 103.
    ''' </summary>
    Private Shared ReadOnly Misure As String = String.Join(vbCrLf, {
        "1|100|1.500|Stazione A|",
        "2|200|0.0000|100.0000|80.000|1.600|Stazione B|",
        "2|PF01/0220/D040|50.0000|100.0000|100.000|1.300||",
        "2|103|120.5000|99.5000|35.210|1.500||",
        "2|101|210.2500|101.2000|42.800|1.500||",
        "2|102|305.7500|100.4000|28.330|1.500||",
        "2|104|380.0000|98.9000|15.000|1.500||",
        "1|200|1.450|Stazione B|",
        "2|100|200.0000|100.0000|80.000|1.500|Stazione A|",
        "2|PF02/0220/D040|75.3000|100.1000|120.500|1.500||",
        "2|201|150.0000|99.8000|22.400|1.500||",
        "2|103|10.1200|100.3000|60.100|1.500||",
        "2|203|330.0500|100.2000|18.700|1.500||",
        "2|202|260.4400|100.0000|31.900|1.500||",
        "7|101|102|103|"}) & vbCrLf
    ' The booklet as the main window shows it (its tagged row taken out).
    Private Shared ReadOnly Libretto As String = Zero & vbCrLf & Nove & vbCrLf & Misure & PF01 & vbCrLf

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a clean folder, empty
    ''' queues and the same globals.
    ''' </summary>
    Public Sub New()
        Prepara()
    End Sub

    ''' <summary>
    ''' Called by xUnit after each test; forgetting Form1 and Form10 makes the next Principale build
    ''' new windows on the new booklet.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Chiudi()
    End Sub

    ''' <summary>
    ''' The tagged &lt;EMP&gt; row is written but not shown, so the window's text is expected to
    ''' equal Libretto; that row also sets LibrettoSplit.EstrattoNome to H007.EMP.
    ''' </summary>
    Private Shared Function Apri() As Form1
        Return Principale(Libretto & "6|<EMP>H007.EMP|" & vbCrLf)
    End Function

    <Fact>
    Public Sub AvvioConLibrettoVuoto_ApreEditRigaZeroNove()
        Dim f As Form1 = Nothing
        ' An empty booklet: the start shows a message, answered by Ambiente's timer, then opens
        ' Form6. By the expected texts, grid rows 0 to 7 hold fields 1 to 8 of row 0 and rows 8 to
        ' 14 hold fields 1 to 7 of row 9, so row 5 is the name.
        ConDialogo(Of Form6)(Sub() f = Principale(""), Sub(d)
                                                          d.DataGridView1.Rows(5).Cells(2).Value = "BIANCHI LUCA"
                                                          d.ToolStripButton1.PerformClick()
                                                      End Sub)
        ' The new booklet holds rows 0 and 9 alone.
        Assert.Equal(Zero.Replace("ROSSI MARIO", "BIANCHI LUCA") & vbCrLf & Nove & vbCrLf, f.TextBox1.Text)
        Assert.StartsWith("Libretto Vuoto !", Messaggi.Single())
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub EditRigaZeroNove_RiportaLeRigheInTesta()
        ' Row 9 after the others: the start asks for it and Form6 puts it back at the head. The
        ' tagged rows, kept aside while the booklet is shown, stay through each edit.
        Dim Etichette As String = "6|<EMP>H007.EMP|" & vbCrLf & "6|<TIT>ROSSI MARIO|" & vbCrLf
        Dim f As Form1 = Nothing
        ' Row 9 comes after the measures, followed by rows 6 tagged <EMP> and <TIT>; after Form6's
        ' OK the text equals Libretto, with row 9 back after row 0, and only the title goes to
        ' ListBox2.
        ConDialogo(Of Form6)(Sub() f = Principale(Zero & vbCrLf & Misure & PF01 & vbCrLf & Nove & vbCrLf & Etichette), Sub(d) d.ToolStripButton1.PerformClick())
        Assert.Equal(Libretto, f.TextBox1.Text)
        Assert.StartsWith("Il Libretto non contiene la riga 9", Messaggi.Single())
        Assert.Equal({"ROSSI MARIO"}, f.ListBox2.Items.Cast(Of String))

        ' Form6 again, from ToolStripButton13; grid row 1 is field 2 of row 0, the protocol. OK
        ' refuses the empty field with a message and keeps the dialog open, so ToolStripButton2
        ' closes it with nothing changed.
        ConDialogo(Of Form6)(AddressOf f.ToolStripButton13.PerformClick, Sub(d)
                                                                              d.DataGridView1.Rows(1).Cells(2).Value = ""
                                                                              d.ToolStripButton1.PerformClick()
                                                                              d.ToolStripButton2.PerformClick()
                                                                          End Sub)
        Assert.Equal("Campo vuoto nella riga 0: Protocollo", Messaggi.Last())
        Assert.Equal(Libretto, f.TextBox1.Text)
        Assert.Equal({"ROSSI MARIO"}, f.ListBox2.Items.Cast(Of String))

        Logato = 1
        ConDialogo(Of Form6)(AddressOf f.ToolStripButton13.PerformClick, Sub(d)
                                                                              ' A protocol of 1234 and an empty grid row 14, the
                                                                              ' last field of row 9, are both accepted by OK.
                                                                              d.DataGridView1.Rows(1).Cells(2).Value = "1234"
                                                                              d.DataGridView1.Rows(14).Cells(2).Value = ""
                                                                              d.ToolStripButton1.PerformClick()
                                                                          End Sub)
        Assert.Equal(Libretto.Replace("10122010|1|", "10122010|1234|").Replace("|STAZIONE TOTALE|", "||"), f.TextBox1.Text)
        Assert.Equal({"ROSSI MARIO"}, f.ListBox2.Items.Cast(Of String))
        Assert.Equal("H007.EMP", LibrettoSplit.EstrattoNome)
        ' Closing the main window writes provviso.TXT with the tagged rows put back: the <EMP> row
        ' somewhere in it and the <TIT> row last.
        f.Close()
        Dim Scritto As String = File.ReadAllText(Path.Combine(Cartella, "provviso.TXT"))
        Assert.Contains("6|<EMP>H007.EMP|" & vbCrLf, Scritto)
        Assert.EndsWith("6|<TIT>ROSSI MARIO|" & vbCrLf, Scritto)
    End Sub

    <Fact>
    Public Sub RiordinaRinumeraPunti_OgniRigaEOrdineDelleStazioni()
        Dim f As Form1 = Apri()
        ConDialogo(Of Form5)(AddressOf f.ToolStripButton12.PerformClick, Sub(d)
                                                                              ' Row 1 is given 201, a name the booklet already
                                                                              ' holds; OK refuses it with a message and
                                                                              ' ToolStripButton2 closes the dialog unchanged.
                                                                              d.DataGridView1.Rows(1).Cells(1).Value = "201"
                                                                              d.ToolStripButton1.PerformClick()
                                                                              d.ToolStripButton2.PerformClick()
                                                                          End Sub)
        Assert.Equal("Il nome 201 è già usato nel Libretto!", Messaggi.Single())
        Assert.Equal(Libretto, f.TextBox1.Text)

        ' Numbered from 1 in booklet order; the PF keep their names and follow the numbers.
        ConDialogo(Of Form5)(AddressOf f.ToolStripButton12.PerformClick, Sub(d)
                                                                              ' Numbers follow the first appearance of each name
                                                                              ' as an observed point, PF skipped: 200 becomes 1,
                                                                              ' 103 2, 101 3, 102 4, 104 5, station 100 only 6
                                                                              ' (first seen from 200), then 201 7, 203 8 and 202
                                                                              ' 9.
                                                                              d.ToolStripButton3.PerformClick()
                                                                              d.ToolStripButton1.PerformClick()
                                                                          End Sub)
        ' The stations keep their order, and within each one the rows are sorted by the new number
        ' with the PF row last: under 200, 103 (now 2) comes before 100 (now 6).
        Assert.Equal(Zero & vbCrLf & Nove & vbCrLf & String.Join(vbCrLf, {
            "1|6|1.500|Stazione A|",
            "2|1|0.0000|100.0000|80.000|1.600|Stazione B|",
            "2|2|120.5000|99.5000|35.210|1.500||",
            "2|3|210.2500|101.2000|42.800|1.500||",
            "2|4|305.7500|100.4000|28.330|1.500||",
            "2|5|380.0000|98.9000|15.000|1.500||",
            "2|PF01/0220/D040|50.0000|100.0000|100.000|1.300||",
            "1|1|1.450|Stazione B|",
            "2|2|10.1200|100.3000|60.100|1.500||",
            "2|6|200.0000|100.0000|80.000|1.500|Stazione A|",
            "2|7|150.0000|99.8000|22.400|1.500||",
            "2|8|330.0500|100.2000|18.700|1.500||",
            "2|9|260.4400|100.0000|31.900|1.500||",
            "2|PF02/0220/D040|75.3000|100.1000|120.500|1.500||",
            "7|3|4|2|", PF01}) & vbCrLf, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub RinumeraStazionePunti_LaStazioneEIPuntiBattutiDaLei()
        Dim f As Form1 = Apri()
        ConDialogo(Of RinumeraStazione)(AddressOf f.ToolStripButton11.PerformClick, Sub(d)
                                                                                         ' Station 999 is not in the booklet: a message, then
                                                                                         ' ToolStripButton2 closes the dialog unchanged.
                                                                                         d.ComboBox1.Text = "999" : d.TextBox1.Text = "300" : d.TextBox2.Text = "301"
                                                                                         d.ToolStripButton1.PerformClick()
                                                                                         d.ToolStripButton2.PerformClick()
                                                                                     End Sub)
        Assert.Equal("La stazione 999 non è nel Libretto!", Messaggi.Single())
        Assert.Equal(Libretto, f.TextBox1.Text)

        ConDialogo(Of RinumeraStazione)(AddressOf f.ToolStripButton11.PerformClick, Sub(d)
                                                                                         ' Station 200 becomes 300, and the points it
                                                                                         ' observes are numbered from 301 in their order,
                                                                                         ' stations and PF skipped: 201 becomes 301, 103 302,
                                                                                         ' 203 303 and 202 304.
                                                                                         d.ComboBox1.SelectedItem = "200" : d.TextBox1.Text = "300" : d.TextBox2.Text = "301"
                                                                                         d.ToolStripButton1.PerformClick()
                                                                                     End Sub)
        ' Station 100 and PF02, observed from 200, keep their names; 103 changes everywhere.
        Assert.Equal(Libretto.Replace("2|200|", "2|300|").Replace("1|200|", "1|300|").Replace("|103|", "|302|").Replace("2|201|", "2|301|") _
                     .Replace("2|203|", "2|303|").Replace("2|202|", "2|304|"), f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ImportaRighe8DaTAF_SoloIPuntiScelti()
        Dim f As Form1 = Apri()
        Dim Taf As String = Path.Combine(Cartella, "PF.TAF")
        ' A heading line and three points; by the result below, the dialog's items 0 and 1 are
        ' PF01 and PF02, so the heading gives no item.
        File.WriteAllText(Taf, "TAF D040 0220" & vbCrLf & "PF01/0220/D040|5034567.120|1723456.780|PF01 SPIGOLO FABBRICATO" & vbCrLf &
                          "PF02/0220/D040|5034490.250|1723530.100|PF02 PALO LUCE" & vbCrLf & "PF03/0220/D040|5034610.000|1723400.500|PF03 CIPPO" & vbCrLf)
        ' Given to the open dialog that Form2's ToolStripButton3 shows.
        FileScelti.Enqueue(Taf)
        ConDialogo(Of Form2)(AddressOf f.ToolStripButton14.PerformClick, Sub(d)
                                                                              d.ToolStripButton3.PerformClick()
                                                                              ' Pressed with nothing checked: the message below
                                                                              ' appears and the dialog stays open for the second
                                                                              ' try.
                                                                              d.ToolStripButton1.PerformClick()
                                                                              d.CheckedListBox1.SetItemChecked(0, True)
                                                                              d.CheckedListBox1.SetItemChecked(1, True)
                                                                              ' The new row 8 gets an empty fourth field between
                                                                              ' the coordinates and the description, and goes
                                                                              ' after PF01's row 8 at the end.
                                                                              d.ToolStripButton1.PerformClick()
                                                                          End Sub)
        Assert.Equal("Nessun punto selezionato!", Messaggi.Single())
        ' PF01 has its row 8 already; PF03 was not chosen.
        Assert.Equal(Libretto & "8|PF02/0220/D040|5034490.250|1723530.100||PF02 PALO LUCE|" & vbCrLf, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub RinumeraPuntoInRiga8_SoloRighe7E8()
        Dim f As Form1 = Apri()
        ConDialogo(Of RinumeraRiga8)(AddressOf f.RinumeraPuntiInRighe78ToolStripMenuItem.PerformClick, Sub(d)
                                                                                                            ' 200 is a station, found only in rows 1 and 2, so
                                                                                                            ' the dialog refuses it.
                                                                                                            d.ComboBox1.Text = "200" : d.TextBox1.Text = "210"
                                                                                                            d.ToolStripButton1.PerformClick()
                                                                                                            d.ToolStripButton2.PerformClick()
                                                                                                        End Sub)
        Assert.Equal("Il punto 200 non è nelle righe 7 e 8 del Libretto!", Messaggi.Single())
        Assert.Equal(Libretto, f.TextBox1.Text)

        ConDialogo(Of RinumeraRiga8)(AddressOf f.RinumeraPuntiInRighe78ToolStripMenuItem.PerformClick, Sub(d)
                                                                                                            ' 103 stands in row 7 and among both stations'
                                                                                                            ' observations; only row 7 changes, while the rows 2
                                                                                                            ' keep 103.
                                                                                                            d.ComboBox1.Text = "103" : d.TextBox1.Text = "105"
                                                                                                            d.ToolStripButton1.PerformClick()
                                                                                                        End Sub)
        Assert.Equal(Libretto.Replace("7|101|102|103|", "7|101|102|105|"), f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ImportaPuntiDaEstratto_DallaCartellaEstrattiDiPregeo()
        Dim f As Form1 = Apri()
        ' The extract is looked for under DrivePregeoProg\pregeo\estratti, by the name in
        ' LibrettoSplit.EstrattoNome.
        DrivePregeoProg = Path.Combine(Cartella, "Drive")
        Directory.CreateDirectory(Path.Combine(DrivePregeoProg, "pregeo", "estratti"))
        File.WriteAllText(Path.Combine(DrivePregeoProg, "pregeo", "estratti", "H007.EMP"), "EMP|1|ESTRATTO|D040|0220|" & vbCrLf &
            "6|DITTA|ROSSI MARIO|" & vbCrLf & PF01 & vbCrLf & "8|PF04/0220/D040|5034700.000|1723300.000||PF04 SPIGOLO|" & vbCrLf)
        ' Set after Apri, over the H007.EMP that the <EMP> row gave, so the first search fails.
        LibrettoSplit.EstrattoNome = "ALTRO.EMP"
        ConDialogo(Of ImportaPuntiEstratto)(AddressOf f.ImportaPuntiDaEstrattoToolStripMenuItem.PerformClick, Sub(d)
                                                                                                                   ' Messaggi(0) appears before the dialog is ready,
                                                                                                                   ' and Messaggi(1) comes from OK with nothing
                                                                                                                   ' checked; ToolStripButton2 then closes the dialog.
                                                                                                                   d.ToolStripButton1.PerformClick()
                                                                                                                   d.ToolStripButton2.PerformClick()
                                                                                                               End Sub)
        Assert.StartsWith("Estratto non trovato!", Messaggi(0))
        Assert.Equal("Nessun punto selezionato!", Messaggi(1))
        Assert.Equal(Libretto, f.TextBox1.Text)

        LibrettoSplit.EstrattoNome = "H007.EMP"
        Dim Punti As Integer
        ConDialogo(Of ImportaPuntiEstratto)(AddressOf f.ImportaPuntiDaEstrattoToolStripMenuItem.PerformClick, Sub(d)
                                                                                                                   ' The extract's two rows 8, PF01 and PF04, are the
                                                                                                                   ' items, and its row 6 gives none; item 1, PF04, is
                                                                                                                   ' the one checked.
                                                                                                                   Punti = d.CheckedListBox1.Items.Count
                                                                                                                   d.CheckedListBox1.SetItemChecked(1, True)
                                                                                                                   d.ToolStripButton1.PerformClick()
                                                                                                               End Sub)
        Assert.Equal(2, Punti)
        Assert.Equal(Libretto & "8|PF04/0220/D040|5034700.000|1723300.000||PF04 SPIGOLO|" & vbCrLf, f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub CalcolaLibrettoCelerimetrico_CoordinateLocaliPerStazione()
        Dim f As Form1 = Apri()
        Dim Risultato As String() = Nothing
        ConDialogo(Of CalcoloCelerimetrico)(AddressOf f.ToolStripMenuItem4.PerformClick, Sub(d)
                                                                                              ' Read before ToolStripButton1 closes the dialog.
                                                                                              Risultato = Split(d.TextBox1.Text, vbCrLf)
                                                                                              d.ToolStripButton1.PerformClick()
                                                                                          End Sub)
        ' Riga splits a point's line on its spaces. PF01: 100 x sin(50 gon) = 100 x cos(50 gon) =
        ' 70.711, height 100 x cos(100 gon) = 0 plus 1.500 - 1.300 = 0.200; 100 from 200: 80 x
        ' sin(200 gon) = 0, 80 x cos(200 gon) = -80, 1.450 - 1.500 = -0.050.
        Dim Riga = Function(Punto As String) Risultato.First(Function(r) r.StartsWith(Punto & " ")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' 100 m at zenith 100 gon and azimuth 50 gon; hs 1.500, hp 1.300.
        Assert.Equal({"PF01/0220/D040", "70.711", "70.711", "0.200"}, Riga("PF01/0220/D040"))
        ' Each station in its own frame: 100 seen from 200 at azimuth 200 gon.
        Assert.Equal({"100", "0.000", "-80.000", "-0.050"}, Riga("100"))
        ' Counts the lines ending in a digit: the twelve observations of Misure and, by the
        ' expected count, two more.
        Assert.Equal(12, Risultato.Count(Function(r) r.Length > 0 AndAlso Char.IsDigit(r.Last())) - 2)
        ' The calculation leaves the booklet as it was.
        Assert.Equal(Libretto, f.TextBox1.Text)

        ' Written straight into the box: rows 0 and 9 and no observation.
        f.TextBox1.Text = Zero & vbCrLf & Nove & vbCrLf
        ConDialogo(Of CalcoloCelerimetrico)(AddressOf f.ToolStripMenuItem4.PerformClick, Sub(d) d.ToolStripButton1.PerformClick())
        Assert.Equal("Nessuna osservazione celerimetrica (righe 1 e 2) nel Libretto!", Messaggi.Single())
    End Sub

    ''' <summary>
    ''' By the expected text, row 1 keeps 100, row 2 renames only its name field, and row 7 takes
    ''' the map in one pass, so 7|100|101| becomes 7|101|100| rather than repeating a name.
    ''' </summary>
    <Fact>
    Public Sub LibrettoPunti_RinominaSoloICampiNome_AggiungeLeRighe8AlloroPosto()
        ' Two points swap names; a measure equal to a name and a comment stay as they are.
        Assert.Equal("1|100|1.5||" & vbCrLf & "2|101|100|100|5|1.5||" & vbCrLf & "6|100|" & vbCrLf & "7|101|100|" & vbCrLf,
                     RinominaPunti("1|100|1.5||" & vbCrLf & "2|100|100|100|5|1.5||" & vbCrLf & "6|100|" & vbCrLf & "7|100|101|",
                                   New Dictionary(Of String, String) From {{"100", "101"}, {"101", "100"}}, "27"))
        ' A swap is no clash, since each name is freed by the other's renaming, so "" comes back;
        ' 101 into 102 alone clashes with the booklet's 102, and that name is returned.
        Assert.Equal("", NomeGiaPresente(Libretto, New Dictionary(Of String, String) From {{"101", "102"}, {"102", "101"}}))
        Assert.Equal("102", NomeGiaPresente(Libretto, New Dictionary(Of String, String) From {{"101", "102"}}))

        ' With no row 8 yet, the rows go before the proposal.
        Dim Testo As String = Zero & vbCrLf & "6|PARTICELLA|0220|123|" & vbCrLf
        ' PF01 given twice is added once and the count returned is 1; Testo is changed in place,
        ' with the row put after row 0 and before the row 6.
        Assert.Equal(1, AggiungiRighe8(Testo, {PF01, PF01}))
        Assert.Equal(Zero & vbCrLf & PF01 & vbCrLf & "6|PARTICELLA|0220|123|" & vbCrLf, Testo)
    End Sub
End Class
