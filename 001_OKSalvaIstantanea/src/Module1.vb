Module Module1

    Public DrivePregeoProg As String
    Public Verifica As Long
    Public Pass As String
    Public Pass1 As String
    Public DiscoInstallazione As String

    Public Immagine As Image
    Public ImmagineDaStampare As String

    Public CorniceX1 As Integer
    Public CorniceY1 As Integer
    Public CorniceX2 As Integer
    Public CorniceY2 As Integer
    Public NomeColore As String

    Public ScalaDiRiduzione As Double


    Public ModuloX As Integer
    Public ModuloY As Integer
    Public ComandoModuli As Integer
    Public ScalaModuli As Double

    ''' <summary>
    ''' Scales the current image by ScalaDiRiduzione and stores the result in Immagine and on the
    ''' clipboard (Mono's clipboard gives no picture back, so Immagine takes a copy directly).
    ''' </summary>
    Public Sub Ridimensiona()
        ' Load the input image. 
        Dim bm_in As New Bitmap(Pregeo.DecoMappa.Immagine)
        Dim wid As Integer
        Dim hgt As Integer

        ' Zero means unset, and 0.8 is then kept in the shared field for later calls.
        If ScalaDiRiduzione = 0 Then
            ScalaDiRiduzione = 0.8
        End If
        ' Make a temporary output Bitmap and Graphics.
        wid = bm_in.Width
        hgt = bm_in.Height
        Dim wid1 As Integer
        Dim hgt1 As Integer

        ' Int truncates, so 1001 x 601 at 0.8 gives 800 x 480.
        wid1 = Int(wid * ScalaDiRiduzione)
        hgt1 = Int(hgt * ScalaDiRiduzione)

        Dim bm_out As New Bitmap(wid1, hgt1)


        Dim gr_out As Graphics = Graphics.FromImage(bm_out)
        gr_out.InterpolationMode =
        Drawing2D.InterpolationMode.Low

        ' Draw the result onto the output Bitmap.
        gr_out.DrawImage(bm_in, New Rectangle(0, 0, wid1, hgt1),
            New Rectangle(0, 0, bm_in.Width, bm_in.Height),
            GraphicsUnit.Pixel)
        ' Free the graphics resources.
        gr_out.Dispose()

        Clipboard.SetImage(bm_out)
        Pregeo.DecoMappa.Immagine = New Bitmap(bm_out)

        bm_in.Dispose()
        bm_out.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps the area inside the four margins at its original position on a new bitmap of the same
    ''' size, and puts the result on the clipboard and, as Mono's clipboard gives no picture back, in
    ''' Immagine.
    ''' </summary>
    Public Sub EliminaCornice()
        Dim im As New Bitmap(Pregeo.DecoMappa.Immagine)

        Dim wid As Integer
        Dim hgt As Integer

        wid = im.Width
        hgt = im.Height


        'Crop the center.
        Dim bm_out As New Bitmap(wid, hgt)
        Dim gr_out As Graphics = Graphics.FromImage(bm_out)
        gr_out.InterpolationMode = Drawing2D.InterpolationMode.Low
        ' Source and target rectangles match, so nothing is scaled: 800 x 600 with margins 10, 20,
        ' 30, 40 copies a 760 x 540 block from (10, 20).
        gr_out.DrawImage(im,
            New Rectangle(CorniceX1, CorniceY1,
                wid - (CorniceX1 + CorniceX2),
                hgt - (CorniceY1 + CorniceY2)),
            New Rectangle(CorniceX1, CorniceY1,
                im.Width - (CorniceX1 + CorniceX2),
                im.Height - (CorniceY1 + CorniceY2)),
            GraphicsUnit.Pixel)
        Clipboard.SetImage(bm_out)
        Pregeo.DecoMappa.Immagine = New Bitmap(bm_out)

        ' Free the graphics resources.
        gr_out.Dispose()

        im.Dispose()
        bm_out.Dispose()
    End Sub
    ''' <summary>
    ''' Six lines are written in a fixed order, and CaricaConfigurazione reads them in the same
    ''' order, so both must change together.
    ''' </summary>
    Public Sub SalvaConfigurazione()
        Dim DatiConfigurazione As System.IO.StreamWriter

        DatiConfigurazione = My.Computer.FileSystem.OpenTextFileWriter(CartellaOK_Geo & "\risorse\OK_GeoIstantanea.TXT", False)

        With Form1

            DatiConfigurazione.WriteLine(.ToolStripLabel1.Text)
            DatiConfigurazione.WriteLine(.ToolStripLabel3.Text)
            DatiConfigurazione.WriteLine(.ToolStripLabel4.Text)
            DatiConfigurazione.WriteLine(.ToolStripDropDownButton1.Text)
            DatiConfigurazione.WriteLine(.ToolStripDropDownButton2.Text)
            DatiConfigurazione.WriteLine(.VisualizzaToolStripMenuItem.Text)

        End With


        DatiConfigurazione.Close()

    End Sub

    Public Sub CaricaConfigurazione()
        Dim DatiConfigurazione As System.IO.StreamReader
        If My.Computer.FileSystem.FileExists(CartellaOK_Geo & "\risorse\OK_GeoIstantanea.TXT") Then

            DatiConfigurazione = My.Computer.FileSystem.OpenTextFileReader(CartellaOK_Geo & "\risorse\OK_GeoIstantanea.TXT")
            With Form1
                .ToolStripLabel1.Text = DatiConfigurazione.ReadLine
                .ToolStripLabel3.Text = DatiConfigurazione.ReadLine
                .ToolStripLabel4.Text = DatiConfigurazione.ReadLine
                .ToolStripDropDownButton1.Text = DatiConfigurazione.ReadLine
                .ToolStripDropDownButton2.Text = DatiConfigurazione.ReadLine
                .VisualizzaToolStripMenuItem.Text = DatiConfigurazione.ReadLine

            End With
            DatiConfigurazione.Close()
        End If
        ' A short file leaves this empty or Nothing, both of which equal "" here, so it falls back
        ' to BMP.
        If Form1.ToolStripDropDownButton2.Text = "" Then
            Form1.ToolStripDropDownButton2.Text = "BMP"
        End If

    End Sub

    ''' <summary>
    ''' Builds a digit string from the current time down to milliseconds, so two calls in the same
    ''' millisecond give the same name.
    ''' </summary>
    Public Sub NumeroUnico(ByRef Nome As String)
        Nome = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff tt")

        Nome = Replace(Nome, "/", "")
        Nome = Replace(Nome, ":", "")
        Nome = Replace(Nome, " ", "")
        Nome = Replace(Nome, ".", "")
    End Sub


End Module
