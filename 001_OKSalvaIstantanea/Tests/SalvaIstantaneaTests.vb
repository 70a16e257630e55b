Imports System.Drawing.Imaging
Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' OK_SalvaIstantanea's own windows at work: Form1's entries, GestioneBackup and
''' FormRTF as the program joins them, on pictures made here.
''' </summary>
Public Class SalvaIstantaneaTests

    ''' <summary>
    ''' The tests' own data folder under the system temp; the shared constructor points
    ''' CartellaOK_Geo at it, so every window and routine reads and writes here instead of
    ''' Documents\OK_Geo.
    ''' </summary>
    Private Shared ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "OKSalvaIstantanea.Tests")
    ''' <summary>
    ''' The folder that ScattaUnaFoto and Salva immagine write into and that GestioneBackup lists;
    ''' CreaCartellaOK_Geo makes it, so its files can be counted before any picture exists.
    ''' </summary>
    Private Shared ReadOnly Archivio As String = Path.Combine(Cartella, "archivi", "salvaistantanea")

    ''' <summary>
    ''' Runs once, before the first test uses the class; CartellaOK_Geo must be set before
    ''' Principale first shows Form1, because Form1_Load creates the folders and reads the
    ''' configuration from it.
    ''' </summary>
    Shared Sub New()
        RoutineComuni.CartellaOK_Geo = Cartella
        Environment.SetEnvironmentVariable("OK_GEO_CARTELLA", Cartella)
        Environment.SetEnvironmentVariable("OK_GEO_OSPITE_CHIUDI", "1")
        ' Makes temp, TEMP, risorse and archivi\salvaistantanea at once, since some tests write
        ' into risorse or list the archive before any Form1 has loaded.
        CreaCartellaOK_Geo()
    End Sub

    ''' <summary>
    ''' The main window, shown as the program shows it (its Load reads the configuration).
    ''' </summary>
    Private Shared Function Principale() As Form1
        ' The My.Forms default instance is the same Form1 until it is closed; after that, the next
        ' access builds a new one, whose Load reads the configuration again.
        Dim f = Global.OK_SalvaIstantanea.My.MyProject.Forms.Form1
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' A plain red bitmap, so whatever a routine keeps stays Color.Red and whatever it clears shows
    ''' in the alpha alone.
    ''' </summary>
    Private Shared Function Foto(larghezza As Integer, altezza As Integer) As Bitmap
        Dim b As New Bitmap(larghezza, altezza)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.Red)
        End Using
        Return b
    End Function

    <Fact>
    Public Sub Configurazione_ScrittaAllaChiusura_RilettaAllAvvio()
        Dim f = Principale()
        f.ToolStripLabel1.Text = "10" : f.ToolStripLabel3.Text = "20" : f.ToolStripLabel4.Text = "30"
        f.ToolStripDropDownButton1.Text = "40" : f.VisualizzaToolStripMenuItem.Text = "0.5"
        ' Clicking item 2 raises DropDownItemClicked, which copies the item's text into
        ' ToolStripDropDownButton2; the "PNG" expected below is that text.
        f.ToolStripDropDownButton2.DropDownItems(2).PerformClick()
        ' Closing runs FormClosing and so SalvaConfigurazione; the closed default instance is
        ' disposed, so Principale must hand back a new window.
        f.Close()
        Dim g = Principale()
        Assert.NotSame(f, g)
        Assert.Equal({"10", "20", "30", "40", "PNG", "0.5"}, {g.ToolStripLabel1.Text, g.ToolStripLabel3.Text,
            g.ToolStripLabel4.Text, g.ToolStripDropDownButton1.Text, g.ToolStripDropDownButton2.Text, g.VisualizzaToolStripMenuItem.Text})
    End Sub

    <Fact>
    Public Sub CaricaConfigurazione_SenzaFormato_BMP()
        Dim f = Principale()
        ' Only four lines: the format line is missing and BMP is expected in its place, while the
        ' fourth line still sets the bottom margin.
        File.WriteAllLines(Path.Combine(Cartella, "risorse", "OK_GeoIstantanea.TXT"), {"1", "2", "3", "4"})
        CaricaConfigurazione()
        Assert.Equal("4", f.ToolStripDropDownButton1.Text)
        Assert.Equal("BMP", f.ToolStripDropDownButton2.Text)
    End Sub

    <Fact>
    Public Sub ScattaUnaFoto_LaConservaInArchivio()
        Dim Prima As Integer = Directory.GetFiles(Archivio).Length
        ' Emptied first, so ContainsImage can only come from the new picture.
        Clipboard.Clear()
        Principale().ScattaUnaFotoToolStripMenuItem.PerformClick()
        Assert.Equal(Prima + 1, Directory.GetFiles(Archivio).Length)
        Assert.True(Clipboard.ContainsImage())
    End Sub

    <Fact>
    Public Sub Ridimensiona_1001x601_A_800x480()
        Dim f = Principale()
        ' Pregeo.DecoMappa.Immagine reads and writes this same field, so the routine works on this
        ' bitmap.
        Module1.Immagine = Foto(1001, 601)
        f.VisualizzaToolStripMenuItem.Text = "0.8"
        f.RidimensionaToolStripMenuItem.PerformClick()
        ' Val("0.8") gives 0.8; 1001 x 0.8 = 800.8 and 601 x 0.8 = 480.8, so the expected 800 x
        ' 480 means the size is cut to whole pixels, not rounded.
        Assert.Equal(New Size(800, 480), Module1.Immagine.Size)
        Assert.Same(Module1.Immagine, f.PictureBox1.Image)
        Assert.Equal("800 x 480", f.ToolStripLabel2.Text)
    End Sub

    <Fact>
    Public Sub Ridimensiona_ScalaZero_UsaERestaZeroVirgolaOtto()
        Module1.Immagine = Foto(1001, 601)
        ' Set directly, past the menu; 0 must be read as 0.8 and written back, as the second
        ' assertion checks.
        ScalaDiRiduzione = 0
        Ridimensiona()
        Assert.Equal(New Size(800, 480), Module1.Immagine.Size)
        Assert.Equal(0.8, ScalaDiRiduzione)
    End Sub

    <Fact>
    Public Sub EliminaCornice_TieneLInternoDeiMargini()
        Dim f = Principale()
        Module1.Immagine = Foto(800, 600)
        ' Margins of 10 left, 20 top, 30 right and 40 bottom keep x from 10 to 769 (800 - 30 - 1)
        ' and y from 20 to 559 (600 - 40 - 1).
        f.ToolStripLabel1.Text = "10" : f.ToolStripLabel3.Text = "20" : f.ToolStripLabel4.Text = "30" : f.ToolStripDropDownButton1.Text = "40"
        f.EliminaCorniceToolStripMenuItem.PerformClick()
        Dim b As Bitmap = f.PictureBox1.Image
        ' The size is kept: the frame is cleared to transparent, not cut off.
        Assert.Equal(New Size(800, 600), b.Size)
        Assert.Equal("800 x 600", f.ToolStripLabel2.Text)
        ' The corners of the inside keep the picture; the pixel just past each margin is empty.
        For Each p As Point In {New Point(10, 20), New Point(769, 559)}
            Assert.Equal(Color.Red.ToArgb(), b.GetPixel(p.X, p.Y).ToArgb())
        Next
        For Each p As Point In {New Point(9, 300), New Point(400, 19), New Point(770, 300), New Point(400, 560)}
            Assert.Equal(0, b.GetPixel(p.X, p.Y).A)
        Next
    End Sub

    <Fact>
    Public Sub SalvaImmagine_NomeUnicoNelFormatoScelto()
        Dim f = Principale()
        Module1.Immagine = Foto(40, 30)
        Dim Prima As String() = Directory.GetFiles(Archivio)
        ' Item 1 must be JPG, as the extension and format checked below show.
        f.ToolStripDropDownButton2.DropDownItems(1).PerformClick()
        f.SalvaImmagineToolStripMenuItem.PerformClick()
        ' Single fails unless exactly one new file appeared.
        Dim Salvata As String = Directory.GetFiles(Archivio).Except(Prima).Single()
        ' NumeroUnico: the date and time to the millisecond, then the AM/PM designator.
        Assert.Matches("^" & Now.ToString("yyyyMMdd") & "\d{9}\D*\.jpg$", Path.GetFileName(Salvata))
        Using Letta As Image = Image.FromFile(Salvata)
            Assert.Equal(ImageFormat.Jpeg, Letta.RawFormat)
            Assert.Equal(New Size(40, 30), Letta.Size)
        End Using
    End Sub

    <Fact>
    Public Sub GestioneBackup_ElencaMostraECopia()
        ' Written before GestioneBackup opens, so its list, read from the archive, includes
        ' s6.png.
        Foto(64, 48).Save(Path.Combine(Archivio, "s6.png"), ImageFormat.Png)
        Dim f = Principale()
        f.GestioneBackupToolStripMenuItem.PerformClick()
        Dim gb = Global.OK_SalvaIstantanea.My.MyProject.Forms.GestioneBackup
        ' Setting SelectedIndex raises the same SelectedIndexChanged as a click, which is expected
        ' to load the picture.
        gb.ListBox1.SelectedIndex = gb.ListBox1.Items.IndexOf("s6.png")
        Assert.Equal(New Size(64, 48), gb.PictureBox1.Image.Size)
        Assert.Equal(gb.PictureBox1.Image.PixelFormat.ToString(), gb.ToolStripLabel1.Text)
        ' Expected to hand the picture to the main window, then close and dispose GestioneBackup.
        gb.ToolStripButton3.PerformClick()
        Assert.True(gb.IsDisposed)
        Assert.Equal(New Size(64, 48), f.PictureBox1.Image.Size)
        Assert.Equal("64 x 48", f.ToolStripLabel2.Text)
    End Sub

    ''' <summary>
    ''' The editor, opened from the main window, with one line of text selected.
    ''' </summary>
    Private Shared Function Editor(testo As String) As FormRTF
        Principale().EditorRTFToolStripMenuItem.PerformClick()
        Dim r = Global.OK_SalvaIstantanea.My.MyProject.Forms.FormRTF
        r.RichTextBox1.Text = testo
        ' Selected so that the style and alignment buttons act on the whole text.
        r.RichTextBox1.SelectAll()
        Return r
    End Function

    <Fact>
    Public Sub FormRTF_SalvaNuovoApri()
        Dim r = Editor("Relazione")
        Dim NomeFile As String = Path.Combine(Cartella, "s7.rtf")
        ' File.Delete does nothing when the file is missing; it keeps an older s7.rtf from passing
        ' for the new save.
        File.Delete(NomeFile)
        r.GrassettoToolStripMenuItem.PerformClick()
        r.DestraToolStripMenuItem.PerformClick()
        Assert.Equal(HorizontalAlignment.Right, r.RichTextBox1.SelectionAlignment)
        ' Queued before the click, since the save dialog is modal and PerformClick returns only
        ' after the timer has answered it: the file name, then OK.
        Rispondi(NomeFile, "OK")
        r.SalvaToolStripMenuItem.PerformClick()
        Rispondi("Yes")
        r.ToolStripMenuItem1.PerformClick()
        Assert.Equal("", r.RichTextBox1.Text)
        Rispondi(NomeFile, "OK")
        r.ApriToolStripMenuItem.PerformClick()
        Assert.Equal("Relazione", r.RichTextBox1.Text.Trim())
        r.RichTextBox1.Select(0, 1)
        ' The first character still being bold shows the style went through the RTF file and back.
        Assert.True(r.RichTextBox1.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub Stili_OgniPulsanteTieneGliAltri()
        Dim r = Editor("abc")
        ' Each button flips its own style bit and keeps the others: after italic, underline and
        ' bold all three are set; bold and italic again leave underline alone.
        r.CorsivoToolStripMenuItem.PerformClick()
        r.SottolineatoToolStripMenuItem.PerformClick()
        r.GrassettoToolStripMenuItem.PerformClick()
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, r.RichTextBox1.SelectionFont.Style)
        r.GrassettoToolStripMenuItem.PerformClick()
        r.CorsivoToolStripMenuItem.PerformClick()
        Assert.Equal(FontStyle.Underline, r.RichTextBox1.SelectionFont.Style)
    End Sub

    <Fact>
    Public Sub Nuovo_ChiedePrima_NoLasciaIlTesto()
        Dim r = Editor("da tenere")
        ' The list comes back empty and is filled by the timer while the message box blocks
        ' PerformClick, so it is complete by the assertion.
        Dim Titoli = Rispondi("No")
        r.ToolStripMenuItem1.PerformClick()
        Assert.Equal({"Conferma Azzeramento"}, Titoli)
        Assert.Equal("da tenere", r.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub Stampa_ScrivePippoRtfInTEMP()
        Dim r = Editor("da stampare")
        ' Looked for in Documents\OK_Geo\TEMP, not under Cartella: Stampa is expected to write
        ' there whatever CartellaOK_Geo is.
        Dim Pippo As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OK_Geo", "TEMP", "pippo.rtf")
        File.Delete(Pippo)
        ' Under Mono the PrintTo call fails ("Access denied", see the README) and Stampa says so.
        Dim Titoli = Rispondi("OK")
        r.StampaToolStripMenuItem.PerformClick()
        Assert.Single(Titoli)
        Assert.Contains("da stampare", File.ReadAllText(Pippo))
    End Sub

    ''' <summary>
    ''' Answers, in order, the dialogs that the next call opens (Mono's own dialog windows): a
    ''' file name for a file dialog, the button to press for a message box. Gives their titles.
    ''' </summary>
    Private Shared Function Rispondi(ParamArray risposte As String()) As List(Of String)
        Dim Titoli As New List(Of String)
        Dim Coda As New Queue(Of String)(risposte)
        ' A Windows Forms timer, whose Tick runs on the UI thread inside the message loop of the
        ' open modal dialog, so it can act while the test is blocked.
        Dim Orologio As New Timer With {.Interval = 200}
        AddHandler Orologio.Tick,
            Sub()
                For Each Dialogo As Form In Application.OpenForms
                    ' Non-modal windows such as Form1 and FormRTF are skipped, and nothing is
                    ' touched once the answers run out.
                    If Not Dialogo.Modal OrElse Coda.Count = 0 Then Continue For
                    Titoli.Add(Dialogo.Text)
                    Dim Risposta As String = Coda.Dequeue()
                    ' An editable ComboBox marks a file dialog, where it is the name field; a
                    ' message box has none.
                    Dim Nome = Dialogo.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    If Nome IsNot Nothing Then
                        Nome.Text = Risposta
                        Dialogo.Controls.OfType(Of Button).First(Function(b) b.Visible AndAlso b.Text <> "Cancel").PerformClick()
                    Else
                        ' The & of a mnemonic is dropped, so an answer like "Yes" matches the
                        ' button's text.
                        Dialogo.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = Risposta).PerformClick()
                    End If
                    ' One dialog per tick: pressing a button may close a form and change
                    ' OpenForms, and a dialog opened by that answer waits for a later tick.
                    Exit For
                Next
                If Coda.Count = 0 Then Orologio.Stop()
            End Sub
        Orologio.Start()
        Return Titoli
    End Function
End Class
