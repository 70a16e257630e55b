Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO.Compression

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so any method whose Handles clause names this field is attached to the
    ''' item's events, and assigning a new item to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ImportaPuntiDaEstrattoToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Friend access lets other code in the same assembly reach this separator and the menu items
    ''' declared around it, not only this form.
    ''' </summary>
    Friend WithEvents ToolStripSeparator2 As Windows.Forms.ToolStripSeparator
    Friend WithEvents AttivaPregeoToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstrattoToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These numbered items follow the same WithEvents rule, so while a field is still Nothing, no
    ''' handler bound through it runs.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem8 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As Windows.Forms.ToolStripMenuItem

    ''' <summary>The PF name that UniformaNomePF completes with the foglio and the comune.</summary>
    Public NomePF1 As String
End Class
