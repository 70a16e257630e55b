Imports System.IO
Imports Xunit

''' <summary>Libretto da Disegno (DXF2DAT): Form10 through its own commands, its DXF reader and geometry.</summary>
Public Class Form10Tests

    ''' <summary>The booklet open in Form1, which Importa Libretto di Riferimento takes.</summary>
    Private Const Riferimento As String = "0|10122010|1|D040|0220|1|COGNOME NOME|GEOMETRA|PADOVA|" & vbCrLf &
        "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|" & vbCrLf &
        "1|100|1.55|VECCHIA|" & vbCrLf & "2|1|50.0000|100.0000|50.000|1.80|MURO|" & vbCrLf &
        "7|1|2|" & vbCrLf & "8|PF01/0220/D040|1000.00|2000.00||" & vbCrLf

    ''' <summary>What Apri Disegno gives for Disegno(), checked by hand (north, default heights 1.50 and 2.00).</summary>
    Private Shared ReadOnly Atteso() As String = {
        "1|100|1.60|CHIODO|",
        "2|1|0.0000|100.0000|50.000|2.00||",
        "2|2|50.0000|100.0000|70.711|2.00||",
        "2|3|150.0000|99.0997|70.718|1.30||",
        "2|4|240.9666|100.0000|50.000|2.00|SPIGOLO|",
        "2|200|100.0000|98.4724|100.029|2.00||",
        "1|200|1.50||",
        "2|5|0.0000|100.0000|30.000|2.00||",
        "2|6|100.0000|100.0000|30.000|2.00||",
        "2|7|240.9666|100.0000|50.000|2.00||",
        "2|8|59.0334|100.0000|50.000|2.00||",
        "2|100|300.0000|100.9549|100.011|2.00|CHIODO|"}

    ''' <summary>
    ''' Stations 100 (height 10.00 as a text, HS 1.60) and 200 (Z 12), points 1-8 with their names,
    ''' heights, a prism height and descriptions as texts beside them, lines from the stations.
    ''' </summary>
    Private Shared Function Disegno(Optional SenzaLinea As String = "") As String
        ' The drawing is built with | in place of each line break and turned into DXF's one code,
        ' one value lines at the end. The HEADER's $INSBASE also carries codes 10 and 20, and
        ' EntitaDXF_CoppieCodiceValoreDellaSezioneEntities checks that these are not read as a
        ' point.
        Dim Testo As String = "0|SECTION|2|HEADER|9|$INSBASE|10|5|20|5|0|ENDSEC|0|SECTION|2|ENTITIES|"
        ' Each entry is name, X, Y: 100 and 200 are the stations, 1 to 8 the surveyed points.
        For Each Punto As String In {"100 0 0", "200 100 0", "1 0 50", "2 50 50", "3 50 -50", "4 -30 -40", "5 100 30", "6 130 0", "7 70 -40", "8 140 30"}
            Dim F() As String = Split(Punto, " ")
            ' Only 200 gets a Z (12), and each point also gets its name as a NOMI text. Station
            ' 100 observing 200 uses that Z: with height 10.00, HS 1.60 and prism 2.00, the rise
            ' is 12 + 2.00 - 11.60 = 2.40 over 100, so the zenith is 100 - atan(0.024) in gon =
            ' 98.4724 and the slope distance is 100.029.
            Testo &= "0|POINT|8|PUNTI|10|" & F(1) & "|20|" & F(2) & "|30|" & If(F(0) = "200", "12", "0") & "|" & Scritta("NOMI", F(1), F(2), F(0))
        Next
        ' Scritta puts each text one unit off its point. Point 3's HPRISMA is written with a
        ' decimal comma and still yields 1.30, and its zenith 99.0997 comes from a rise of 11.30 +
        ' 1.30 - 11.60 = 1.00 over 70.711. Points with neither a QUOTE text nor a Z (2 and 5 to 8)
        ' read 100.0000, and the ALTRO text appears in no row.
        Testo &= Scritta("QUOTE", 0, 0, "10.00") & Scritta("HSTAZIONE", 0, 0, "1.60") & Scritta("DESCRIZIONI", 0, 0, "CHIODO") &
            Scritta("QUOTE", 0, 50, "9.60") & Scritta("QUOTE", 50, -50, "11.30") & Scritta("HPRISMA", 50, -50, "1,30") &
            Scritta("DESCRIZIONI", -30, -40, "SPIGOLO") & Scritta("ALTRO", 50, 50, "NOTA")
        ' Each line is x1 y1 x2 y2, from a station to a point; the last one, from 200 back to 100,
        ' gives the 2|100 row with azimuth 300.
        For Each Linea As String In {"0 0 0 50", "0 0 50 50", "0 0 50 -50", "0 0 -30 -40", "0 0 100 0", "100 0 100 30", "100 0 130 0", "100 0 70 -40", "100 0 140 30", "100 0 0 0"}
            ' SenzaLinea leaves one observation out, so a test can tell a reread drawing from the
            ' one opened first.
            If Linea = SenzaLinea Then Continue For
            Dim F() As String = Split(Linea, " ")
            Testo &= "0|LINE|8|MISURE|10|" & F(0) & "|20|" & F(1) & "|11|" & F(2) & "|21|" & F(3) & "|"
        Next
        Return Replace(Testo & "0|ENDSEC|0|EOF", "|", vbCrLf)
    End Function

    ''' <summary>
    ''' Builds a TEXT entity at (X+1, Y+1) with height 0.5 and its text under code 1; the offset
    ''' puts it beside its point rather than on it.
    ''' </summary>
    Private Shared Function Scritta(Strato As String, X As Integer, Y As Integer, Testo As String) As String
        Return "0|TEXT|8|" & Strato & "|10|" & (X + 1) & "|20|" & (Y + 1) & "|40|0.5|1|" & Testo & "|"
    End Function

    ''' <summary>Form1 on the reference booklet, and Form10 shown with the drawing opened from its menu.</summary>
    Private Shared Function Apri() As Form10
        Prepara()
        Principale(Riferimento)
        ' Clearing the My.Forms default instance makes the next access build a new Form10, so no
        ' state carries over from an earlier test.
        Global.CynoDor.My.MyProject.Forms.Form10 = Nothing
        Dim f As Form10 = Global.CynoDor.My.MyProject.Forms.Form10
        f.Show()
        Dim Nome As String = Path.Combine(Cartella, "rilievo.dxf")
        File.WriteAllText(Nome, Disegno())
        ' The queued path is the file the Apri Disegno command then opens.
        FileScelti.Enqueue(Nome)
        f.ToolStripMenuItem1.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' Cast(Of String) throws if the list holds anything that is not a String, so every row must be
    ''' added as text.
    ''' </summary>
    Private Shared Function Righe(Lista As ListBox) As String()
        Return Lista.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub ApriDisegno_RigheDelleStazioniEMessaggioSeNonEDisegno()
        Dim f As Form10 = Apri()
        Assert.Equal("Libretto da Disegno (DXF2DAT)", f.Text)
        Assert.Equal(Atteso, Righe(f.LIBRETTO))
        Assert.Equal({"100", "200"}, Righe(f.Stazioni))
        Assert.True(f.Button7.Visible And f.Button2.Visible And f.RiapriLibrettoDaDisegnoToolStripMenuItem.Available)

        Dim Vuoto As String = Path.Combine(Cartella, "vuoto.dxf")
        File.WriteAllText(Vuoto, "")
        FileScelti.Enqueue(Vuoto)
        ' An empty file is refused with a message, and the booklet shown before stays untouched.
        f.ToolStripMenuItem1.PerformClick()
        Assert.Contains("non è un disegno DXF", Messaggi.Last())
        Assert.Equal(Atteso, Righe(f.LIBRETTO))
        Chiudi()
    End Sub

    <Fact>
    Public Sub Orientamento_ComeDiconoIBottoni()
        Dim f As Form10 = Apri()
        f.RadioButton2.Checked = True
        ' Button1 re-reads the angles with RadioButton2's orientation. For 200, every azimuth
        ' loses 300, its azimuth towards 100, and the result wraps into 0 to 400. So point 8 goes
        ' from 59.0334 to -240.9666 + 400 = 159.0334.
        f.Button1.PerformClick()
        ' The first station stays on the north; 200 reads 0 towards 100, the station before.
        Assert.Equal(Atteso(1), f.LIBRETTO.Items(1))
        Assert.Equal({"2|5|100.0000|100.0000|30.000|2.00||", "2|8|159.0334|100.0000|50.000|2.00||", "2|100|0.0000|100.9549|100.011|2.00|CHIODO|"},
                     {f.LIBRETTO.Items(7), f.LIBRETTO.Items(10), f.LIBRETTO.Items(11)})

        ' As the reference reads point 1 from 100 (50 gon); 200, not in the reference, on the north.
        f.RadioButton3.Checked = True
        ' HS also comes from the reference. Point 3's rise becomes 11.30 + 1.30 - 11.55 = 1.05
        ' over 70.711, hence zenith 99.0547 instead of 99.0997, while its azimuth gains 50 like
        ' point 2's.
        f.Button4.PerformClick()
        Assert.Contains("2|2|100.0000|100.0000|70.711|2.00||", Righe(f.LIBRETTO))
        Assert.Contains("2|3|200.0000|99.0547|70.718|1.30||", Righe(f.LIBRETTO))
        Assert.Contains(Atteso(7), Righe(f.LIBRETTO))
        Chiudi()
    End Sub

    <Fact>
    Public Sub LibrettoDiRiferimento_ImportaEliminaCopiaESelezione()
        Dim f As Form10 = Apri()
        ' Button4 imports the booklet open in Form1 and lists its rows in ListBox1.
        f.Button4.PerformClick()
        Assert.Equal(Riferimento.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries), Righe(f.ListBox1))
        ' The reference's rows, with station 100 adding only its new points under the reference's HS.
        Dim L() As String = Righe(f.LIBRETTO)
        Assert.Equal({"0|", "9|", "1|100|1.55|VECCHIA|", "2|1|50.0000|100.0000|50.000|1.80|MURO|", "2|2|50.0000|100.0000|70.711|2.00||"},
                     {Left(L(0), 2), Left(L(1), 2), L(2), L(3), L(4)})
        Assert.Contains("2|3|150.0000|99.0547|70.718|1.30||", L)
        Assert.Equal({"7|1|2|", "8|PF01/0220/D040|1000.00|2000.00||"}, L.Skip(L.Length - 2))
        ' Station 200's last row comes just before the reference's 7 and 8 rows, which close the
        ' booklet.
        Assert.Equal(L.Length - 3, Array.IndexOf(L, Atteso(11)))

        ' Rows 0-9 and 8 left out; point 1 added again, with the reference's prism height and note.
        f.CheckBox1.Checked = False : f.CheckBox4.Checked = False : f.CheckBox13.Checked = False
        ' With these boxes off, point 1 is written twice: first the reference's row, then the
        ' drawing's row with the reference's 1.80 and MURO. The drawing's drop of 9.60 + 1.80 -
        ' 11.55 = -0.15 over 50 gives zenith 100.1910.
        f.Button1.PerformClick()
        L = Righe(f.LIBRETTO)
        Assert.Equal({"1|100|1.55|VECCHIA|", "2|1|50.0000|100.0000|50.000|1.80|MURO|", "2|1|0.0000|100.1910|50.000|1.80|MURO|"}, L.Take(3))
        Assert.Equal("7|1|2|", L.Last())

        ' Selecting a reference row selects the LIBRETTO row equal to it, here point 1's row at
        ' index 1.
        f.ListBox1.SelectedIndex = 3
        Assert.Equal(1, f.LIBRETTO.SelectedIndex)

        ' Button5 drops the reference, and the booklet returns to the drawing's rows alone;
        ' Button6 copies those rows into the reference list.
        f.Button5.PerformClick()
        Assert.Empty(f.ListBox1.Items)
        Assert.Equal(Atteso, Righe(f.LIBRETTO))
        f.Button6.PerformClick()
        Assert.Equal(Atteso, Righe(f.ListBox1))
        Chiudi()
    End Sub

    <Fact>
    Public Sub ZIP_SalvaConNomeSalvaERiapre()
        Dim f As Form10 = Apri()
        f.Button4.PerformClick()
        Dim Zip As String = Path.Combine(Cartella, "lavoro.zip")
        FileScelti.Enqueue(Zip)
        ' Riapri, given a path, writes the work to that ZIP and makes Salva available.
        f.RiapriLibrettoDaDisegnoToolStripMenuItem.PerformClick()
        Assert.True(File.Exists(Zip) And f.SalvaLibrettoDaDisegnoZIPToolStripMenuItem.Available)
        ' Salva writes the work as it is now into the same ZIP.
        f.Button5.PerformClick()
        ' What is saved is the state after Button5, with no reference rows, as the reopening
        ' checks.
        f.SalvaLibrettoDaDisegnoZIPToolStripMenuItem.PerformClick()

        Dim Altro As String = Path.Combine(Cartella, "altro.dxf")
        File.WriteAllText(Altro, Disegno("0 0 0 50"))
        FileScelti.Enqueue(Altro)
        f.ToolStripMenuItem1.PerformClick()
        ' Another drawing and an import replace the work, and Label9 no longer names a ZIP.
        f.Button4.PerformClick()
        Assert.EndsWith("Senza Nome", f.Label9.Text)

        FileScelti.Enqueue(Zip)
        ' Opening the ZIP restores the saved booklet, the empty reference list, and the first
        ' drawing's DXF text in ListBox2.
        f.ApriLibrettoDaDisegnoZIPToolStripMenuItem.PerformClick()
        Assert.Equal(Atteso, Righe(f.LIBRETTO))
        Assert.Empty(f.ListBox1.Items)
        Assert.Equal(Split(Disegno(), vbCrLf), Righe(f.ListBox2))
        Assert.EndsWith("lavoro.zip", f.Label9.Text)
        Chiudi()
    End Sub

    <Fact>
    Public Sub Ricarica_RileggeIlDXFOriginale()
        Dim f As Form10 = Apri()
        ' Button7 reads the file at the same path again, so the rewritten drawing, which lacks the
        ' line to point 8, loses that row.
        File.WriteAllText(Path.Combine(Cartella, "rilievo.dxf"), Disegno("100 0 140 30"))
        f.Button7.PerformClick()
        Assert.Equal(Atteso.Where(Function(R) Not R.StartsWith("2|8|")), Righe(f.LIBRETTO))
        Chiudi()
    End Sub

    <Fact>
    Public Sub Button2_IlLibrettoArrivaAForm1()
        Dim f As Form10 = Apri()
        ' Button2 hands the booklet to Form1 behind a 6|---| row, sets the shared Libretto to the
        ' same text and closes Form10.
        f.Button2.PerformClick()
        Dim Testo As String = Global.CynoDor.My.MyProject.Forms.Form1.TextBox1.Text
        Assert.StartsWith("6|---|" & vbCrLf & Atteso(0) & vbCrLf & Atteso(1) & vbCrLf, Testo)
        Assert.EndsWith(Atteso(11) & vbCrLf, Testo)
        Assert.Equal(Testo, Libretto)
        Assert.True(f.IsDisposed)
        Chiudi()
    End Sub

    <Fact>
    Public Sub EntitaDXF_CoppieCodiceValoreDellaSezioneEntities()
        ' Each entity comes back as eight values: type, layer, then codes 10, 20, 30, 11, 21 and
        ' 1, each empty where the entity has none.
        Dim Entita = EntitaDXF(Split(Disegno(), vbCrLf))
        ' The header's 10/20 make no point; the first value of each code counts.
        Assert.Equal({"POINT", "PUNTI", "0", "0", "0", "", "", ""}, Entita(0))
        Assert.Equal({"TEXT", "NOMI", "1", "1", "", "", "", "100"}, Entita(1))
        Assert.Equal({"LINE", "MISURE", "100", "0", "", "0", "0", ""}, Entita.Last())
        ' An empty list, a file without ENTITIES, and an ENTITIES section whose next code is X all
        ' give Nothing instead of a list.
        Assert.Null(EntitaDXF({}))
        Assert.Null(EntitaDXF({"0", "SECTION", "2", "HEADER", "0", "ENDSEC", "0", "EOF"}))
        Assert.Null(EntitaDXF({"0", "SECTION", "2", "ENTITIES", "X", "POINT"}))
    End Sub

    <Fact>
    Public Sub Geometria_AngoliInGonEDistanze()
        ' Azimut measures clockwise from +Y in gon: towards (1,1) it is 50, towards (1,-1) 150,
        ' and from (1,1) towards (0,2) 350.
        Assert.Equal({0.0, 50.0, 150.0, 250.0, 350.0}, {Azimut(0, 0, 0, 1), Azimut(0, 0, 1, 1), Azimut(0, 0, 1, -1), Azimut(0, 0, -1, -1), Azimut(1, 1, 0, 2)}.Select(Function(A) Math.Round(A, 9)))
        ' Gon brings any angle into 0 to 400: -10 becomes 390 and 810 becomes 10.
        Assert.Equal(390.0, Gon(-10), 9)
        Assert.Equal(10.0, Gon(810), 9)
        ' Zenitale takes a horizontal distance and a rise: level gives 100, a rise equal to the
        ' distance gives 50, and an equal drop gives 150.
        Assert.Equal(100.0, Zenitale(10, 0), 9)
        Assert.Equal(50.0, Zenitale(10, 10), 9)
        Assert.Equal(150.0, Zenitale(10, -10), 9)
        ' Numero writes the given number of decimals, with a point as separator.
        Assert.Equal("1234.5000", Numero(1234.5, 4))
    End Sub

End Class
