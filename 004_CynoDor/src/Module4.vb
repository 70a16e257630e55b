Imports System.IO
Imports System.Text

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

    ''' <summary>
    ''' Pregeo's drive on this machine, the folder that holds pregeo\ (dati, estratti, PREGEO.INI):
    ''' the setting OK_GeoMappa/Pregeo/Cartella, else the stand-in in stubs\ beside the programs' folder.
    ''' </summary>
    Public Sub CaricaRisorsePregeo()
        DrivePregeoProg = GetSetting("OK_GeoMappa", "Pregeo", "Cartella", Path.GetDirectoryName(Application.StartupPath) & "\stubs")
    End Sub

    ''' <summary>Pregeo's settings: "key=value" lines under [sections].</summary>
    Private Function FileINIPregeo() As String
        Return DrivePregeoProg & "\pregeo\PREGEO.INI"
    End Function

    ''' <summary>Reads Pregeo's version (key Versione of its INI); empty when Pregeo is not there.</summary>
    Public Sub ConfiguraIOPRE()
        VersionePregeo = ""
        If Dir(FileINIPregeo(), FileAttribute.Normal) = "" Then Exit Sub
        For Each Riga As String In Split(Replace(My.Computer.FileSystem.ReadAllText(FileINIPregeo()), vbCr, ""), vbLf)
            If Riga.StartsWith("Versione=") Then VersionePregeo = Mid(Riga, 10)
        Next
    End Sub

    ''' <summary>
    ''' The technician of the booklet (LibrettoSplit) into the [Tecnico] keys of Pregeo's INI; the
    ''' demo writes nothing into Pregeo, as SalPregeo and SalvaElaboraConPregeo.
    ''' </summary>
    Public Sub SalvaTecnicoInPregeoINI()
        If Logato = 10 Then Exit Sub
        Dim Righe As List(Of String) = Split(Replace(My.Computer.FileSystem.ReadAllText(FileINIPregeo()), vbCr, ""), vbLf).ToList()
        If Righe.Last() = "" Then Righe.RemoveAt(Righe.Count - 1)
        With LibrettoSplit
            For Each Voce As String() In {({"Cognome", .TecnicoCognome}), ({"Nome", .TecnicoNome}), ({"Qualifica", .TecnicoQualifica}),
                    ({"Provincia", .TecnicoProvincia}), ({"CodiceFiscale", .TecnicoCodiceFiscale}),
                    ({"NumeroIscrizione", .TecnicoNumeroIscrizione}), ({"Email", .TecnicoEmail}), ({"Telefono", .TecnicoTelefono})}
                Dim I As Integer = Righe.FindIndex(Function(r) r.StartsWith(Voce(0) & "="))
                If I < 0 Then Righe.Add(Voce(0) & "=" & Voce(1)) Else Righe(I) = Voce(0) & "=" & Voce(1)
            Next
        End With
        My.Computer.FileSystem.WriteAllText(FileINIPregeo(), Join(Righe.ToArray(), vbCrLf) & vbCrLf, False, Encoding.ASCII)
    End Sub

    ''' <summary>The booklet, without its tagged rows, as NomeLibrettoDat.DAT in Pregeo's dati folder.</summary>
    Public Sub SalvaLibrettoInPregeo()
        My.Computer.FileSystem.WriteAllText(DrivePregeoProg & "\pregeo\dati\" & LibrettoSplit.NomeLibrettoDat & ".DAT", LibrettoSplit.SoloLibretto, False, Encoding.ASCII)
    End Sub

    ''' <summary>
    ''' The owners (LibrettoSplit.Titolari) joined to the booklet in Pregeo: one a line in
    ''' &lt;name&gt;.INT beside its .DAT in dati, the name being the one Salva - Elabora gives it
    ''' (characters 7-8 of the date and the protocol of row 0).
    ''' </summary>
    Public Sub ASSOCIAINTESTATI()
        Dim Zero() As String = Split(Split(Libretto & "", vbCrLf)(0) & "|||", "|")
        LibrettoSplit.NomeLibrettoDat = Mid(Zero(1), 7, 2) & Zero(2)
        My.Computer.FileSystem.WriteAllText(DrivePregeoProg & "\pregeo\dati\" & LibrettoSplit.NomeLibrettoDat & ".INT", LibrettoSplit.Titolari, False, Encoding.ASCII)
    End Sub

    ''' <summary>
    ''' The extract in Pregeo's estratti folder whose code is PDF_CodiceEstratto (an extract's row 0
    ''' reads like a booklet's: "0|date|code|comune|foglio|..."). Its file name goes into
    ''' LibrettoSplit.EstrattoNome, "" when no extract has that code.
    ''' </summary>
    Public Sub TrovaEstrattoDaCodiceEstratto()
        LibrettoSplit.EstrattoNome = ""
        For Each Estratto As String In My.Computer.FileSystem.GetFiles(DrivePregeoProg & "\pregeo\estratti")
            Dim Zero() As String = Split(Split(My.Computer.FileSystem.ReadAllText(Estratto), vbCrLf)(0) & "|||", "|")
            If Trim(Zero(2)) = Trim(PDF_CodiceEstratto) Then LibrettoSplit.EstrattoNome = Path.GetFileName(Estratto)
        Next
    End Sub

End Module

Public Module Pregeo
    ''' <summary>Starts Pregeo from its folder (DrivePregeoProg\pregeo).</summary>
    Public Sub LancioPregeo()
        Process.Start(DrivePregeoProg & "\pregeo\PREGEO.EXE")
    End Sub
End Module
