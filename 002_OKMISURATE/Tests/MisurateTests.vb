Imports System.IO
Imports OK_MISURATE
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' OK_Misurate's own windows at work: Form1 reads the file, Form2's buttons work on
''' Form1.Lista1 as the program joins them.
''' </summary>
Public Class MisurateTests

    Private Shared ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "OKMISURATE.Tests")

    Shared Sub New()
        RoutineComuni.CartellaOK_Geo = Cartella
        Environment.SetEnvironmentVariable("OK_GEO_CARTELLA", Cartella)
        Environment.SetEnvironmentVariable("OK_GEO_OSPITE_CHIUDI", "1")
        CreaCartellaOK_Geo()
    End Sub

    ''' <summary>
    ''' A record in the file's fixed columns: point names at 3 and 20, the distance in 33-46.
    ''' </summary>
    Private Shared Function Record(pf1 As String, pf2 As String, distanza As String) As String
        Return "  " & pf1.PadRight(15) & "  " & pf2.PadRight(11) & "  " & distanza.PadLeft(14)
    End Function

    Private Shared ReadOnly Dodici As String() = {
        Record("01", "02", "25.300"), Record("01", "03", "-9999.000"), Record("02", "04", "150.250"),
        Record("03", "05", "42.100"), Record("04", "06", "8.400"), Record("05", "07", "99.990"),
        Record("06", "31", "12.700"), Record("07", "08", "-9999.000"), Record("08", "09", "310.000"),
        Record("09", "10", "3.250"), Record("10", "11", "64.000"), Record("11", "12", "10.000")}

    Private Shared Function Statistiche(righe As String()) As Form2
        Dim NomeFile As String = Path.Combine(Cartella, "misurate.txt")
        File.WriteAllLines(NomeFile, righe.Concat({""}).ToArray())
        Global.OK_MISURATE.My.MyProject.Forms.Form1.LeggiMisurate(NomeFile)
        ' Shown, as the program shows it: a button of a hidden window takes no click.
        Global.OK_MISURATE.My.MyProject.Forms.Form2.Show()
        Return Global.OK_MISURATE.My.MyProject.Forms.Form2
    End Function

    Private Shared Function Elenco(f As Form2) As String()
        Return f.ListBox1.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray()
    End Function

    <Fact>
    Public Sub LeggeOgniRecordNonVuoto()
        Statistiche(Dodici)
        Assert.Equal(Dodici, Global.OK_MISURATE.My.MyProject.Forms.Form1.Lista1.ToArray())
    End Sub

    <Fact>
    Public Sub SqmAssente_ElencaSoloIRecordConMenoNovemila()
        Dim f = Statistiche(Dodici)
        f.ToolStripButton2.PerformClick()
        Assert.Equal({"SQM Assente -9999.000" & vbCrLf, "----", Dodici(1), Dodici(7)}, Elenco(f))
    End Sub

    <Fact>
    Public Sub DistanzaMinMax_PartendoDalRecordTre()
        Dim f = Statistiche(Dodici)
        f.ToolStripButton1.PerformClick()
        ' Each heading and its record are two items: a ListBox draws only an item's first line.
        Assert.Equal({"Distanza Massima     ", Dodici(8),
                      "Distanza Minima > 10 ", Dodici(6),
                      "Distanza Minima > 0  ", Dodici(9)}, Elenco(f))
    End Sub

    <Fact>
    Public Sub RecordTreSeminaMassimoEMinimi_ColSuoRecord()
        ' Record 3 seeds the maximum and both minima together with its record, so it wins each
        ' of them when no other record has a distance above 0.
        Dim righe = Dodici.Select(Function(r, i) If(i = 3, r, Record("01", "02", "-9999.000"))).ToArray()
        Dim f = Statistiche(righe)
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"Distanza Massima     ", righe(3),
                      "Distanza Minima > 10 ", righe(3),
                      "Distanza Minima > 0  ", righe(3)}, Elenco(f))

        ' A record 3 without a distance above 0 gives way to the records that have one.
        righe = Dodici.Select(Function(r, i) If(i = 3, Dodici(1), If(i = 1, Dodici(3), r))).ToArray()
        f = Statistiche(righe)
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"Distanza Massima     ", Dodici(8),
                      "Distanza Minima > 10 ", Dodici(6),
                      "Distanza Minima > 0  ", Dodici(9)}, Elenco(f))
    End Sub

    <Fact>
    Public Sub MenoDiDieciRecord_NonCambiaLElenco()
        Dim f = Statistiche(Dodici.Take(9).ToArray())
        f.ListBox1.Items.Clear()
        f.ListBox1.Items.Add("prima")
        f.ToolStripButton1.PerformClick()
        Assert.Equal({"prima"}, Elenco(f))
    End Sub

    <Fact>
    Public Sub DistanzeSottoDieci_ComprendonoLeSqmAssenti()
        Dim f = Statistiche(Dodici)
        f.ToolStripButton4.PerformClick()
        Assert.Equal({"Distanza < 10", Dodici(1), Dodici(4), Dodici(7), Dodici(9)}, Elenco(f))
    End Sub

    <Fact>
    Public Sub DistanzeSottoCento()
        Dim f = Statistiche(Dodici)
        f.ToolStripButton5.PerformClick()
        Assert.Equal(11, f.ListBox1.Items.Count)
        Assert.DoesNotContain(Dodici(2), Elenco(f))
        Assert.DoesNotContain(Dodici(8), Elenco(f))
    End Sub

    <Fact>
    Public Sub MaxNumPF_LeggeLeDueColonne()
        ' The highest point number, 31, stands in the second column of record 6.
        Dim f = Statistiche(Dodici)
        f.ToolStripButton6.PerformClick()
        Assert.Equal({"Max num PF ", Dodici(6)}, Elenco(f))
    End Sub

    <Fact>
    Public Sub ScriveOkInfoELoPassaANotepad()
        Dim f = Statistiche(Dodici)
        For Each Log As String In Directory.GetFiles(Cartella, "ospiti.log", SearchOption.AllDirectories)
            File.Delete(Log)
        Next
        f.ToolStripButton2.PerformClick()
        f.Button1.PerformClick()
        ' The stand-in notes the file it was handed, which it opens.
        Dim Consegnato As String() = Attendi("ospiti.log").Trim().Split("|"c)
        Assert.Equal("/NOTEPAD.EXE", Consegnato(0))
        Assert.Equal("SQM Assente -9999.000" & vbCrLf & vbCrLf & "----" & vbCrLf & Dodici(1) & vbCrLf & Dodici(7) & vbCrLf, File.ReadAllText(Consegnato(1)))
    End Sub

    <Fact>
    Public Sub Chiudi_EliminaLaFinestra()
        Dim f = Statistiche(Dodici)
        f.ToolStripButton3.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub Foto_ConservaLImmagineESullaClipboard()
        Dim Archivio As String = Path.Combine(Cartella, "archivi", "salvaistantanea")
        Dim Prima As Integer = Directory.GetFiles(Archivio).Length
        Clipboard.Clear()
        Statistiche(Dodici).ToolStripButton7.PerformClick()
        Assert.Equal(Prima + 1, Directory.GetFiles(Archivio).Length)
        Assert.True(Clipboard.ContainsImage())
    End Sub
    ''' <summary>
    ''' Waits up to ten seconds for a file that a stand-in writes into temp (which Mono, with
    ''' MONO_IOMAP, may place in TEMP) and gives its text.
    ''' </summary>
    Private Shared Function Attendi(NomeFile As String) As String
        For i As Integer = 1 To 100
            For Each Trovato As String In Directory.GetFiles(Cartella, NomeFile, SearchOption.AllDirectories)
                ' The stand-in makes the file before it writes into it.
                If File.ReadAllText(Trovato) <> "" Then Return File.ReadAllText(Trovato)
            Next
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function
End Class
