''' <summary>
''' Rinumera Punto in Riga 8: gives a point its new name in the booklet's rows 7 and 8 alone (the
''' new name is often the one the observations give it); another row 8 may not bear it already.
''' </summary>
Public Class RinumeraRiga8

    Private Sub RinumeraRiga8_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        ComboBox1.Items.AddRange(NomiPunti(Form1.TextBox1.Text, "8").ToArray())
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim Testo As String = Form1.TextBox1.Text
        Dim Punto As String = Trim(ComboBox1.Text), Nuovo As String = Trim(TextBox1.Text)
        If Punto = "" OrElse Nuovo = "" Then
            MsgBox("Compilare tutti i campi!")
            Exit Sub
        End If
        Dim Rinominato As String = RinominaPunti(Testo, New Dictionary(Of String, String) From {{Punto, Nuovo}}, "78")
        If Rinominato = UnisciRighe(RigheLibretto(Testo)) Then
            MsgBox("Il punto " & Punto & " non è nelle righe 7 e 8 del Libretto!")
            Exit Sub
        ElseIf NomiPunti(Testo, "8").Contains(Nuovo) Then
            MsgBox("Il nome " & Nuovo & " è già in una riga 8!")
            Exit Sub
        End If

        Form1.TextBox1.Text = Rinominato
        Form1.TextBox1.SelectionStart = 0
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
