Imports System.Globalization

''' <summary>
''' The booklet's points as the dialogs that rename and add them see it. A point is named in
''' field 1 of rows 1 (station), 2 (observation), 4 and 5 (GPS) and 8 (coordinates); rows 3
''' (traverses) and 7 (alignments) are lists of points.
''' </summary>
Public Module LibrettoPunti

    ''' <summary>The booklet's rows (the piece after the last CrLf is no row).</summary>
    Public Function RigheLibretto(Testo As String) As List(Of String)
        Dim Righe As New List(Of String)(Split(Testo & "", vbCrLf))
        If Righe(Righe.Count - 1) = "" Then Righe.RemoveAt(Righe.Count - 1)
        Return Righe
    End Function

    ''' <summary>The rows joined back, each ending with CrLf.</summary>
    Public Function UnisciRighe(Righe As List(Of String)) As String
        Return String.Concat(Righe.Select(Function(r) r & vbCrLf))
    End Function

    ''' <summary>The row's type, the one-character field before the first "|" ("" for none).</summary>
    Public Function TipoRiga(Riga As String) As String
        Dim Tipo As String = Trim(Split(Riga, "|")(0))
        Return If(InStr(Riga, "|") > 0 AndAlso Len(Tipo) = 1, Tipo, "")
    End Function

    ''' <summary>The names in field 1 of the rows of the types given, each once, in booklet order.</summary>
    Public Function NomiPunti(Testo As String, Tipi As String) As List(Of String)
        Dim Nomi As New List(Of String)
        For Each Riga As String In RigheLibretto(Testo)
            Dim Campi() As String = Split(Riga, "|")
            If TipoRiga(Riga) <> "" AndAlso InStr(Tipi, TipoRiga(Riga)) > 0 AndAlso Campi(1) <> "" AndAlso Not Nomi.Contains(Campi(1)) Then
                Nomi.Add(Campi(1))
            End If
        Next
        Return Nomi
    End Function

    ''' <summary>
    ''' Gives each point of Nuovi (old name, new name) its new name in every field that names a
    ''' point, in the rows of the types given. Each field is read once, so two points may swap
    ''' names. The other rows and fields stay as they are.
    ''' </summary>
    Public Function RinominaPunti(Testo As String, Nuovi As Dictionary(Of String, String), Tipi As String) As String
        Dim Righe As List(Of String) = RigheLibretto(Testo)
        For R As Integer = 0 To Righe.Count - 1
            Dim Tipo As String = TipoRiga(Righe(R))
            If Tipo = "" OrElse InStr(Tipi, Tipo) = 0 Then Continue For
            Dim Campi() As String = Split(Righe(R), "|")
            Dim Ultimo As Integer = If(Tipo = "3" OrElse Tipo = "7", UBound(Campi), 1)
            For C As Integer = 1 To Ultimo
                If Nuovi.ContainsKey(Campi(C)) Then Campi(C) = Nuovi(Campi(C))
            Next
            Righe(R) = Join(Campi, "|")
        Next
        Return UnisciRighe(Righe)
    End Function

    ''' <summary>
    ''' The first new name of Nuovi that another point of the booklet already bears (one that is
    ''' not renamed itself), or that two points would share; "" when there is none.
    ''' </summary>
    Public Function NomeGiaPresente(Testo As String, Nuovi As Dictionary(Of String, String)) As String
        Dim Presenti As List(Of String) = NomiPunti(Testo, "12458")
        Dim Visti As New List(Of String)
        For Each Coppia In Nuovi
            If Visti.Contains(Coppia.Value) OrElse (Presenti.Contains(Coppia.Value) AndAlso Not Nuovi.ContainsKey(Coppia.Value)) Then Return Coppia.Value
            Visti.Add(Coppia.Value)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Adds rows 8 ("8|name|north|east|quota|description|") after the booklet's last row 8, else
    ''' before the census model and the proposal, else at the end. A point that already has its
    ''' row 8 is not added again. Gives the number of rows added.
    ''' </summary>
    Public Function AggiungiRighe8(ByRef Testo As String, Nuove As IEnumerable(Of String)) As Integer
        Dim Righe As List(Of String) = RigheLibretto(Testo)
        Dim Presenti As List(Of String) = NomiPunti(Testo, "8")
        Dim Dove As Integer = Righe.FindLastIndex(Function(r) TipoRiga(r) = "8") + 1
        If Dove = 0 Then
            Dove = Righe.FindIndex(AddressOf InizioCensuarioOProposta)
            If Dove < 0 Then Dove = Righe.Count
        End If
        Dim Aggiunte As Integer = 0
        For Each Riga As String In Nuove
            Dim Nome As String = Split(Riga, "|")(1)
            If Presenti.Contains(Nome) Then Continue For
            Presenti.Add(Nome)
            Righe.Insert(Dove + Aggiunte, Riga)
            Aggiunte += 1
        Next
        Testo = UnisciRighe(Righe)
        Return Aggiunte
    End Function

    ''' <summary>
    ''' The rows 8 ticked in a dialog's list, added to the main window's booklet; False, with a
    ''' message, when none is ticked.
    ''' </summary>
    Public Function AggiungiPuntiScelti(Lista As CheckedListBox) As Boolean
        If Lista.CheckedItems.Count = 0 Then
            MsgBox("Nessun punto selezionato!")
            Return False
        End If
        Dim Testo As String = Form1.TextBox1.Text
        AggiungiRighe8(Testo, Lista.CheckedItems.Cast(Of String)())
        Form1.TextBox1.Text = Testo
        Form1.TextBox1.SelectionStart = 0
        Return True
    End Function

    ''' <summary>True for a whole number written in digits only ("007").</summary>
    Public Function NumeroIntero(Testo As String) As Boolean
        Return Trim(Testo) <> "" AndAlso Trim(Testo).All(AddressOf Char.IsDigit)
    End Function

    ''' <summary>The number Da plus Passo, as wide as Da ("007" and 3 give "010").</summary>
    Public Function NumeroProgressivo(Da As String, Passo As Integer) As String
        Return CStr(CLng(Trim(Da)) + Passo).PadLeft(Len(Trim(Da)), "0"c)
    End Function

    ''' <summary>A number written with a point as the booklet writes it, or Nothing.</summary>
    Public Function LeggiNumero(Testo As String) As Double?
        Dim Valore As Double
        If Double.TryParse(Trim(Testo), NumberStyles.Float, CultureInfo.InvariantCulture, Valore) Then Return Valore
        Return Nothing
    End Function

End Module
