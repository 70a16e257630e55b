''' <summary>
''' Main window of OK_SalvaIstantanea: shows the current picture (Pregeo.DecoMappa.Immagine) and
''' its size, and starts the routines on it. The bottom bar holds what CaricaConfigurazione and
''' SalvaConfigurazione keep: the margins of Elimina cornice (ToolStripLabel1, ToolStripLabel3,
''' ToolStripLabel4, ToolStripDropDownButton1: CorniceX1, CorniceY1, CorniceX2, CorniceY2), the
''' format of Salva immagine (ToolStripDropDownButton2) and the scale of Ridimensiona
''' (VisualizzaToolStripMenuItem: ScalaDiRiduzione).
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreaCartellaOK_Geo()
        CaricaConfigurazione()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SalvaConfigurazione()
    End Sub

    ''' <summary>
    ''' Shows the size of the current picture, in pixels, in the bottom bar.
    ''' </summary>
    Public Sub DimensioneImmagine()
        ToolStripLabel2.Text = Pregeo.DecoMappa.Immagine.Width & " x " & Pregeo.DecoMappa.Immagine.Height
    End Sub

    ''' <summary>
    ''' A margin or the scale is changed by clicking it; an empty answer leaves it as it is.
    ''' </summary>
    Private Sub Valore_Click(sender As Object, e As EventArgs) Handles ToolStripLabel1.Click, ToolStripLabel3.Click, ToolStripLabel4.Click, ToolStripDropDownButton1.Click, VisualizzaToolStripMenuItem.Click
        Dim Voce As ToolStripItem = sender
        Dim Valore As String = InputBox(Voce.ToolTipText, Me.Text, Voce.Text)
        If Valore <> "" Then Voce.Text = Valore
    End Sub

    Private Sub ToolStripDropDownButton2_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStripDropDownButton2.DropDownItemClicked
        ToolStripDropDownButton2.Text = e.ClickedItem.Text
    End Sub

    Private Sub ScattaUnaFotoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScattaUnaFotoToolStripMenuItem.Click
        ScattaUnaFoto()
    End Sub

    Private Sub RidimensionaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RidimensionaToolStripMenuItem.Click
        ' Val reads the point whatever the culture; an empty scale gives 0, which Ridimensiona
        ' takes as 0.8.
        ScalaDiRiduzione = Val(VisualizzaToolStripMenuItem.Text)
        Ridimensiona()
        PictureBox1.Image = Pregeo.DecoMappa.Immagine
        DimensioneImmagine()
    End Sub

    Private Sub EliminaCorniceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaCorniceToolStripMenuItem.Click
        CorniceX1 = Val(ToolStripLabel1.Text)
        CorniceY1 = Val(ToolStripLabel3.Text)
        CorniceX2 = Val(ToolStripLabel4.Text)
        CorniceY2 = Val(ToolStripDropDownButton1.Text)
        EliminaCornice()
        PictureBox1.Image = Pregeo.DecoMappa.Immagine
        DimensioneImmagine()
    End Sub

    ''' <summary>
    ''' Saves the current picture in archivi\salvaistantanea, the folder that Gestione Backup
    ''' lists, under a NumeroUnico name in the format of the bottom bar (BMP for any other text).
    ''' </summary>
    Private Sub SalvaImmagineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaImmagineToolStripMenuItem.Click
        Dim Nome As String = ""
        NumeroUnico(Nome)
        Dim Formato As Imaging.ImageFormat = Imaging.ImageFormat.Bmp
        Select Case ToolStripDropDownButton2.Text
            Case "JPG" : Formato = Imaging.ImageFormat.Jpeg
            Case "PNG" : Formato = Imaging.ImageFormat.Png
            Case "GIF" : Formato = Imaging.ImageFormat.Gif
            Case "TIFF" : Formato = Imaging.ImageFormat.Tiff
        End Select
        Nome = CartellaOK_Geo & "\archivi\salvaistantanea\" & Nome & "." & LCase(ToolStripDropDownButton2.Text)
        ' Saved through a file stream, whose path takes backslashes under Mono as well.
        Using File As IO.Stream = IO.File.Create(Nome)
            Pregeo.DecoMappa.Immagine.Save(File, Formato)
        End Using
        Me.Text = "OK_SalvaIstantanea - " & Nome
    End Sub

    Private Sub GestioneBackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GestioneBackupToolStripMenuItem.Click
        GestioneBackup.Show()
    End Sub

    Private Sub EditorRTFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditorRTFToolStripMenuItem.Click
        FormRTF.Show()
    End Sub
End Class
