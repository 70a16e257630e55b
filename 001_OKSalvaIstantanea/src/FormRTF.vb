Imports System.IO
Imports System.Drawing.Drawing2D

Public Class FormRTF

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        RoutineComuni.ScattaUnaFoto()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ApriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriToolStripMenuItem.Click
        Using openFileDialog As New OpenFileDialog()
            openFileDialog.Title = "Seleziona il file RTF da aprire"
            openFileDialog.Filter = "File Rich Text (*.rtf)|*.rtf|Tutti i file (*.*)|*.*"
            openFileDialog.DefaultExt = "rtf"
            If openFileDialog.ShowDialog() = DialogResult.OK Then
                Try
                    ' RichText mode throws if the chosen file is not RTF, which is possible
                    ' through the "Tutti i file" filter. The Catch turns that into the error
                    ' message.
                    RichTextBox1.LoadFile(openFileDialog.FileName, RichTextBoxStreamType.RichText)
                    MessageBox.Show("File aperto con successo!", "Apri", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Errore durante l'apertura del file: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub

    ' Metodo per salvare il contenuto del RichTextBox in un file RTF
    Private Sub SalvaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaToolStripMenuItem.Click

        Dim nomefile As String = "RTF"

        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Title = "Salva il documento come..."
            saveFileDialog.Filter = "File Rich Text (*.rtf)|*.rtf|Tutti i file (*.*)|*.*"
            saveFileDialog.DefaultExt = "rtf"
            ' Together with DefaultExt, this suggests RTF.rtf as the name. SaveFileDialog asks
            ' before overwriting an existing file by default.
            saveFileDialog.FileName = nomefile
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Try
                    RichTextBox1.SaveFile(saveFileDialog.FileName, RichTextBoxStreamType.RichText)
                    MessageBox.Show("File salvato con successo!", "Salvataggio", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Errore durante il salvataggio: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub

    ' Gestore evento per la selezione del colore
    Private Sub ColoreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColoreToolStripMenuItem.Click
        Using colorDialog As New ColorDialog()
            ' The dialog opens on the selection's current colour. Cancel leaves the colour
            ' unchanged.
            colorDialog.Color = RichTextBox1.SelectionColor
            If colorDialog.ShowDialog() = DialogResult.OK Then
                RichTextBox1.SelectionColor = colorDialog.Color
            End If
        End Using
    End Sub

    ' Gestore evento per applicare/rimuovere il grassetto
    Private Sub GrassettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrassettoToolStripMenuItem.Click
        ' SelectionFont is Nothing when the selection mixes several fonts. In that case the toggle
        ' does nothing.
        If RichTextBox1.SelectionFont IsNot Nothing Then
            Dim currentFont As Font = RichTextBox1.SelectionFont
            Dim newFontStyle As FontStyle
            If currentFont.Bold Then
                ' "And Not" clears only the Bold bit, so italic and underline survive.
                newFontStyle = currentFont.Style And Not FontStyle.Bold
            Else
                newFontStyle = currentFont.Style Or FontStyle.Bold
            End If
            RichTextBox1.SelectionFont = New Font(currentFont, newFontStyle)
        End If
    End Sub

    ' Gestore evento per applicare/rimuovere il corsivo
    Private Sub CorsivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorsivoToolStripMenuItem.Click
        If RichTextBox1.SelectionFont IsNot Nothing Then
            Dim currentFont As Font = RichTextBox1.SelectionFont
            Dim newFontStyle As FontStyle
            If currentFont.Italic Then
                ' Clears only the Italic bit and keeps the other styles.
                newFontStyle = currentFont.Style And Not FontStyle.Italic
            Else
                newFontStyle = currentFont.Style Or FontStyle.Italic
            End If
            RichTextBox1.SelectionFont = New Font(currentFont, newFontStyle)
        End If
    End Sub

    ' Gestore evento per applicare/rimuovere la sottolineatura
    Private Sub SottolineatoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SottolineatoToolStripMenuItem.Click
        If RichTextBox1.SelectionFont IsNot Nothing Then
            Dim currentFont As Font = RichTextBox1.SelectionFont
            Dim newFontStyle As FontStyle
            If currentFont.Underline Then
                ' Clears only the Underline bit and keeps the other styles.
                newFontStyle = currentFont.Style And Not FontStyle.Underline
            Else
                newFontStyle = currentFont.Style Or FontStyle.Underline
            End If
            RichTextBox1.SelectionFont = New Font(currentFont, newFontStyle)
        End If
    End Sub

    ' Gestore evento per il comando "Taglia"
    Private Sub TagliaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TagliaToolStripMenuItem.Click
        RichTextBox1.Cut()
    End Sub

    ' Gestore evento per il comando "Copia"
    Private Sub CopiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaToolStripMenuItem.Click
        RichTextBox1.Copy()
    End Sub

    ' Gestore evento per il comando "Incolla"
    Private Sub IncollaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaToolStripMenuItem.Click
        RichTextBox1.Paste()
    End Sub

    ' Gestore evento per il comando "Annulla"
    Private Sub AnnullaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnullaToolStripMenuItem.Click
        RichTextBox1.Undo()
    End Sub

    ' Gestore evento per il comando "Stampa"

    Private Sub StampaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaToolStripMenuItem.Click
        Try
            ' Percorso della cartella temporanea
            Dim tempFolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            ' The folder sits under Documents. Every print overwrites the same pippo.rtf there.
            tempFolderPath = Path.Combine(tempFolderPath, "OK_Geo", "TEMP")

            ' Verifica se la cartella esiste, se non esiste la crea
            If Not Directory.Exists(tempFolderPath) Then
                ' CreateDirectory also creates OK_Geo if it is missing.
                Directory.CreateDirectory(tempFolderPath)
            End If

            ' Percorso completo del file RTF in TEMP
            Dim rtfPath As String = Path.Combine(tempFolderPath, "pippo.rtf")

            ' Salva il contenuto della RichTextBox in formato RTF
            RichTextBox1.SaveFile(rtfPath, RichTextBoxStreamType.RichText)

            ' Nome della "stampante" virtuale PDF installata sul sistema
            Dim pdfPrinterName As String = "Microsoft Print to PDF"

            ' Avvia un processo per inviare il file RTF alla stampante PDF
            Dim startInfo As New ProcessStartInfo()
            startInfo.FileName = rtfPath
            startInfo.Verb = "PrintTo"
            ' The printer name is quoted because it contains spaces. The PrintTo verb hands it to
            ' whatever program is registered for .rtf files. If that program offers no such verb,
            ' Process.Start throws and the Catch below reports it.
            startInfo.Arguments = String.Format("""{0}""", pdfPrinterName)
            startInfo.CreateNoWindow = True
            startInfo.WindowStyle = ProcessWindowStyle.Hidden

            Using printProcess As Process = Process.Start(startInfo)
                ' WaitForExit returns False after 8000 ms but does not stop the process. The
                ' completion message is shown either way, also when a program already running
                ' takes the file and Start gives no process.
                If printProcess IsNot Nothing Then printProcess.WaitForExit(8000) ' Timeout di 8 secondi
            End Using

            ' Mostra il messaggio di completamento con il percorso del file RTF salvato
            MessageBox.Show($"File salvato con successo in:{Environment.NewLine}{rtfPath}{Environment.NewLine}{Environment.NewLine}Inviato alla stampante PDF di Windows.", "Operazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Gestisce eventuali errori e mostra un messaggio appropriato
            MessageBox.Show("Errore durante il salvataggio o la stampa: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Gestore evento per allineare al centro
    Private Sub CentroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CentroToolStripMenuItem.Click
        If RichTextBox1 IsNot Nothing Then
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        End If
    End Sub

    ' Gestore evento per allineare a destra
    Private Sub DestraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DestraToolStripMenuItem.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    ' Gestore evento per allineare a sinistra
    Private Sub SinistraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SinistraToolStripMenuItem.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
    End Sub


    ' Gestore evento per il comando "Abbassa immagine" (Abbassa immagine e testo successivo)

    Private Sub AbbassaImmagineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbbassaImmagineToolStripMenuItem.Click
        AbbassaSelezione()
    End Sub

    Private Sub FontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontToolStripMenuItem.Click
        Using fontDialog As New FontDialog()
            ' With a mixed-font selection, the dialog opens on its own default font instead.
            If RichTextBox1.SelectionFont IsNot Nothing Then
                fontDialog.Font = RichTextBox1.SelectionFont
            End If
            If fontDialog.ShowDialog() = DialogResult.OK Then
                RichTextBox1.SelectionFont = fontDialog.Font
            End If
        End Using
    End Sub


    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
    End Sub

    Private Sub RichTextBox1_Click(sender As Object, e As EventArgs) Handles RichTextBox1.Click
    End Sub

    Private Sub RichTextBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseClick
    End Sub


    Private Sub RichTextBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseDown
        ' A right-click reuses the File drop-down as a context menu.
        If e.Button = MouseButtons.Right Then
            ' Mostra il menu FILE quando si clicca con il tasto destro
            FILEToolStripMenuItem.DropDown.Show(RichTextBox1, e.Location)
        End If
    End Sub

    Private Sub SelezionaTuttoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelezionaTuttoToolStripMenuItem.Click
        RichTextBox1.SelectAll()

    End Sub
    Private Sub DimensioniImmagineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DimensioniImmagineToolStripMenuItem.Click

        Dim newWidth As Integer = 300 ' Nuova larghezza in pixel
        Dim newHeight As Integer = 200 ' Nuova altezza in pixel

        ' This relies on Copy putting the current selection on the clipboard. If the selection
        ' holds only text, ContainsImage is false and the warning is shown instead.
        RichTextBox1.Copy() ' Copia l'immagine dalla RichTextBox negli appunti

        If Clipboard.ContainsImage() Then
            ' Recupera l'immagine dalla Clipboard
            Dim img As Image = Clipboard.GetImage()

            ' Crea una nuova immagine con dimensioni ridimensionate
            Dim resizedImg As New Bitmap(newWidth, newHeight)
            Using g As Graphics = Graphics.FromImage(resizedImg)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(img, 0, 0, newWidth, newHeight)
            End Using

            ' Ripristina l'immagine ridimensionata negli appunti
            Clipboard.SetImage(resizedImg)

            ' Incolla l'immagine ridimensionata nella RichTextBox
            RichTextBox1.Paste()

            ' Pulisce gli appunti dopo l'uso
            Clipboard.Clear()

            img.Dispose() ' Rilascia l'immagine originale
            resizedImg.Dispose()
        Else
            MessageBox.Show("Seleziona prima l'immagine all'interno della RichTextBox.", "Nessuna immagine selezionata", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub FormRTF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        ' Alignment is set first so the three inserted lines are centred. Every new window starts
        ' this way.
        AbbassaSelezione()
    End Sub
    ''' <summary>
    ''' This always inserts at the very start of the document, not at the caret or the current
    ''' selection.
    ''' </summary>
    Public Sub AbbassaSelezione()
        ' Posiziona il cursore all'inizio dell'immagine o della selezione
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0

        ' Inserisce tante righe vuote prima della posizione del cursore
        Dim numeroDiRighe As Integer = 3 ' Numero di righe da inserire
        Dim righeVuote As String = ""
        ' Three Environment.NewLine strings; the box keeps each as a single character.
        For i As Integer = 1 To numeroDiRighe
            righeVuote += Environment.NewLine
        Next

        ' Inserisce le righe vuote prima dell'immagine o della selezione
        RichTextBox1.SelectedText = righeVuote

        ' Sposta il cursore dopo le righe inserite
        RichTextBox1.SelectionStart = numeroDiRighe
    End Sub

    Private Sub ImportaImmagineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaImmagineToolStripMenuItem.Click
        Using openFileDialog As New OpenFileDialog()
            openFileDialog.Filter = "Immagini (*.jpg;*.jpeg;*.png;*.bmp)|*.jpg;*.jpeg;*.png;*.bmp"

            If openFileDialog.ShowDialog() = DialogResult.OK Then
                Try
                    ' Image.FromFile keeps the file locked until it is disposed. The Using
                    ' releases it once the scaled copy has been drawn.
                    Using originalImage As Image = Image.FromFile(openFileDialog.FileName)
                        Dim maxWidth As Integer = 400 ' Larghezza massima desiderata
                        Dim scaledWidth As Integer = originalImage.Width
                        Dim scaledHeight As Integer = originalImage.Height

                        ' Ridimensiona solo se l'immagine è più grande della larghezza massima
                        If originalImage.Width > maxWidth Then
                            scaledWidth = maxWidth
                            ' Keeps the aspect ratio when shrinking. For example, 1200×900 becomes
                            ' 400×300 (900 × 400 / 1200 = 300).
                            scaledHeight = CInt((originalImage.Height * maxWidth) / originalImage.Width)
                        End If

                        ' The image is redrawn onto a new bitmap, and that bitmap is what goes to
                        ' the clipboard. Its DPI is fixed at 96 whatever the source file says.
                        Using scaledImage As New Bitmap(scaledWidth, scaledHeight)
                            ' Imposta la risoluzione orizzontale e verticale desiderata
                            scaledImage.SetResolution(96, 96) ' Risoluzione di 96 DPI

                            Using graphics As Graphics = Graphics.FromImage(scaledImage)
                                ' Disegna l'immagine ridimensionata senza cambiare la risoluzione
                                graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                                graphics.DrawImage(originalImage, 0, 0, scaledWidth, scaledHeight)
                            End Using

                            ' Copia l'immagine ridimensionata negli appunti
                            Clipboard.SetImage(scaledImage)

                            ' Incolla l'immagine ridimensionata nella RichTextBox senza float centrale
                            RichTextBox1.Paste()

                            ' Cancella gli appunti
                            Clipboard.Clear()
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Errore: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Button2 (No) is the default, so pressing Enter does not wipe the document.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' Mostra un messaggio di conferma prima di azzerare la RichTextBox
        Dim risultato As DialogResult = MessageBox.Show("Sei sicuro di voler cancellare tutto il contenuto? L'azione non è annullabile.", "Conferma Azzeramento", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If risultato = DialogResult.Yes Then
            RichTextBox1.Clear()
            ' Clear also drops paragraph formatting, so centring is set again to match the state
            ' after Load.
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        End If
    End Sub

End Class
