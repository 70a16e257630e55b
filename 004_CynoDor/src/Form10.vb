Imports System.IO
Imports System.IO.Compression

Partial Class Form10
    Inherits System.Windows.Forms.Form

    ' The DXF read last, which Ricarica reads again, and the ZIP the work was saved in or opened from.
    Private FileDXF As String = ""
    Private FileZIP As String = ""

    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Libretto da Disegno (DXF2DAT)"
        ApriLibrettoDaDisegnoZIPToolStripMenuItem.Visible = True
        AggiornaComandi()
    End Sub

    ''' <summary>
    ''' The commands that need a drawing show once one is read, Salva once the work has a ZIP, the
    ''' button that hands the booklet to Form1 once there is one; the preview's title names the ZIP.
    ''' </summary>
    Private Sub AggiornaComandi()
        Dim ConDisegno As Boolean = ListBox2.Items.Count > 0
        Button7.Visible = ConDisegno And FileDXF <> ""
        Button2.Visible = LIBRETTO.Items.Count > 0
        RiapriLibrettoDaDisegnoToolStripMenuItem.Visible = ConDisegno
        SalvaLibrettoDaDisegnoZIPToolStripMenuItem.Visible = ConDisegno And FileZIP <> ""
        Label9.Text = "Libretto DAT - Anteprima - " & If(FileZIP = "", "Senza Nome", Path.GetFileName(FileZIP))
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

        Dim ricerca As New OpenFileDialog

        ricerca.Filter = "DXF files (*.DXF)|*.DXF|All files (*.*)|*.*"
        ricerca.FilterIndex = 1
        ricerca.RestoreDirectory = False

        If ricerca.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        If CaricaDisegno(File.ReadAllLines(ricerca.FileName)) Then
            FileDXF = ricerca.FileName
            FileZIP = ""
            CalcolaLibretto()
        End If

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' The original DXF may have changed in CAD since it was read.
        If Not File.Exists(FileDXF) Then
            MsgBox("Il DXF originale non si trova più:" & vbCrLf & FileDXF)
            Exit Sub
        End If
        If CaricaDisegno(File.ReadAllLines(FileDXF)) Then CalcolaLibretto()
    End Sub

    ''' <summary>
    ''' Reads the drawing's lines into the hidden lists: ListBox2 the lines themselves, Punti and
    ''' LINEE the points and lines (keyed by their order in the drawing), Nomi, Quota, Descrizioni,
    ''' HPrisma and HStazione the texts on the layers NOMI, QUOTE, DESCRIZIONI, HPRISMA and
    ''' HSTAZIONE, PuntoFinito each named point with what its texts give, Schema each line
    ''' "station|point", Stazioni (in the drawing's order) and Stazioni1 the stations, PuntiIper the
    ''' points measured from more than one station. False, with a message, when they are no DXF
    ''' drawing.
    ''' </summary>
    Private Function CaricaDisegno(Righe() As String) As Boolean
        Dim Entita As List(Of String()) = EntitaDXF(Righe)
        If Entita Is Nothing Then
            MsgBox("Il file scelto non è un disegno DXF!")
            Return False
        End If
        For Each Lista As ListBox In {ListBox2, Punti, LINEE, Nomi, Quota, Descrizioni, HPrisma, HStazione, PuntoFinito, Schema, Stazioni, Stazioni1, PuntiIper}
            Lista.Items.Clear()
        Next
        ListBox2.Items.AddRange(Righe)

        Dim Strati() As String = {"NOMI", "QUOTE", "DESCRIZIONI", "HPRISMA", "HSTAZIONE"}
        Dim Testi() As ListBox = {Nomi, Quota, Descrizioni, HPrisma, HStazione}
        Dim N As Integer
        For Each E As String() In Entita
            N += 1
            Dim Chiave As String = Format(N, "000000") & "|"
            Select Case E(0)
                Case "POINT" : Punti.Items.Add(Chiave & E(2) & "|" & E(3) & "|" & E(4))
                Case "LINE" : LINEE.Items.Add(Chiave & E(2) & "|" & E(3) & "|" & E(5) & "|" & E(6))
                Case "TEXT"
                    Dim K As Integer = Array.IndexOf(Strati, UCase(E(1)))
                    If K >= 0 Then Testi(K).Items.Add(E(2) & "|" & E(3) & "|" & Trim(If(K = 0 Or K = 2, E(7), Replace(E(7), ",", "."))))
            End Select
        Next

        ' Each point: name, x, y, height, description, prism height, station height. Its height is
        ' the QUOTE text beside it, else its Z when not 0.
        Dim P As New List(Of String())
        For Each Riga As String In Punti.Items
            Dim F() As String = Split(Riga, "|")
            P.Add({"", F(1), F(2), If(Val(F(3)) <> 0, F(3), ""), "", "", ""})
        Next
        Dim X() As Double = P.Select(Function(Q) Val(Q(1))).ToArray()
        Dim Y() As Double = P.Select(Function(Q) Val(Q(2))).ToArray()
        ' A text belongs to the point nearest to it.
        For K As Integer = 0 To Testi.Length - 1
            For Each Riga As String In Testi(K).Items
                Dim F() As String = Split(Riga, "|")
                Dim J As Integer = Vicino(X, Y, Val(F(0)), Val(F(1)), Double.MaxValue)
                If J >= 0 Then P(J)(If(K = 0, 0, K + 2)) = F(2)
            Next
        Next
        For Each Q As String() In P
            If Q(0) <> "" Then PuntoFinito.Items.Add(Join(Q, "|"))
        Next

        ' A line runs from a station to a point it measures, both ends on named points.
        For Each Riga As String In LINEE.Items
            Dim F() As String = Split(Riga, "|")
            Dim A As Integer = Vicino(X, Y, Val(F(1)), Val(F(2)), 0.01)
            Dim B As Integer = Vicino(X, Y, Val(F(3)), Val(F(4)), 0.01)
            If A < 0 OrElse B < 0 OrElse A = B OrElse P(A)(0) = "" OrElse P(B)(0) = "" Then Continue For
            If Schema.FindStringExact(P(A)(0) & "|" & P(B)(0)) < 0 Then Schema.Items.Add(P(A)(0) & "|" & P(B)(0))
            If Stazioni1.FindStringExact(P(A)(0)) < 0 Then
                Stazioni.Items.Add(P(A)(0))
                Stazioni1.Items.Add(P(A)(0))
            End If
        Next
        For Each Q As String() In P
            If Q(0) <> "" AndAlso Schema.Items.Cast(Of String).Count(Function(S) S.EndsWith("|" & Q(0))) > 1 Then PuntiIper.Items.Add(Q(0))
        Next

        If Stazioni.Items.Count = 0 Then MsgBox("Nel disegno non ci sono linee da una stazione ai punti che misura!")
        Return True
    End Function

    ''' <summary>The point nearest to (Xp, Yp) within Tolleranza, or -1.</summary>
    Private Shared Function Vicino(X() As Double, Y() As Double, Xp As Double, Yp As Double, Tolleranza As Double) As Integer
        Vicino = -1
        For J As Integer = 0 To X.Length - 1
            Dim D As Double = Math.Sqrt((X(J) - Xp) ^ 2 + (Y(J) - Yp) ^ 2)
            If D <= Tolleranza Then
                Tolleranza = D
                Vicino = J
            End If
        Next
    End Function

    Private Shared Function Direzione(Da() As String, A() As String) As Double
        Return Azimut(Val(Da(1)), Val(Da(2)), Val(A(1)), Val(A(2)))
    End Function

    Private Shared Function Elenco(Lista As ListBox) As String
        Return String.Join(vbCrLf, Lista.Items.Cast(Of String))
    End Function

    Private Shared Sub Riempi(Lista As ListBox, Testo As String)
        Lista.Items.Clear()
        For Each Riga As String In Split(Testo, vbCrLf)
            If Trim(Riga) <> "" Then Lista.Items.Add(Riga)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CalcolaLibretto()
    End Sub

    ''' <summary>
    ''' Builds the booklet in LIBRETTO: the rows 1 and 2 of the reference booklet (ListBox1), to
    ''' which each station of the drawing adds its points (only those the reference does not measure
    ''' when "Aggiungi solo Punti Nuovi" is checked), and the reference's rows that the check boxes
    ''' choose, in the booklet's section order.
    ''' </summary>
    Private Sub CalcolaLibretto()
        ' EsplodiLibretto splits LibrettoSplit: the reference is split there, and Form1's put back.
        Dim DiForm1 As SezioniLibretto = LibrettoSplit
        LibrettoSplit = New SezioniLibretto With {.Libretto = Elenco(ListBox1) & vbCrLf}
        EsplodiLibretto()
        Dim Rif As SezioniLibretto = LibrettoSplit
        LibrettoSplit = DiForm1

        ' The reference's rows 1 and 2: those before its first station, then a block a station.
        Dim Testa As String = "", Blocchi As New List(Of String), Indice As New Dictionary(Of String, Integer)
        Dim RifHS As New Dictionary(Of String, String), RifOss As New Dictionary(Of String, String())
        Dim RifPunto As New Dictionary(Of String, String())
        Dim Stazione As String = Nothing
        For Each Riga As String In Split(Rif.Riga12, vbCrLf)
            If Riga = "" Then Continue For
            Dim F() As String = Split(Riga & "|||||||", "|").Select(Function(C) Trim(C)).ToArray()
            If F(0) = "1" Then
                Stazione = F(1)
                Blocchi.Add("")
                If Not Indice.ContainsKey(Stazione) Then Indice(Stazione) = Blocchi.Count - 1
                If Not RifHS.ContainsKey(Stazione) Then RifHS(Stazione) = F(2)
            ElseIf F(0) = "2" And Stazione IsNot Nothing Then
                RifOss(Stazione & "|" & F(1)) = F
                If Not RifPunto.ContainsKey(F(1)) Then RifPunto(F(1)) = F
            End If
            If Stazione Is Nothing Then Testa &= Riga & vbCrLf Else Blocchi(Blocchi.Count - 1) &= Riga & vbCrLf
        Next

        Dim P As New Dictionary(Of String, String())
        For Each Riga As String In PuntoFinito.Items
            Dim F() As String = Split(Riga, "|")
            If Not P.ContainsKey(F(0)) Then P(F(0)) = F
        Next
        Dim Precedente As String = Nothing
        For Each S As String In Stazioni.Items
            Dim PS() As String = P(S)
            Dim Misurati As List(Of String()) = PuntoFinito.Items.Cast(Of String).Select(Function(R) Split(R, "|")).Where(Function(Q) Schema.FindStringExact(S & "|" & Q(0)) >= 0).ToList()
            Dim HS As String = Altezza(If(CheckBox8.Checked And RifHS.ContainsKey(S), RifHS(S), ""), PS(6), TextBox1.Text)

            ' The zero direction: the north, the station before, or the reference's reading of
            ' the first point it shares with the drawing at this station.
            Dim Zero As Double = 0
            If RadioButton2.Checked And Precedente IsNot Nothing Then Zero = Direzione(PS, P(Precedente))
            If RadioButton3.Checked Then
                Dim Condiviso() As String = Misurati.FirstOrDefault(Function(Q) RifOss.ContainsKey(S & "|" & Q(0)))
                If Condiviso IsNot Nothing Then Zero = Direzione(PS, Condiviso) - Val(RifOss(S & "|" & Condiviso(0))(2))
            End If

            PuntiStazione.Items.Clear()
            RiordinoPunti.Items.Clear()
            For Each Q As String() In Misurati
                If CheckBox13.Checked And RifPunto.ContainsKey(Q(0)) Then Continue For
                Dim HP As String = Altezza(If(CheckBox8.Checked And RifPunto.ContainsKey(Q(0)), RifPunto(Q(0))(5), ""), Q(5), TextBox2.Text)
                Dim Nota As String = Q(4)
                If CheckBox5.Checked AndAlso RifPunto.ContainsKey(Q(0)) AndAlso RifPunto(Q(0))(6) <> "" Then Nota = RifPunto(Q(0))(6)
                ' Zenith and slope distance from the heights of both, else level.
                Dim Dh As Double = Math.Sqrt((Val(Q(1)) - Val(PS(1))) ^ 2 + (Val(Q(2)) - Val(PS(2))) ^ 2)
                Dim Dz As Double = 0
                If CheckBox12.Checked And PS(3) <> "" And Q(3) <> "" Then Dz = Val(Q(3)) + Val(HP) - Val(PS(3)) - Val(HS)
                Dim Riga As String = "2|" & Q(0) & "|" & Numero(Gon(Direzione(PS, Q) - Zero), 4) & "|" & Numero(Zenitale(Dh, Dz), 4) & "|" &
                    Numero(Math.Sqrt(Dh ^ 2 + Dz ^ 2), 3) & "|" & HP & "|" & Nota & "|"
                PuntiStazione.Items.Add(Format(PuntiStazione.Items.Count, "000000") & "|" & Riga)
                RiordinoPunti.Items.Add(Q(0).PadLeft(16) & "|" & Riga)
            Next
            Dim Righe As String = ""
            For Each R As String In If(CheckBox11.Checked, RiordinoPunti, PuntiStazione).Items
                Righe &= Mid(R, InStr(R, "|") + 1) & vbCrLf
            Next
            If Indice.ContainsKey(S) Then
                Blocchi(Indice(S)) &= Righe
            ElseIf Righe <> "" Then
                Blocchi.Add("1|" & S & "|" & HS & "|" & PS(4) & "|" & vbCrLf & Righe)
            End If
            Precedente = S
        Next

        Dim Testo As String = ""
        If CheckBox1.Checked Then Testo &= Rif.RigaZero & Rif.RigaNove
        If CheckBox9.Checked Then Testo &= Rif.Poligonali
        Testo &= Testa & String.Concat(Blocchi)
        If CheckBox7.Checked Then Testo &= Rif.Riga45
        If CheckBox6.Checked Then Testo &= Rif.Riga7
        If CheckBox2.Checked Then Testo &= Rif.Relazione
        If CheckBox4.Checked Then Testo &= Rif.Riga8
        If CheckBox3.Checked Then Testo &= Rif.Censuario & Rif.Proposta
        Riempi(LIBRETTO, Testo)
        AggiornaComandi()
    End Sub

    ''' <summary>The reference's height (when Importa HS, HP), else the drawing's, else the default.</summary>
    Private Shared Function Altezza(Riferimento As String, Disegno As String, Predefinita As String) As String
        If Riferimento <> "" Then Return Riferimento
        If Disegno <> "" Then Return Disegno
        Return Trim(Replace(Predefinita, ",", "."))
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Form1.TextBox1.Text = Elenco(LIBRETTO) & vbCrLf
        If CheckBox10.Checked Then Form1.InserisciSeparatorediBlocco()
        Form1.EstraiDatiDaLibretto()
        Form1.TextBox1.SelectionStart = Len(Form1.TextBox1.Text)
        Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Riempi(ListBox1, Form1.TextBox1.Text)
        CalcolaLibretto()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ListBox1.Items.Clear()
        CalcolaLibretto()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Riempi(ListBox1, Elenco(LIBRETTO))
        CalcolaLibretto()
    End Sub

    ''' <summary>The row chosen in the reference booklet is shown in the preview: the same row of the same station.</summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim Chiave As String = ChiaveRiga(ListBox1, ListBox1.SelectedIndex)
        LIBRETTO.SelectedIndex = Enumerable.Range(0, LIBRETTO.Items.Count).Where(Function(I) ChiaveRiga(LIBRETTO, I) = Chiave).DefaultIfEmpty(-1).First()
    End Sub

    ''' <summary>A row's type and name, with its station for a row 2 (the last row 1 above it).</summary>
    Private Shared Function ChiaveRiga(Lista As ListBox, Indice As Integer) As String
        Dim F() As String = Split(Lista.Items(Indice) & "||", "|")
        Dim Stazione As String = ""
        For I As Integer = Indice To 0 Step -1
            If F(0) = "2" And Lista.Items(I).StartsWith("1|") Then
                Stazione = Split(Lista.Items(I), "|")(1)
                Exit For
            End If
        Next
        Return Stazione & "|" & F(0) & "|" & Trim(F(1))
    End Function

    Private Sub ApriLibrettoDaDisegnoZIPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriLibrettoDaDisegnoZIPToolStripMenuItem.Click

        Dim ricerca As New OpenFileDialog

        ricerca.Filter = "ZIP files (*.ZIP)|*.ZIP|All files (*.*)|*.*"
        ricerca.FilterIndex = 1
        ricerca.RestoreDirectory = False

        If ricerca.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        Using Zip As ZipArchive = ZipFile.OpenRead(ricerca.FileName)
            If Not CaricaDisegno(Leggi(Zip, "Disegno.dxf").Split({vbCrLf}, StringSplitOptions.None)) Then Exit Sub
            Riempi(ListBox1, Leggi(Zip, "Riferimento.dat"))
            Riempi(LIBRETTO, Leggi(Zip, "Libretto.dat"))
            FileDXF = Leggi(Zip, "DXFOriginale.txt")
        End Using
        FileZIP = ricerca.FileName
        AggiornaComandi()

    End Sub

    Private Sub SalvaLibrettoDaDisegnoZIPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaLibrettoDaDisegnoZIPToolStripMenuItem.Click
        SalvaZIP()
    End Sub

    Private Sub RiapriLibrettoDaDisegnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RiapriLibrettoDaDisegnoToolStripMenuItem.Click

        Dim sav As New SaveFileDialog

        sav.Filter = "ZIP files (*.ZIP)|*.ZIP|All files (*.*)|*.*"
        sav.FilterIndex = 1
        sav.RestoreDirectory = False

        If sav.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        FileZIP = sav.FileName
        SalvaZIP()

    End Sub

    ''' <summary>
    ''' The work in FileZIP: the drawing (Disegno.dxf), the reference booklet (Riferimento.dat), the
    ''' booklet built (Libretto.dat) and the path of the original DXF (DXFOriginale.txt).
    ''' </summary>
    Private Sub SalvaZIP()
        If File.Exists(FileZIP) Then File.Delete(FileZIP)
        Using Zip As ZipArchive = ZipFile.Open(FileZIP, ZipArchiveMode.Create)
            Scrivi(Zip, "Disegno.dxf", Elenco(ListBox2))
            Scrivi(Zip, "Riferimento.dat", Elenco(ListBox1) & vbCrLf)
            Scrivi(Zip, "Libretto.dat", Elenco(LIBRETTO) & vbCrLf)
            Scrivi(Zip, "DXFOriginale.txt", FileDXF)
        End Using
        AggiornaComandi()
    End Sub

    Private Shared Sub Scrivi(Zip As ZipArchive, Nome As String, Testo As String)
        Using Scrittore As New StreamWriter(Zip.CreateEntry(Nome).Open())
            Scrittore.Write(Testo)
        End Using
    End Sub

    Private Shared Function Leggi(Zip As ZipArchive, Nome As String) As String
        Dim Parte As ZipArchiveEntry = Zip.GetEntry(Nome)
        If Parte Is Nothing Then Return ""
        Using Lettore As New StreamReader(Parte.Open())
            Return Lettore.ReadToEnd()
        End Using
    End Function

End Class
