''' <summary>
''' Lists the files in the salvaistantanea archive folder, previews the selected one and can send it
''' back to the main window. The list holds only file names, and each handler rebuilds the full path
''' from CartellaOK_Geo. Selecting an entry loads it into PictureBox1. A double-click or the third
''' button runs CopiaImmaginedaBackup, which sets Pregeo.DecoMappa.Immagine, the clipboard and
''' Form1's picture, then disposes this form.
''' </summary>
Public Class GestioneBackup
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Dispose()
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        ScattaUnaFoto()

    End Sub
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

        ' Both guards return early when the list is empty or nothing is selected (SelectedIndex is
        ' -1).
        If ListBox1.Items.Count < 1 Then Exit Sub
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim NomeDelFile As String
        NomeDelFile = CartellaOK_Geo & "\archivi\salvaistantanea\" & ListBox1.Items.Item(ListBox1.SelectedIndex)
        ' GDI+ under Mono takes no backslash in a path.
        PictureBox1.Image = Image.FromFile(NomeDelFile.Replace("\"c, IO.Path.DirectorySeparatorChar))

        ' Shows the previewed image's pixel format, for example Format24bppRgb.
        ToolStripLabel1.Text = PictureBox1.Image.PixelFormat.ToString

    End Sub
    Private Sub GestioneBackup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim DirPath As String
        Dim FilePaths() As String
        Dim NomeFile As String

        DirPath = CartellaOK_Geo & "\archivi\salvaistantanea"

        ' GetFiles returns every file in the folder, whatever its extension.
        FilePaths = System.IO.Directory.GetFiles(DirPath)

        ListBox1.Items.Clear()

        For Each NomeFile In FilePaths

            ListBox1.Items.Add(System.IO.Path.GetFileName(NomeFile))

        Next
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        CopiaImmaginedaBackup()

    End Sub


    Public Sub CopiaImmaginedaBackup()

        If ListBox1.Items.Count < 1 Then Exit Sub
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        Dim NomeDelFile As String
        NomeDelFile = CartellaOK_Geo & "\archivi\salvaistantanea\" & ListBox1.Items.Item(ListBox1.SelectedIndex)
        ' The image goes to the main window and on the clipboard, where it stays afterward. Mono's
        ' clipboard gives no picture back, so the main window takes it from the file.
        Pregeo.DecoMappa.Immagine = Image.FromFile(NomeDelFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Clipboard.SetImage(Pregeo.DecoMappa.Immagine)

        Form1.PictureBox1.Image = Pregeo.DecoMappa.Immagine
        Form1.DimensioneImmagine()

        ' The form is disposed only after Form1 has received the image.
        Me.Dispose()

    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick

        CopiaImmaginedaBackup()

    End Sub
End Class
