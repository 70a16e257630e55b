''' <summary>
''' Edit Riga Zero/Nove: the fields of rows 0 and 9 of the booklet in the main window. Conferma
''' puts the two rows back at the booklet's head, in place of the rows 0 and 9 it held; the other
''' rows stay as they are.
''' </summary>
Public Class Form6

    Private ReadOnly CampiZero() As String = {"Data (ggmmaaaa)", "Protocollo", "Codice Comune", "Foglio", "Allegato", "Cognome Nome", "Qualifica", "Provincia"}
    ' The instrument is a note: the only field that may stay empty.
    Private ReadOnly CampiNove() As String = {"Quota media", "Precisione lineare", "Precisione angolare", "Coordinata Est media", "Versione Pregeo", "Tipologia", "Strumento (nota)"}

    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.Rows.Clear()
        Dim Righe As List(Of String) = RigheLibretto(Form1.TextBox1.Text)
        Dim Zero() As String = Split(Righe.FirstOrDefault(Function(r) TipoRiga(r) = "0") & "|||||||||", "|")
        Dim Nove() As String = Split(Righe.FirstOrDefault(Function(r) TipoRiga(r) = "9") & "|||||||||", "|")
        Dim I As Integer
        For I = 0 To UBound(CampiZero)
            DataGridView1.Rows.Add("0", CampiZero(I), Zero(I + 1))
        Next
        For I = 0 To UBound(CampiNove)
            DataGridView1.Rows.Add("9", CampiNove(I), Nove(I + 1))
        Next
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        DataGridView1.EndEdit()
        Dim Zero As String = "0|", Nove As String = "9|"
        For Each Riga As DataGridViewRow In DataGridView1.Rows
            Dim Valore As String = Trim(Riga.Cells(2).Value & "")
            If Valore = "" AndAlso Riga.Index <> DataGridView1.Rows.Count - 1 Then
                MsgBox("Campo vuoto nella riga " & Riga.Cells(0).Value & ": " & Riga.Cells(1).Value)
                Exit Sub
            End If
            If Riga.Cells(0).Value = "0" Then Zero &= Valore & "|" Else Nove &= Valore & "|"
        Next

        Dim Righe As List(Of String) = RigheLibretto(Form1.TextBox1.Text)
        Righe.RemoveAll(Function(r) TipoRiga(r) = "0" OrElse TipoRiga(r) = "9")
        Righe.InsertRange(0, {Zero, Nove})
        Form1.TextBox1.Text = UnisciRighe(Righe)
        Form1.TextBox1.SelectionStart = 0
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' However the dialog ends: a booklet shown without its tagged rows (EstraiDatiDaLibretto keeps
    ''' them in LibrettoSplit) gets them back after its rows, for EstraiDatiDaLibretto to take
    ''' again once the dialog is closed. A booklet that still holds them (at start) keeps its own.
    ''' </summary>
    Private Sub Form6_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If InStr(Form1.TextBox1.Text, "6|<") > 0 Then Exit Sub
        Dim Etichettate As New List(Of String)
        With LibrettoSplit
            For Each Voce As String() In {({"EMP", .EstrattoNome}), ({"FIS", .TecnicoCodiceFiscale}), ({"ISC", .TecnicoNumeroIscrizione}),
                    ({"MAI", .TecnicoEmail}), ({"TEL", .TecnicoTelefono})}
                If Voce(1) <> "" Then Etichettate.Add("6|<" & Voce(0) & ">" & Voce(1) & "|")
            Next
            Etichettate.AddRange(RigheLibretto(.Titolari).Select(Function(t) "6|<TIT>" & t & "|"))
        End With
        If Etichettate.Count > 0 Then Form1.TextBox1.Text = UnisciRighe(RigheLibretto(Form1.TextBox1.Text).Concat(Etichettate).ToList())
    End Sub
End Class
