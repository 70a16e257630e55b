<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRTF
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRTF))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FILEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrassettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorsivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SottolineatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TagliaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnullaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllineamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SinistraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CentroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbbassaImmagineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.SelezionaTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DimensioniImmagineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaImmagineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripButton8})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 422)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.Size = New System.Drawing.Size(800, 28)
        Me.ToolStrip2.TabIndex = 21
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(133, 25)
        Me.ToolStripButton3.Text = "Conferma Colore"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton8.Text = "ToolStripButton8"
        Me.ToolStripButton8.ToolTipText = "Scatta una Foto"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FILEToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 25
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FILEToolStripMenuItem
        '
        Me.FILEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ApriToolStripMenuItem, Me.SalvaToolStripMenuItem, Me.ColoreToolStripMenuItem, Me.GrassettoToolStripMenuItem, Me.CorsivoToolStripMenuItem, Me.SottolineatoToolStripMenuItem, Me.TagliaToolStripMenuItem, Me.CopiaToolStripMenuItem, Me.IncollaToolStripMenuItem, Me.AnnullaToolStripMenuItem, Me.StampaToolStripMenuItem, Me.AllineamentoToolStripMenuItem, Me.AbbassaImmagineToolStripMenuItem, Me.FontToolStripMenuItem, Me.SelezionaTuttoToolStripMenuItem, Me.DimensioniImmagineToolStripMenuItem, Me.ImportaImmagineToolStripMenuItem})
        Me.FILEToolStripMenuItem.Name = "FILEToolStripMenuItem"
        Me.FILEToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FILEToolStripMenuItem.Text = "File"
        '
        'ApriToolStripMenuItem
        '
        Me.ApriToolStripMenuItem.Name = "ApriToolStripMenuItem"
        Me.ApriToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ApriToolStripMenuItem.Text = "Apri"
        '
        'SalvaToolStripMenuItem
        '
        Me.SalvaToolStripMenuItem.Name = "SalvaToolStripMenuItem"
        Me.SalvaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SalvaToolStripMenuItem.Text = "Salva"
        '
        'ColoreToolStripMenuItem
        '
        Me.ColoreToolStripMenuItem.Name = "ColoreToolStripMenuItem"
        Me.ColoreToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ColoreToolStripMenuItem.Text = "Colore"
        '
        'GrassettoToolStripMenuItem
        '
        Me.GrassettoToolStripMenuItem.Name = "GrassettoToolStripMenuItem"
        Me.GrassettoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GrassettoToolStripMenuItem.Text = "Grassetto"
        '
        'CorsivoToolStripMenuItem
        '
        Me.CorsivoToolStripMenuItem.Name = "CorsivoToolStripMenuItem"
        Me.CorsivoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CorsivoToolStripMenuItem.Text = "Corsivo"
        '
        'SottolineatoToolStripMenuItem
        '
        Me.SottolineatoToolStripMenuItem.Name = "SottolineatoToolStripMenuItem"
        Me.SottolineatoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SottolineatoToolStripMenuItem.Text = "Sottolineato"
        '
        'TagliaToolStripMenuItem
        '
        Me.TagliaToolStripMenuItem.Name = "TagliaToolStripMenuItem"
        Me.TagliaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TagliaToolStripMenuItem.Text = "Taglia"
        '
        'CopiaToolStripMenuItem
        '
        Me.CopiaToolStripMenuItem.Name = "CopiaToolStripMenuItem"
        Me.CopiaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CopiaToolStripMenuItem.Text = "Copia"
        '
        'IncollaToolStripMenuItem
        '
        Me.IncollaToolStripMenuItem.Name = "IncollaToolStripMenuItem"
        Me.IncollaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.IncollaToolStripMenuItem.Text = "Incolla"
        '
        'AnnullaToolStripMenuItem
        '
        Me.AnnullaToolStripMenuItem.Name = "AnnullaToolStripMenuItem"
        Me.AnnullaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AnnullaToolStripMenuItem.Text = "Annulla"
        '
        'StampaToolStripMenuItem
        '
        Me.StampaToolStripMenuItem.Name = "StampaToolStripMenuItem"
        Me.StampaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.StampaToolStripMenuItem.Text = "Stampa"
        '
        'AllineamentoToolStripMenuItem
        '
        Me.AllineamentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SinistraToolStripMenuItem, Me.DestraToolStripMenuItem, Me.CentroToolStripMenuItem})
        Me.AllineamentoToolStripMenuItem.Name = "AllineamentoToolStripMenuItem"
        Me.AllineamentoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AllineamentoToolStripMenuItem.Text = "Allineamento"
        '
        'SinistraToolStripMenuItem
        '
        Me.SinistraToolStripMenuItem.Name = "SinistraToolStripMenuItem"
        Me.SinistraToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.SinistraToolStripMenuItem.Text = "sinistra"
        '
        'DestraToolStripMenuItem
        '
        Me.DestraToolStripMenuItem.Name = "DestraToolStripMenuItem"
        Me.DestraToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DestraToolStripMenuItem.Text = "destra"
        '
        'CentroToolStripMenuItem
        '
        Me.CentroToolStripMenuItem.Name = "CentroToolStripMenuItem"
        Me.CentroToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.CentroToolStripMenuItem.Text = "centro"
        '
        'AbbassaImmagineToolStripMenuItem
        '
        Me.AbbassaImmagineToolStripMenuItem.Name = "AbbassaImmagineToolStripMenuItem"
        Me.AbbassaImmagineToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AbbassaImmagineToolStripMenuItem.Text = "Abbassa immagine"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FontToolStripMenuItem.Text = "Font"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 24)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(800, 398)
        Me.RichTextBox1.TabIndex = 26
        Me.RichTextBox1.Text = ""
        '
        'SelezionaTuttoToolStripMenuItem
        '
        Me.SelezionaTuttoToolStripMenuItem.Name = "SelezionaTuttoToolStripMenuItem"
        Me.SelezionaTuttoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelezionaTuttoToolStripMenuItem.Text = "Seleziona Tutto"
        '
        'DimensioniImmagineToolStripMenuItem
        '
        Me.DimensioniImmagineToolStripMenuItem.Name = "DimensioniImmagineToolStripMenuItem"
        Me.DimensioniImmagineToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.DimensioniImmagineToolStripMenuItem.Text = "Dimensioni Immagine"
        '
        'ImportaImmagineToolStripMenuItem
        '
        Me.ImportaImmagineToolStripMenuItem.Name = "ImportaImmagineToolStripMenuItem"
        Me.ImportaImmagineToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ImportaImmagineToolStripMenuItem.Text = "Importa Immagine"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem1.Text = "Nuovo"
        '
        'FormRTF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormRTF"
        Me.Text = "FormRTF"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FILEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ApriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColoreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GrassettoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CorsivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SottolineatoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TagliaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopiaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IncollaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnnullaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StampaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents AllineamentoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SinistraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DestraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CentroToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AbbassaImmagineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelezionaTuttoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DimensioniImmagineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportaImmagineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
End Class
