''' <summary>
''' Importa Punti da estratto: lists the points (rows 8) of the extract associated with the
''' booklet, in Pregeo's estratti folder, and adds the ones chosen to the booklet.
''' </summary>
Public Class ImportaPuntiEstratto

    Private Sub ImportaPuntiEstratto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Percorso As String = DrivePregeoProg & "\pregeo\estratti\" & LibrettoSplit.EstrattoNome
        CheckedListBox1.Items.Clear()
        ToolStripLabel1.Text = "Estratto: " & LibrettoSplit.EstrattoNome
        If LibrettoSplit.EstrattoNome = "" Then
            MsgBox("Nessun Estratto Associato a questo Libretto!")
        ElseIf Dir(Percorso, FileAttribute.Normal) = "" Then
            MsgBox("Estratto non trovato!" & vbCrLf & Percorso)
        Else
            For Each Riga As String In RigheLibretto(My.Computer.FileSystem.ReadAllText(Percorso))
                If TipoRiga(Riga) = "8" Then CheckedListBox1.Items.Add(Riga)
            Next
            If CheckedListBox1.Items.Count = 0 Then MsgBox("Nessun punto nell'Estratto!")
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If AggiungiPuntiScelti(CheckedListBox1) Then Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
