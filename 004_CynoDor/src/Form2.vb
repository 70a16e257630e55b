''' <summary>
''' Importa Righe 8 da TAF: reads a TAF file (Tabella Attestazione Fiduciali, one fiducial point
''' a line: "name|north|east|description", see README) and adds to the booklet the row 8
''' "8|name|north|east||description|" of each point chosen.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckedListBox1.Items.Clear()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim ricerca As New OpenFileDialog
        ricerca.Filter = "TAF files (*.TAF)|*.TAF|All files (*.*)|*.*"
        ricerca.FilterIndex = 1
        ricerca.RestoreDirectory = False
        If ricerca.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        CheckedListBox1.Items.Clear()
        For Each Riga As String In Split(Replace(My.Computer.FileSystem.ReadAllText(ricerca.FileName), vbCr, ""), vbLf)
            Dim Campi() As String = Split(Riga & "|||", "|")
            ' A line whose coordinates are no numbers, such as a heading, holds no point.
            If Trim(Campi(0)) <> "" AndAlso LeggiNumero(Campi(1)).HasValue AndAlso LeggiNumero(Campi(2)).HasValue Then
                CheckedListBox1.Items.Add("8|" & Trim(Campi(0)) & "|" & Trim(Campi(1)) & "|" & Trim(Campi(2)) & "||" & Trim(Campi(3)) & "|")
            End If
        Next
        If CheckedListBox1.Items.Count = 0 Then MsgBox("Nessun punto fiduciale nel file!" & vbCrLf & ricerca.FileName)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If AggiungiPuntiScelti(CheckedListBox1) Then Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
