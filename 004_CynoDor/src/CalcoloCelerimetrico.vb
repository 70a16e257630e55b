Imports System.Globalization

''' <summary>
''' Calcola Libretto Celerimetrico: the coordinates of the points observed in rows 1 and 2. The
''' booklet gives no station coordinates nor orientation, so each station has a local frame of
''' its own: the station at 0,0,0, the horizontal angle read as the azimuth from north. With the
''' angles in gon, the slope distance D, the station height hs and the prism height hp:
''' E = D sin z sin az, N = D sin z cos az, Q = hs + D cos z - hp.
''' </summary>
Public Class CalcoloCelerimetrico

    Private Sub CalcoloCelerimetrico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Risultato As String = ""
        Dim Stazione As String = Nothing, Hs As Double = 0
        Dim Osservazioni As Integer = 0
        For Each Riga As String In RigheLibretto(Form1.TextBox1.Text)
            Dim C() As String = Split(Riga & "||||||", "|")
            Select Case TipoRiga(Riga)
                Case "1"
                    ' "1|station|hs|note|"; "1|station|note|" has no height.
                    Stazione = C(1)
                    Hs = LeggiNumero(C(2)).GetValueOrDefault()
                    Risultato &= vbCrLf & "Stazione " & Stazione & "  (0, 0, 0)  hs " & Hs.ToString("0.000", CultureInfo.InvariantCulture) & vbCrLf &
                        String.Format("{0,-16}{1,12}{2,12}{3,10}", "Punto", "Est", "Nord", "Quota") & vbCrLf
                Case "2"
                    Osservazioni += 1
                    ' "2|point|az|z|D|hp|note|"; "2|point|az|z|D|note|" has no prism height, and
                    ' "2|point|az|D|note|" is planimetric (z 100 gon).
                    Dim Campi As Integer = UBound(Split(Riga, "|"))
                    Dim Az As Double? = LeggiNumero(C(2)), Z As Double? = LeggiNumero(C(3)), D As Double? = LeggiNumero(C(4)), Hp As Double? = 0
                    If Campi <= 5 Then
                        Z = 100 : D = LeggiNumero(C(3))
                    ElseIf Campi >= 7 Then
                        Hp = LeggiNumero(C(5))
                    End If
                    If Stazione Is Nothing OrElse Not (Az.HasValue AndAlso Z.HasValue AndAlso D.HasValue AndAlso Hp.HasValue) Then
                        Risultato &= String.Format("{0,-16}misure non valide", C(1)) & vbCrLf
                        Continue For
                    End If
                    Dim AzR As Double = Az.Value * Math.PI / 200, ZR As Double = Z.Value * Math.PI / 200
                    Risultato &= String.Format(CultureInfo.InvariantCulture, "{0,-16}{1,12:0.000}{2,12:0.000}{3,10:0.000}", C(1),
                        D.Value * Math.Sin(ZR) * Math.Sin(AzR), D.Value * Math.Sin(ZR) * Math.Cos(AzR), Hs + D.Value * Math.Cos(ZR) - Hp.Value) & vbCrLf
            End Select
        Next
        TextBox1.Text = Risultato.TrimStart()
        If Osservazioni = 0 Then MsgBox("Nessuna osservazione celerimetrica (righe 1 e 2) nel Libretto!")
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
End Class
