Imports System.IO ' Import necessary library for file handling
Imports System.Security.Cryptography ' Import necessary library for encryption
Imports System.Text ' Import necessary library for text manipulation
Imports System.IO.Compression

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImportaPuntiDaEstrattoToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As Windows.Forms.ToolStripSeparator
    Friend WithEvents AttivaPregeoToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstrattoToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This is a plain public field that the designer does not manage, so it starts as Nothing
    ''' rather than an empty string until something assigns it. Any code in the program holding the
    ''' form can overwrite it, so readers must allow for Nothing and for changes made elsewhere.
    ''' </summary>
    Public NomePF1 As String
End Class
