''' <summary>
''' CynoDor's globals: the booklet loaded, its sections and the values that the main window's
''' routines hand each other.
''' </summary>
Public Module OK_Geo

    ''' <summary>The booklet shown in the main window, however it was loaded (Form1 keeps it).</summary>
    Public Libretto As String
    ''' <summary>Buffer of the DITTE and PARTICELLE archives.</summary>
    Public ArchivioDitte As String
    ''' <summary>The file chosen in the last open dialog.</summary>
    Public Comando As String
    ''' <summary>The booklet opened at start (from DP2000\OK_GeoMAPPA\FileDP2000Default.TXT).</summary>
    Public NomeLibretto As String
    ''' <summary>The instrument or archive file imported last.</summary>
    Public FileRemoto As String
    ''' <summary>10 is the demo, set by TempoScadutoNew when the program holds no licence.</summary>
    Public Logato As Integer
    ''' <summary>1 when SalPregeo's checks all pass, -1 when one fails.</summary>
    Public ContinuaSiNo As Integer
    ''' <summary>The program of the suite that AttivaModulo starts.</summary>
    Public ModuloDaAttivare As String
    ''' <summary>CynoDor's resources folder: the archives of owners and parcels.</summary>
    Public ReadOnly Property CartellaOK_GeoRISORSE As String
        Get
            Return CartellaOK_Geo & "\risorse"
        End Get
    End Property

    ''' <summary>The text of a public Pregeo booklet (a PDF or a text with [TAG markers).</summary>
    Public PDF_Modulistica As String
    ''' <summary>What EsplodiPDFPubblicoPregeo takes out of PDF_Modulistica.</summary>
    Public PDF_TempLibretto As String
    Public PDF_Proposta As String
    Public PDF_Possessori As String
    Public PDF_CodiceFiscale As String
    Public PDF_CodiceEstratto As String

    Public LibrettoSplit As New SezioniLibretto

End Module

''' <summary>
''' The booklet taken apart: its tagged rows (6|&lt;TAG&gt;), the fields of rows 0 and 9 and its
''' sections, which joined in the order RigaZero .. Proposta give the booklet back.
''' </summary>
Public Class SezioniLibretto
    Public Libretto As String = ""
    ''' <summary>The booklet without its tagged rows, as shown.</summary>
    Public SoloLibretto As String = ""
    ''' <summary>The file name of the extract associated (6|&lt;EMP&gt;).</summary>
    Public EstrattoNome As String = ""
    ''' <summary>The name of the booklet's .dat in Pregeo.</summary>
    Public NomeLibrettoDat As String = ""
    ''' <summary>The owners, one a line, each ending with CrLf (6|&lt;TIT&gt;).</summary>
    Public Titolari As String = ""

    Public TecnicoCodiceFiscale As String = ""
    Public TecnicoEmail As String = ""
    Public TecnicoTelefono As String = ""
    Public TecnicoNumeroIscrizione As String = ""
    Public TecnicoCognome As String = ""
    Public TecnicoNome As String = ""
    Public TecnicoQualifica As String = ""
    Public TecnicoProvincia As String = ""

    Public LibrettoData As String = ""
    Public LibrettoProtocollo As String = ""
    Public LibrettoTipologiaPregeo As String = ""
    Public LibrettoFoglio As String = ""
    Public LibrettoCFComune As String = ""

    Public RigaZero As String = ""
    Public RigaNove As String = ""
    Public Poligonali As String = ""
    Public Riga12 As String = ""
    Public Riga45 As String = ""
    Public Riga7 As String = ""
    Public Relazione As String = ""
    Public Riga8 As String = ""
    Public Censuario As String = ""
    Public Proposta As String = ""
End Class
