''' <summary>
''' Relazione Tecnica: edits the booklet's report, which the main window puts into
''' temp\Relazione_Tecnica.txt and reads back once this dialog is closed. In the booklet the report
''' is a heading row with "***** Relazione" and "6|text|" rows; here it is the text alone, a line a
''' row. Salva writes the lines back as "6|line|" rows under the heading (an empty text leaves no
''' report); Annulla leaves the file as it was.
''' </summary>
Public Class Relazione_Tecnica

    Private Intestazione As String

    Private Sub Relazione_Tecnica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Righe() As String = Split(My.Computer.FileSystem.ReadAllText(CartellaOK_Geo & "\temp\Relazione_Tecnica.txt"), vbCrLf)
        Dim Testo As String = ""
        Intestazione = "6|***** Relazione Tecnica *****|"
        For Each Riga As String In Righe
            If InStr(Riga, "***** Relazione") > 0 Then
                Intestazione = Riga
            ElseIf Riga <> "" Then
                If Riga.StartsWith("6|") Then Riga = Mid(Riga, 3)
                If Riga.EndsWith("|") Then Riga = Riga.Substring(0, Len(Riga) - 1)
                Testo &= Riga & vbCrLf
            End If
        Next
        TextBox1.Text = Testo
        TextBox1.SelectionStart = 0
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim Relazione As String = ""
        For Each Riga As String In Split(Replace(TextBox1.Text, vbCr, ""), vbLf)
            If Trim(Riga) <> "" Then Relazione &= "6|" & Riga & "|" & vbCrLf
        Next
        If Relazione <> "" Then Relazione = Intestazione & vbCrLf & Relazione
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\temp\Relazione_Tecnica.txt", Relazione, False, System.Text.Encoding.UTF8)
        Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Close()
    End Sub
End Class
