Imports System.IO
Imports UglyToad.PdfPig
Imports UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor

''' <summary>
''' The booklet's text taken apart: its sections, the fields of rows 0 and 9, a public Pregeo
''' booklet, and the checks that Verifiche su Libretto reports.
''' </summary>
Public Module ModuliStringheTXT

    ''' <summary>
    ''' Splits LibrettoSplit.Libretto into its sections by row type: 0, 9, 3 (traverses), 1 and 2,
    ''' 4 and 5, 7, the report (from "***** Relazione"), 8, the census model (from
    ''' "6|Dati per ag") and the proposal (from the first 6|PARTICELLA| or 6|DITTA| row). A row
    ''' of type 6, or of no type, stays in the section it stands in. Tagged rows (6|&lt;) are left
    ''' out: they live in LibrettoSplit. Each row keeps its CrLf, so the sections joined in that
    ''' order give the booklet back.
    ''' </summary>
    Public Sub EsplodiLibretto()
        With LibrettoSplit
            .RigaZero = "" : .RigaNove = "" : .Poligonali = "" : .Riga12 = "" : .Riga45 = ""
            .Riga7 = "" : .Relazione = "" : .Riga8 = "" : .Censuario = "" : .Proposta = ""

            Dim Righe() As String = Split(Replace(.Libretto, vbCrLf, vbLf), vbLf)
            Dim Sezione As String = "0"
            Dim I As Integer
            For I = 0 To UBound(Righe)
                Dim Riga As String = Righe(I)
                ' The piece after the last CrLf is no row.
                If I = UBound(Righe) And Riga = "" Then Exit For
                If InStr(Riga, "6|<") > 0 Then Continue For

                If Sezione = "P" Then
                ElseIf InStr(Riga, "6|PARTICELLA|") > 0 Or InStr(Riga, "6|DITTA|") > 0 Then
                    Sezione = "P"
                ElseIf Sezione = "C" Then
                ElseIf InStr(Riga, "6|Dati per ag") > 0 Then
                    Sezione = "C"
                ElseIf InStr(Riga, "***** Relazione") > 0 Then
                    Sezione = "R"
                Else
                    Select Case Trim(Split(Riga, "|")(0))
                        Case "0" : Sezione = "0"
                        Case "9" : Sezione = "9"
                        Case "3" : Sezione = "3"
                        Case "1", "2" : Sezione = "1"
                        Case "4", "5" : Sezione = "4"
                        Case "7" : Sezione = "7"
                        Case "8" : Sezione = "8"
                    End Select
                End If

                Riga &= vbCrLf
                Select Case Sezione
                    Case "0" : .RigaZero &= Riga
                    Case "9" : .RigaNove &= Riga
                    Case "3" : .Poligonali &= Riga
                    Case "1" : .Riga12 &= Riga
                    Case "4" : .Riga45 &= Riga
                    Case "7" : .Riga7 &= Riga
                    Case "R" : .Relazione &= Riga
                    Case "8" : .Riga8 &= Riga
                    Case "C" : .Censuario &= Riga
                    Case "P" : .Proposta &= Riga
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' True for the row where the survey's rows end: the census model ("6|Dati per ag") or the
    ''' proposal (its first 6|PARTICELLA| or 6|DITTA| row) begins there.
    ''' </summary>
    Public Function InizioCensuarioOProposta(Riga As String) As Boolean
        Return InStr(Riga, "6|Dati per ag") > 0 OrElse InStr(Riga, "6|PARTICELLA|") > 0 OrElse InStr(Riga, "6|DITTA|") > 0
    End Function

    ''' <summary>
    ''' Reads row 0 ("0|date|protocol|comune|foglio|...|SURNAME NAME|title|province|") and row 9
    ''' ("9|...|...|...|...|version|type|instrument|") of the sections that EsplodiLibretto made.
    ''' </summary>
    Public Sub SplitRigaZeroNove()
        With LibrettoSplit
            Dim Zero() As String = Split(Split(.RigaZero & vbCrLf, vbCrLf)(0) & "|||||||||", "|")
            .LibrettoData = Zero(1)
            .LibrettoProtocollo = Zero(2)
            .LibrettoCFComune = Zero(3)
            .LibrettoFoglio = Zero(4)
            ' The technician is "SURNAME NAME": the first word is the surname.
            Dim Tecnico As String = Trim(Zero(6))
            Dim Spazio As Integer = InStr(Tecnico, " ")
            If Spazio > 0 Then
                .TecnicoCognome = Left(Tecnico, Spazio - 1)
                .TecnicoNome = Trim(Mid(Tecnico, Spazio + 1))
            Else
                .TecnicoCognome = Tecnico
                .TecnicoNome = ""
            End If
            .TecnicoQualifica = Zero(7)
            .TecnicoProvincia = Zero(8)

            Dim Nove() As String = Split(Split(.RigaNove & vbCrLf, vbCrLf)(0) & "|||||||||", "|")
            .LibrettoTipologiaPregeo = Nove(6)
        End With
    End Sub

    ''' <summary>
    ''' A public Pregeo booklet: PDF_Modulistica holds its text, or the PDF file itself (Comando),
    ''' whose text PdfPig takes out. Each part follows its marker on a line of its own:
    ''' [TAG LIBRETTO] the booklet's rows, [TAG PROPOSTA] the proposal's rows, [TAG POSSESSORI]
    ''' the owners one a line, [TAG CODICE FISCALE] the technician's tax code, [TAG CODICE
    ''' ESTRATTO] the code of the extract.
    ''' </summary>
    Public Sub EsplodiPDFPubblicoPregeo()
        Dim Testo As String = PDF_Modulistica
        If Left(Testo, 5) = "%PDF-" Then
            Testo = ""
            Using Documento As PdfDocument = PdfDocument.Open(File.ReadAllBytes(Comando))
                For Each Pagina In Documento.GetPages()
                    Testo &= ContentOrderTextExtractor.GetText(Pagina) & vbLf
                Next
            End Using
        End If

        PDF_TempLibretto = "" : PDF_Proposta = "" : PDF_Possessori = ""
        PDF_CodiceFiscale = "" : PDF_CodiceEstratto = ""
        Dim Parte As String = ""
        For Each Riga As String In Split(Replace(Testo, vbCr, ""), vbLf)
            Riga = Trim(Riga)
            If Riga.StartsWith("[TAG ") And Riga.EndsWith("]") Then
                Parte = UCase(Mid(Riga, 6, Len(Riga) - 6))
            ElseIf Riga <> "" Then
                Select Case Parte
                    Case "LIBRETTO" : PDF_TempLibretto &= Riga & vbCrLf
                    Case "PROPOSTA" : PDF_Proposta &= Riga & vbCrLf
                    Case "POSSESSORI" : PDF_Possessori &= Riga & vbCrLf
                    Case "CODICE FISCALE" : PDF_CodiceFiscale &= Riga
                    Case "CODICE ESTRATTO" : PDF_CodiceEstratto &= Riga
                End Select
            End If
        Next
        ' CaricaPDF adds the last line break to the owners itself.
        If PDF_Possessori.EndsWith(vbCrLf) Then PDF_Possessori = Left(PDF_Possessori, Len(PDF_Possessori) - 2)
    End Sub

    ''' <summary>
    ''' Checks the booklet loaded (Libretto) row by row and writes what it finds into
    ''' TEMP\Report.TXT: rows 0 and 9 at the head, the date and protocol of row 0 as
    ''' Salva - Elabora demands them, observations with no station before them, rows of no type.
    ''' </summary>
    Public Sub VerificheSuLibretto()
        Dim Rapporto As String = "Verifiche su Libretto" & vbCrLf & NomeLibretto & vbCrLf & vbCrLf
        Dim Errori As Integer = 0
        Dim Righe() As String = Split(Replace(Libretto & "", vbCrLf, vbLf), vbLf)
        Dim Stazioni As Integer = 0, Osservazioni As Integer = 0
        Dim I As Integer

        Dim Segnala = Sub(Numero As Integer, Testo As String)
                          Rapporto &= "Riga " & Numero & ": " & Testo & vbCrLf
                          Errori += 1
                      End Sub

        If Trim(Righe(0)) = "" OrElse Val(Righe(0)) <> 0 OrElse Left(Righe(0), 2) <> "0|" Then
            Segnala(1, "il Libretto non inizia con la riga 0")
        Else
            Dim Zero() As String = Split(Righe(0) & "|||", "|")
            If Len(Zero(1)) <> 8 OrElse Not IsNumeric(Zero(1)) Then Segnala(1, "data errata " & Zero(1))
            If Zero(2) = "" OrElse Left(Zero(2), 1) = "0" OrElse Len(Zero(2)) > 8 OrElse Zero(2).Any(Function(c) Not Char.IsDigit(c)) Then
                Segnala(1, "protocollo errato " & Zero(2))
            End If
        End If
        If UBound(Righe) < 1 OrElse Left(Righe(1), 2) <> "9|" Then Segnala(2, "manca la riga 9 dopo la riga 0")

        For I = 0 To UBound(Righe)
            Dim Riga As String = Righe(I)
            If Trim(Riga) = "" Then Continue For
            ' The census model and the proposal that follow are no survey rows.
            If InStr(Riga, "6|Dati per ag") > 0 Then Exit For
            Dim Tipo As String = Trim(Split(Riga, "|")(0))
            If InStr(Riga, "|") = 0 OrElse Len(Tipo) <> 1 OrElse Not Char.IsDigit(Tipo(0)) Then
                Segnala(I + 1, "riga senza tipo: " & Riga)
                Continue For
            End If
            If Tipo = "1" Then Stazioni += 1
            If Tipo = "2" Then
                Osservazioni += 1
                If Stazioni = 0 Then Segnala(I + 1, "osservazione senza stazione: " & Riga)
            End If
            If InStr(Riga, "AGG.IN AUTOM.I CAMPI: QUOTA") > 0 Then Segnala(I + 1, "descrizione errata nella riga 8 altimetrica")
        Next

        Rapporto &= vbCrLf & "Stazioni: " & Stazioni & vbCrLf & "Osservazioni: " & Osservazioni & vbCrLf
        Rapporto &= IIf(Errori = 0, "Nessun errore trovato.", "Errori trovati: " & Errori) & vbCrLf
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo & "\TEMP\Report.TXT", Rapporto, False, System.Text.Encoding.ASCII)
    End Sub

End Module
