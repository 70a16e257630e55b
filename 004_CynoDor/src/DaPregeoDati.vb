''' <summary>
''' Fills the list with the full paths of the .DAT files found directly in C:\pregeo\dati and shows
''' the selected file's text. Confirming copies that text into Form1's TextBox1 and closes this
''' form.
''' </summary>
Public Class DaPregeoDati
    Private Sub DaPregeoDati_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each nomefile As String In My.Computer.FileSystem.GetFiles("C:\pregeo\dati", FileIO.SearchOption.SearchTopLevelOnly, "*.DAT")
            ListBox1.Items.Add(nomefile)
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The list holds full paths returned by GetFiles, so the selected item can be read
        ' directly.
        TextBox1.Text = My.Computer.FileSystem.ReadAllText(ListBox1.Items(ListBox1.SelectedIndex))
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Closes the form without copying anything into Form1.
        MyBase.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        RoutineComuni.ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        My.Forms.Form1.TextBox1.Text = TextBox1.Text
        ' Moves the caret to the start of the copied text.
        My.Forms.Form1.TextBox1.SelectionStart = 0
        MyBase.Dispose()
    End Sub
End Class
