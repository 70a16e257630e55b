''' <summary>
''' CynoDor with the programs around it: its expiry check, the suite's other programs and Pregeo.
''' </summary>
Public Module Module4

    ''' <summary>Pregeo's folder on this machine, and the version read from it.</summary>
    Public DrivePregeoProg As String
    Public VersionePregeo As String

    ''' <summary>
    ''' The expiry check. CynoDor runs in full only under a licence of its own, which nothing in
    ''' this repository holds: without it the program runs as the demo (Logato = 10), which the
    ''' routines that write booklets honour.
    ''' </summary>
    Public Sub TempoScadutoNew()
        Logato = 10
    End Sub

    ''' <summary>The programs' folder: the one that holds CynoDor.</summary>
    Private ReadOnly Property CartellaProgrammi As String
        Get
            Return IO.Path.GetDirectoryName(GetType(Module4).Assembly.Location)
        End Get
    End Property

    ''' <summary>Starts OK_GeoMappa, the suite's launcher, from the programs' folder.</summary>
    Public Sub TornaAGeomappa()
        Process.Start(CartellaProgrammi & "\OK_GeoMappa.EXE")
    End Sub

    ''' <summary>Starts the program of the suite named in ModuloDaAttivare from the programs' folder.</summary>
    Public Sub AttivaModulo()
        Process.Start(CartellaProgrammi & "\" & ModuloDaAttivare)
    End Sub

    ' Pregeo (issue 6): what the main window calls, to be written.
    Public Sub CaricaRisorsePregeo()
    End Sub

    Public Sub ConfiguraIOPRE()
    End Sub

    Public Sub SalvaTecnicoInPregeoINI()
    End Sub

    Public Sub SalvaLibrettoInPregeo()
    End Sub

    Public Sub ASSOCIAINTESTATI()
    End Sub

    Public Sub TrovaEstrattoDaCodiceEstratto()
    End Sub

End Module

Public Module Pregeo
    Public Sub LancioPregeo()
    End Sub
End Module
