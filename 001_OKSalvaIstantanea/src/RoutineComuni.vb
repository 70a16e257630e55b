''' <summary>
''' What the suite's programs call by name: their data folder and the screen picture (F1).
''' OK_SalvaIstantanea, OK_Misurate and CynoDor compile this same file.
''' </summary>
Public Module RoutineComuni

    ''' <summary>
    ''' The suite's data folder, Documents\OK_Geo, where FormRTF also prints.
    ''' </summary>
    Public CartellaOK_Geo As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\OK_Geo"

    ''' <summary>
    ''' Makes the folders that the programs write into. Under Mono temp and TEMP are two folders.
    ''' </summary>
    Public Sub CreaCartellaOK_Geo()
        For Each Cartella As String In {"", "\temp", "\TEMP", "\risorse", "\archivi\salvaistantanea"}
            My.Computer.FileSystem.CreateDirectory(CartellaOK_Geo & Cartella)
        Next
    End Sub

    ''' <summary>
    ''' Takes a picture of the screen, keeps it in archivi\salvaistantanea under a name made of the
    ''' date and time to the millisecond, and puts it on the clipboard.
    ''' </summary>
    Public Sub ScattaUnaFoto()
        Dim Schermo As Rectangle = Screen.PrimaryScreen.Bounds
        ' Not disposed: the clipboard keeps the picture and reads it when it is asked for it.
        Dim Foto As New Bitmap(Schermo.Width, Schermo.Height)
        Using g As Graphics = Graphics.FromImage(Foto)
            g.CopyFromScreen(Schermo.Location, Point.Empty, Schermo.Size)
        End Using
        Dim Cartella As String = CartellaOK_Geo & "\archivi\salvaistantanea"
        My.Computer.FileSystem.CreateDirectory(Cartella)
        ' Saved through a file stream, whose path takes backslashes under Mono as well.
        Using File As IO.Stream = IO.File.Create(Cartella & "\" & Format(Now, "yyyyMMddHHmmssfff") & ".png")
            Foto.Save(File, Imaging.ImageFormat.Png)
        End Using
        Clipboard.SetImage(Foto)
    End Sub

End Module
