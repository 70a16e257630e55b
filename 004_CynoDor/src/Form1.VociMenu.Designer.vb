Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents SalvaConNomeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents LibrettoDATDaDXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents ChiudiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ArchiviaParticelleToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ArchiviaPropostaToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ArchivioDaEstrattiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ApriArchivioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UtilitàToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TAFMISURATEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MonografieToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MisurateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OmniaGeoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AutotipologieToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AggiungimiAlDeskToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WwToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DaPregeoDATIToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As ToolStripDropDownButton
    Friend WithEvents AggiornaFormatoDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CompletaNomePFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents SOKKIASET5XSDR20ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LibrettoDaDisegnoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As ToolStripDropDownButton
    Friend WithEvents EditCodiciDescrizioniToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConvertiCodiciInDescrizioniToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RendiLibrettoAltimetricoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaSpyPreIIIStoricoLibrettiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents CopiaCensuarioPerFoglioElettronicoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaTrimble5600JobToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RinumeraPuntiInRighe78ToolStripMenuItem As ToolStripMenuItem
End Class
