''' <summary>
''' Form2 shows chosen records from Form1.Lista1, a list of fixed-width text lines, in ListBox1, and
''' can export whatever the list holds. Each toolbar handler clears ListBox1 and refills it.
''' Depending on the button, it shows records containing -9999.000, records picked by the distance
''' field in columns 33–46, or the record with the highest two-digit value in columns 3–4 or 20–21.
''' Button1 writes the current items to OK_Info.TXT in CartellaOK_Geo's temp folder and opens that
''' file in Notepad.
''' </summary>
Public Class Form2
 
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim riga As String
        Dim i As Int64

        For i = 0 To ListBox1.Items.Count - 1
            ' riga starts as Nothing, which concatenation treats as empty, so the text is each
            ' item followed by CRLF.
            riga = riga & ListBox1.Items(i) & vbCrLf
        Next

        ' False overwrites any earlier file, and ASCII encoding turns non-ASCII characters into
        ' question marks.
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\temp\OK_Info.TXT", riga, False, System.Text.Encoding.ASCII)

        Dim Notepad As String = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
        Diagnostics.Process.Start(Notepad & "\NOTEPAD.EXE", CartellaOK_Geo + "\temp\OK_Info.TXT")

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        ListBox1.Items.Clear()
        ListBox1.Items.Add("SQM Assente -9999.000" + vbCrLf)
        ListBox1.Items.Add("----")
        Dim i As Int64
        Dim elenco As Object
        Dim risultato As String


        For i = 0 To Form1.Lista1.Count - 1
            ' InStr is 1-based and returns 0 when the marker is absent, so any occurrence counts.
            If InStr(Form1.Lista1(i), "-9999.000") > 0 Then
                risultato = risultato + Form1.Lista1(i) + vbCrLf
            End If
        Next
        ' risultato ends with vbCrLf, so Split leaves an empty last element, which the loop to
        ' UBound - 1 skips; two matches give three elements, and items 0 and 1 are added.
        elenco = Split(risultato, vbCrLf, -1, Microsoft.VisualBasic.CompareMethod.Binary)

        For i = 0 To UBound(elenco) - 1
            ListBox1.Items.Add(elenco(i))
        Next

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' With fewer than 10 records the handler returns before clearing ListBox1, so the previous
        ' contents stay.
        If Form1.Lista1.Count < 10 Then Exit Sub
        Dim maxrec As Int64
        Dim Distanza As String
        Dim DRecordTre As Double
        Dim DMaggiore10, DmaggiorediZero, distanzamax As Double
        Dim DistanzaMaxRec As String
        Dim DMaggiore10Rec As String
        Dim DMaggiorediZeroRec As String


        ' All three results are seeded from the fourth record (index 3), which is also reported if
        ' no record beats it.
        DMaggiore10Rec = Form1.Lista1(3)
        DistanzaMaxRec = Form1.Lista1(3)
        DMaggiorediZeroRec = Form1.Lista1(3)

        Distanza = Form1.Lista1(3)
        ' Mid is 1-based, so this takes characters 33–46, and Val reads the leading number, e.g. "
        ' 12.500" gives 12.5.
        DRecordTre = Val(Trim(Mid(Distanza, 33, 14)))
        distanzamax = DRecordTre
        DMaggiore10 = DRecordTre
        DmaggiorediZero = DRecordTre
        ListBox1.Items.Clear()

        For maxrec = 0 To Form1.Lista1.Count - 1
            Distanza = Trim(Mid(Form1.Lista1(maxrec), 33, 14))
            ' Strict comparison keeps the first record on ties.
            If Val(Distanza) > distanzamax Then
                distanzamax = Val(Distanza)
                DistanzaMaxRec = Form1.Lista1(maxrec)
            End If
            ' A seed that is not itself above 10 (or 0) gives way to the first distance that is.
            If Val(Distanza) > 10 And (Val(Distanza) < DMaggiore10 Or DMaggiore10 <= 10) Then
                DMaggiore10 = Val(Distanza)
                DMaggiore10Rec = Form1.Lista1(maxrec)
            End If
            If Val(Distanza) > 0 And (Val(Distanza) < DmaggiorediZero Or DmaggiorediZero <= 0) Then
                DmaggiorediZero = Val(Distanza)
                DMaggiorediZeroRec = Form1.Lista1(maxrec)
            End If
        Next
        ListBox1.Items.Add("Distanza Massima     ")
        ListBox1.Items.Add(DistanzaMaxRec)
        ListBox1.Items.Add("Distanza Minima > 10 ")
        ListBox1.Items.Add(DMaggiore10Rec)
        ListBox1.Items.Add("Distanza Minima > 0  ")
        ListBox1.Items.Add(DMaggiorediZeroRec)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dim i As Int32
        Dim Distanza As String

        ListBox1.Items.Clear()
        ListBox1.Items.Add("Distanza < 10")
        For i = 0 To Form1.Lista1.Count - 1
            Distanza = Trim(Mid(Form1.Lista1(i), 33, 14))
            ' Val returns 0 for blank or non-numeric text, so records without a distance also pass
            ' this test.
            If Val(Distanza) < 10 Then
                ListBox1.Items.Add(Form1.Lista1(i))
            End If
        Next
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim i As Int32
        Dim Distanza As String

        ListBox1.Items.Clear()
        ListBox1.Items.Add("Distanza < 100")
        For i = 0 To Form1.Lista1.Count - 1
            Distanza = Trim(Mid(Form1.Lista1(i), 33, 14))
            ' As above, records whose distance field is not numeric count as 0 and are listed.
            If Val(Distanza) < 100 Then
                ListBox1.Items.Add(Form1.Lista1(i))
            End If
        Next
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Dim i As Integer
        Dim NumeroPF As String
        Dim MaxNumPF As Integer
        Dim maxNumPFrec As Long

        ListBox1.Items.Clear()
        ListBox1.Items.Add("Max num PF ")
        For i = 0 To Form1.Lista1.Count - 1
            ' MaxNumPF starts at 0, so only positive values are recorded, and if none exist the
            ' first record is shown. When a record's two fields tie, the one in columns 3–4 wins.
            NumeroPF = Mid(Form1.Lista1(i), 3, 2)
            If Val(NumeroPF) > MaxNumPF Then
                MaxNumPF = Val(NumeroPF)
                maxNumPFrec = i
            End If
            NumeroPF = Mid(Form1.Lista1(i), 20, 2)
            If Val(NumeroPF) > MaxNumPF Then
                MaxNumPF = Val(NumeroPF)
                maxNumPFrec = i
            End If
        Next

        ListBox1.Items.Add(Form1.Lista1(maxNumPFrec))
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Dispose closes the form and releases its controls, so it must be created again to be
        ' reopened.
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        ScattaUnaFoto()
    End Sub
End Class
