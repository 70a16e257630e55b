' Loads booklet text into TextBox1 from a .DAT file, a .TXT file or the clipboard, and writes it
' out either as a filtered .DAT chosen by the user or into the TEMP folder under CartellaOK_Geo.
' The TEMP path runs ToolStripButton10_Click, then SalPregeo, which rebuilds the booklet, splits
' it and validates it, then checks ContinuaSiNo before SalvaTecnicoInPregeoINI and
' SalvaElaboraConPregeo run. LibrettoSplit is the shared state those steps fill and this code
' reads. Logato = 10 stops both save paths.
Imports System.Text

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Sub SalvaElaboraConPregeo()

		' Returns silently here; ToolStripButton10_Click checks the same value first and shows the
		' demo message.
		If Logato = 10 Then
			Exit Sub
		End If


		Dim Cosa As String, Cont As Long, SenzaEtichette As String

		SenzaEtichette = ""

		With LibrettoSplit

			If .Libretto = "" Then
				MsgBox("Svegliaaaaaaaa... Il Libretto è vuoto!!!")
				Exit Sub
			End If

#Disable Warning BC42016 ' Conversione implicita da 'Generic.IEnumerable(Of Char)' a 'Object'.
			Dim Matr As Object = Split(.Libretto, vbNewLine)
#Enable Warning BC42016 ' Conversione implicita da 'Generic.IEnumerable(Of Char)' a 'Object'.


			SenzaEtichette = ""
			' The loop stops at UBound - 1, so the piece after the last line break is skipped;
			' when the booklet ends with a line break that piece is empty.
			For Cont = 0 To UBound(Matr) - 1
				' Rows containing "6|<" are left out of SenzaEtichette, whose first row supplies
				' the .dat name below.
				If InStr(Matr(Cont), "6|<") < 1 Then
					SenzaEtichette &= Matr(Cont) & vbNewLine
				End If
			Next Cont


			' If no extract is named and the type isn't CM, the user may pick one through
			' OK_Estratti.exe. "N" marks a refusal or a missing result file. A CM booklet always
			' ends with an empty name.
			If .EstrattoNome = "" Then
				If .LibrettoTipologiaPregeo <> "CM" Then
					If MsgBox("Vuoi associare un Estratto al Libretto?", vbYesNo) = vbYes Then
						' The old result file is deleted first so that a file left by an earlier
						' run is not read as this run's choice.
						If Dir(CartellaOK_Geo + "\TEMP\ESTRATTOASSOCIATO.txt") <> "" Then
							Kill(CartellaOK_Geo + "\TEMP\ESTRATTOASSOCIATO.txt")
						End If
						Dim pro As Process

						pro = Process.Start(Application.StartupPath + "\OK_Estratti.exe", "ASSOCIA")

						' Waiting is needed because the result file is only checked after the tool
						' has closed.
						pro.WaitForExit()
						pro.Dispose()

						If Dir(CartellaOK_Geo + "\TEMP\ESTRATTOASSOCIATO.txt") <> "" Then
							Dim EstrattoScelto As String = My.Computer.FileSystem.ReadAllText(CartellaOK_Geo + "\TEMP\ESTRATTOASSOCIATO.txt")
							' The file holds a path; only its upper-cased file name is kept.
							Cosa = UCase(System.IO.Path.GetFileName(EstrattoScelto))
						Else
							Cosa = "N"
						End If
						.EstrattoNome = Cosa
					Else
						.EstrattoNome = "N"
					End If
				End If
			ElseIf .LibrettoTipologiaPregeo = "CM" Then
				.EstrattoNome = ""
			End If

			' The wildcard also deletes ESTRATTOASSOCIATO.txt, which has already been read above.
			If Dir(CartellaOK_Geo + "\TEMP\*.txt") <> "" Then
				Kill(CartellaOK_Geo + "\TEMP\*.txt")
			End If

			' Overwrites the file, using the system's default code page.
			My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\TEMP\IMPORTA_LIBRETTO.TXT", .SoloLibretto, False, Encoding.Default)

			Dim Righe As Object = Split(SenzaEtichette, vbNewLine)
			Dim Campi As Object = Split(Righe(0), "|")

			' Takes characters 7 and 8 of field 1 of the first kept row, followed by field 2. For
			' example, "XXXXXX45" and "123" give "45123". That row needs at least three "|"
			' fields.
			.NomeLibrettoDat = Mid(Campi(1), 7, 2) & Campi(2)

		End With

		' Runs after the fields above are set, so it sees the new NomeLibrettoDat and
		' EstrattoNome.
		SalvaLibrettoInPregeo()

		TextBox1.SelectionStart = Len(TextBox1.Text)
		TextBox1.SelectionLength = 0

	End Sub

	Private Sub ToolStripButton10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton10.Click

		If Logato = 10 Then
			MsgBox("Versione Demo!")
			Exit Sub
		End If

		SalPregeo()

		' ContinuaSiNo stays -1 unless SalPregeo passed every check.
		If ContinuaSiNo = -1 Then
			Exit Sub
		End If

		SalvaTecnicoInPregeoINI()

		SalvaElaboraConPregeo()

	End Sub

	Sub SalPregeo()


		If Logato = 10 Then
			Exit Sub
		End If


		' These three calls fill LibrettoSplit, so they must run before any of its fields are
		' read.
		RicomponiLibretto()


		EsplodiLibretto()

		SplitRigaZeroNove()

		' Starts as failed; only the end of the checks sets it to 1, so every early Exit Sub
		' leaves it at -1.
		ContinuaSiNo = -1

		With LibrettoSplit

			'Data

			Dim Data As String
			Dim Cont As Long

			Data = .LibrettoData
			' Only the length of the date is checked: at least 8 characters.
			If Len(Data) < 8 Then
				MsgBox("Data errata! " & vbNewLine & vbNewLine &
					   .LibrettoData & vbNewLine & vbNewLine &
					   "Correggere e ripetere l'operazione!")
				Exit Sub
			End If

			'Protocollo

			Data = .LibrettoProtocollo

			' An empty protocol passes this test, because Mid gives "", and is caught by the next
			' one.
			If Mid(Data, 1, 1) = "0" Then
				MsgBox("Il protocollo non può iniziare con 0")
				Exit Sub
			End If

			If Trim$(Data) = "" Then

				MsgBox("Protocollo mancante!")
				Exit Sub

			End If

			Dim Cifre As String = "1234567890"

			' Each character must be a digit. For example, "12A4" stops at the third character,
			' and " 12" fails on its space.
			For Cont = 1 To Len(Data)
				If InStr(Cifre, Mid(Data, Cont, 1)) < 1 Then
					MsgBox("Protocollo errato! Deve essere un numero!")
					Exit Sub
				End If
			Next Cont

			' For example, "123456789" has 9 digits and is rejected.
			If Len(Data) > 8 Then
				MsgBox("Protocollo max lunghezza 8 caratteri!")
				Exit Sub
			End If

			If .LibrettoTipologiaPregeo = "CM" Then
				.EstrattoNome = ""
			End If
			' Names longer than 33 characters are rejected.
			If Len(.EstrattoNome) > 33 Then
				MsgBox("Lunghezza nome estratto superiore a 29 caratteri!" + vbNewLine + .EstrattoNome)
				Exit Sub
			End If

			If InStr(.EstrattoNome, " ") > 0 Then
				MsgBox("Sono presenti spazi nel nome dell'estratto!" + vbNewLine + .EstrattoNome)
				Exit Sub
			End If

			' Any booklet containing this text is rejected.
			If InStr(.Libretto, "AGG.IN AUTOM.I CAMPI: QUOTA") <> 0 Then
				MsgBox("Errore di Descrizione nelle righe 8 Altimetriche!" + vbNewLine + "AGG.IN AUTOM.I CAMPI: QUOTA")
				Exit Sub
			End If


			ContinuaSiNo = 1

		End With

	End Sub

	Private Sub ToolStripButton13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton13.Click

		RicomponiLibretto()

		Form6.ShowDialog()

		' Runs after the modal Form6 closes, so it reads the booklet as left by that form.
		EstraiDatiDaLibretto()

	End Sub

	Private Sub ToolStripButton12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton12.Click

		Form5.ShowDialog()

	End Sub

	Sub SalvaConNome()

		If Logato = 10 Then
			MsgBox("Versione Demo!")
			Exit Sub
		End If

		Dim Vettore As Object, Cont As Integer, Cosa As String, Percorso As String, Nuovo As String = Nothing, seg As DialogResult

		Cosa = TextBox1.Text
		If Trim(Cosa) = "" Then
			MsgBox("Occio!" & vbNewLine & "Non è presente nessun Libretto!")
			Exit Sub
		End If
		' The last row is ended too, so that the loop below, which stops before the piece after the
		' last line break, keeps it.
		If Not Cosa.EndsWith(vbNewLine) Then Cosa &= vbNewLine

#Disable Warning BC42016 ' Conversione implicita da 'Generic.IEnumerable(Of Char)' a 'Object'.
		' The loop below ends at UBound - 1, which is why a trailing line break was added to Cosa
		' above.
		Vettore = Split(Cosa, vbNewLine)
#Enable Warning BC42016 ' Conversione implicita da 'Generic.IEnumerable(Of Char)' a 'Object'.

		For Cont = 0 To UBound(Vettore) - 1

#Disable Warning BC42016 ' Conversione implicita da 'Generic.IEnumerable(Of Char)' a 'Object'.
			' A row is dropped if it contains any one of these six tags.
			If InStr(Vettore(Cont), "<EMP>") <= 0 And
			   InStr(Vettore(Cont), "<FIS>") <= 0 And
			   InStr(Vettore(Cont), "<ISC>") <= 0 And
			   InStr(Vettore(Cont), "<MAI>") <= 0 And
			   InStr(Vettore(Cont), "<TEL>") <= 0 And
				InStr(Vettore(Cont), "<INT>") <= 0 Then
#Enable Warning BC42016 ' Conversione implicita da 'Generic.IEnumerable(Of Char)' a 'Object'.

				' Nuovo starts as Nothing; in the &= concatenation it counts as an empty string.
				Nuovo &= Vettore(Cont) & vbNewLine
			End If

		Next Cont

		Dim sav As New SaveFileDialog

		sav.Filter = "DAT files (*.DAT)|*.DAT|All files (*.*)|*.*"
		sav.FilterIndex = 1
		sav.RestoreDirectory = False

		seg = sav.ShowDialog

		If seg = Windows.Forms.DialogResult.OK Then
			Percorso = sav.FileName
		Else
			Exit Sub
		End If

		' ASCII encoding writes any non-ASCII character as "?".
		My.Computer.FileSystem.WriteAllText(Percorso, Nuovo, False, Encoding.ASCII)

		TextBox1.SelectionStart = Len(TextBox1.Text)
		TextBox1.SelectionLength = 0

	End Sub

	Private Sub ToolStripButton16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton16.Click

		SalvaConNome()

	End Sub

	Private Sub ToolStripButton17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton17.Click

		CaricaPDF()

	End Sub

	Private Sub ToolStripButton18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton18.Click

		LibrettoDaFileDat()

	End Sub

	Sub LibrettoDaFileDat()

		Dim ricerca As New OpenFileDialog

		ricerca.Filter = "DAT files (*.DAT)|*.DAT|All files (*.*)|*.*"
		ricerca.FilterIndex = 1
		ricerca.RestoreDirectory = False

		Dim Segnale As DialogResult = ricerca.ShowDialog

		If Segnale = Windows.Forms.DialogResult.OK Then
			' Comando is a shared field, so the chosen path stays on the form after this call.
			Comando = ricerca.FileName
		Else
			Exit Sub
		End If
		TextBox1.Text = My.Computer.FileSystem.ReadAllText(Comando)

		EstraiDatiDaLibretto()

		TextBox1.SelectionStart = Len(TextBox1.Text)

	End Sub

	Private Sub ToolStripButton19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton19.Click

		LibrettoDaFileTXT()

	End Sub

	Sub LibrettoDaFileTXT()

		Dim ricerca As New OpenFileDialog

		ricerca.Filter = "TXT files (*.TXT)|*.TXT|All files (*.*)|*.*"
		ricerca.FilterIndex = 1
		ricerca.RestoreDirectory = False

		Dim seg As DialogResult = ricerca.ShowDialog

		If seg = Windows.Forms.DialogResult.OK Then
			Comando = ricerca.FileName
		Else
			Exit Sub
		End If
		Dim Cosa As String = My.Computer.FileSystem.ReadAllText(Comando)

		'Verifica che non sia libretto pubblico Pregeo
		If InStr(Cosa, "[TAG") > 0 Then
			PDF_Modulistica = Cosa
			EsplodiPDFPubblicoPregeo()
			TextBox1.Text = PDF_TempLibretto
		Else
			TextBox1.Text = Cosa
		End If

		EstraiDatiDaLibretto()

		TextBox1.SelectionStart = Len(TextBox1.Text)

	End Sub

	Private Sub ToolStripButton20_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton20.Click

		If Not Clipboard.ContainsText Then
			MsgBox("Non sono presenti testi nella Clipboard.")
			Exit Sub
		End If

		' Unlike the file loaders, this does not call EstraiDatiDaLibretto.
		TextBox1.Text = Clipboard.GetText()

		TextBox1.SelectionStart = Len(TextBox1.Text)

	End Sub

	Private Sub FileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileToolStripMenuItem.Click

	End Sub

End Class
