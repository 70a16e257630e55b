''' <summary>
''' Riordina-Rinumera Punti: the points observed in the booklet (rows 2), each with its new name.
''' Each point takes its new name in every row where it stands, then each station's observations
''' follow the new names' order (numbers first, by value).
''' </summary>
Public Class Form5

    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.Rows.Clear()
        For Each Nome As String In NomiPunti(Form1.TextBox1.Text, "2")
            DataGridView1.Rows.Add(Nome, Nome)
        Next
    End Sub

    ''' <summary>Numbers the points from the number given; the fiducial points (PF) keep their names.</summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If Not NumeroIntero(ToolStripTextBox1.Text) Then
            MsgBox("Numero di partenza non valido!")
            Exit Sub
        End If
        Dim N As Integer = 0
        For Each Riga As DataGridViewRow In DataGridView1.Rows
            If Not CStr(Riga.Cells(0).Value).StartsWith("PF") Then
                Riga.Cells(1).Value = NumeroProgressivo(ToolStripTextBox1.Text, N)
                N += 1
            End If
        Next
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        DataGridView1.EndEdit()
        Dim Nuovi As New Dictionary(Of String, String)
        For Each Riga As DataGridViewRow In DataGridView1.Rows
            Dim Nuovo As String = Trim(Riga.Cells(1).Value & "")
            If Nuovo = "" Then
                MsgBox("Manca il nuovo nome del punto " & Riga.Cells(0).Value & "!")
                Exit Sub
            End If
            Nuovi(CStr(Riga.Cells(0).Value)) = Nuovo
        Next
        Dim Doppio As String = NomeGiaPresente(Form1.TextBox1.Text, Nuovi)
        If Doppio <> "" Then
            MsgBox("Il nome " & Doppio & " è già usato nel Libretto!")
            Exit Sub
        End If

        Dim Righe As List(Of String) = RigheLibretto(RinominaPunti(Form1.TextBox1.Text, Nuovi, "1234578"))
        Dim Nome = Function(r As String) Split(r, "|")(1)
        Dim I As Integer = 0
        ' Each run of rows 2 is the observations of the station above it.
        While I < Righe.Count
            Dim J As Integer = I
            While J < Righe.Count AndAlso TipoRiga(Righe(J)) = "2"
                J += 1
            End While
            Dim Ordinate As List(Of String) = Righe.GetRange(I, J - I).OrderBy(Function(r) Not NumeroIntero(Nome(r))).ThenBy(Function(r) Val(Nome(r))).ThenBy(Nome, StringComparer.Ordinal).ToList()
            For K As Integer = 0 To Ordinate.Count - 1
                Righe(I + K) = Ordinate(K)
            Next
            I = Math.Max(J, I + 1)
        End While
        Form1.TextBox1.Text = UnisciRighe(Righe)
        Form1.TextBox1.SelectionStart = 0
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
