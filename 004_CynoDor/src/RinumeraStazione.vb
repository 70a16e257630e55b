''' <summary>
''' Rinumera Stazione-Punti: gives a station its new name, and the points observed from it new
''' numbers from the one given, in every row where they stand. The stations and the fiducial
''' points (PF) observed from it keep their names.
''' </summary>
Public Class RinumeraStazione

    Private Sub RinumeraStazione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        ComboBox1.Items.AddRange(NomiPunti(Form1.TextBox1.Text, "1").ToArray())
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim Testo As String = Form1.TextBox1.Text
        Dim Stazione As String = Trim(ComboBox1.Text)
        Dim Stazioni As List(Of String) = NomiPunti(Testo, "1")
        If Stazione = "" OrElse Trim(TextBox1.Text) = "" OrElse Trim(TextBox2.Text) = "" Then
            MsgBox("Compilare tutti i campi!")
            Exit Sub
        ElseIf Not Stazioni.Contains(Stazione) Then
            MsgBox("La stazione " & Stazione & " non è nel Libretto!")
            Exit Sub
        ElseIf Not NumeroIntero(TextBox2.Text) Then
            MsgBox("Numero di partenza non valido!")
            Exit Sub
        End If

        Dim Nuovi As New Dictionary(Of String, String) From {{Stazione, Trim(TextBox1.Text)}}
        ' The station's observations are the rows 2 after its row 1, comments (6) between them.
        Dim Sotto As Boolean = False
        For Each Riga As String In RigheLibretto(Testo)
            Dim Punto As String = Split(Riga & "||", "|")(1)
            Select Case TipoRiga(Riga)
                Case "1"
                    Sotto = (Punto = Stazione)
                Case "2"
                    If Sotto AndAlso Not Stazioni.Contains(Punto) AndAlso Not Punto.StartsWith("PF") AndAlso Not Nuovi.ContainsKey(Punto) Then
                        Nuovi(Punto) = NumeroProgressivo(TextBox2.Text, Nuovi.Count - 1)
                    End If
                Case "6"
                Case Else
                    Sotto = False
            End Select
        Next
        Dim Doppio As String = NomeGiaPresente(Testo, Nuovi)
        If Doppio <> "" Then
            MsgBox("Il nome " & Doppio & " è già usato nel Libretto!")
            Exit Sub
        End If

        Form1.TextBox1.Text = RinominaPunti(Testo, Nuovi, "1234578")
        Form1.TextBox1.SelectionStart = 0
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
