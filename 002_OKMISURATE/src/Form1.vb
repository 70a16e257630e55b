''' <summary>
''' Main window of OK_Misurate: reads a file of measured distances into Lista1 and opens
''' "Statistiche Misurate" (Form2) on it.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' The records of the file, one per line, which Form2 reads with Count and (i) from 0.
    ''' </summary>
    Public Lista1 As New List(Of String)

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreaCartellaOK_Geo()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ricerca As New OpenFileDialog
        If ricerca.ShowDialog() <> DialogResult.OK Then Exit Sub
        LeggiMisurate(ricerca.FileName)
        ' Not modal: Form2's Chiudi ends it with Dispose, after which Mono would leave this window
        ' disabled.
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Each non-blank line of the file is a record, kept as it stands.
    ''' </summary>
    Public Sub LeggiMisurate(NomeFile As String)
        Lista1.Clear()
        For Each Riga As String In IO.File.ReadAllLines(NomeFile)
            If Trim(Riga) <> "" Then Lista1.Add(Riga)
        Next
        Label1.Text = NomeFile & vbCrLf & Lista1.Count & " misurate"
    End Sub
End Class
