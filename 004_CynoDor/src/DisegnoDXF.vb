''' <summary>
''' The drawing of Libretto da Disegno (Form10): a small reader of ASCII DXF files and the geometry
''' that turns the drawing's points into a booklet's angles and distances.
''' </summary>
Public Module DisegnoDXF

    ''' <summary>
    ''' Reads the lines of an ASCII DXF, pairs of a group code and its value, and gives the entities
    ''' of its ENTITIES section, each as {type, layer (8), x (10), y (20), z (30), x2 (11), y2 (21),
    ''' text (1)}, "" where the entity has no such code (the first value of a code counts). Nothing
    ''' when the lines are no DXF drawing: a code that is not a number, or no ENTITIES section.
    ''' </summary>
    Public Function EntitaDXF(Righe As IList(Of String)) As List(Of String())
        Dim Codici() As Integer = {0, 8, 10, 20, 30, 11, 21, 1}
        Dim Entita As New List(Of String())
        Dim Sezione As String = "", SegueNome As Boolean = False, Trovata As Boolean = False
        Dim Corrente() As String = Nothing
        Dim I As Integer
        For I = 0 To Righe.Count - 2 Step 2
            Dim Codice As Integer
            If Not Integer.TryParse(Trim(Righe(I)), Codice) Then Return Nothing
            Dim Valore As String = Trim(Righe(I + 1))
            If Codice = 0 Then
                Corrente = Nothing
                SegueNome = (Valore = "SECTION")
                If Valore = "ENDSEC" Then Sezione = ""
                If Sezione = "ENTITIES" Then
                    Corrente = {Valore, "", "", "", "", "", "", ""}
                    Entita.Add(Corrente)
                End If
            ElseIf Codice = 2 And SegueNome Then
                Sezione = Valore
                SegueNome = False
                If Sezione = "ENTITIES" Then Trovata = True
            ElseIf Corrente IsNot Nothing Then
                Dim K As Integer = Array.IndexOf(Codici, Codice)
                If K > 0 AndAlso Corrente(K) = "" Then Corrente(K) = Valore
            End If
        Next
        If Not Trovata Then Return Nothing
        Return Entita
    End Function

    ''' <summary>An angle brought into 0 - 400 gon.</summary>
    Public Function Gon(Angolo As Double) As Double
        Angolo = Angolo Mod 400
        If Angolo < 0 Then Angolo += 400
        Return Angolo
    End Function

    ''' <summary>The direction from (X1, Y1) to (X2, Y2) in gon, clockwise from north (the Y axis).</summary>
    Public Function Azimut(X1 As Double, Y1 As Double, X2 As Double, Y2 As Double) As Double
        Return Gon(Math.Atan2(X2 - X1, Y2 - Y1) * 200 / Math.PI)
    End Function

    ''' <summary>
    ''' The zenith angle in gon of a sight that runs Orizzontale horizontally and rises Dislivello
    ''' (from the instrument to the prism): 100 when level, under 100 upwards.
    ''' </summary>
    Public Function Zenitale(Orizzontale As Double, Dislivello As Double) As Double
        Return 100 - Math.Atan2(Dislivello, Orizzontale) * 200 / Math.PI
    End Function

    ''' <summary>A number as the booklet writes it: a point and the decimals given.</summary>
    Public Function Numero(Valore As Double, Decimali As Integer) As String
        Return Valore.ToString("F" & Decimali, Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
