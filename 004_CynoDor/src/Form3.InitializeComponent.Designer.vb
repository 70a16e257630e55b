Partial Class Form3
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton28 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EditCodiciDescrizioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertiCodiciInDescrizioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ModificaDirettaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaPregeoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaDaEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.AssociaTitolariToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AggiornaFormatoDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompletaNomePFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendiLibrettoAltimetricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiaCensuarioPerFoglioElettronicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RinumeraPuntiInRighe78ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaPuntiDaEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalvaConNomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibrettoDaPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaDATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaTAXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaClipBoardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaPregeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaPregeoDATIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SOKKIASET5XSDR20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaSpyPreIIIStoricoLibrettiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaTrimble5600JobToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LibrettoDATDaDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChiudiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiviaParticelleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiviaPropostaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioDaEstrattiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ApriArchivioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitàToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TAFMISURATEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonografieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MisurateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OmniaGeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutotipologieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiungimiAlDeskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AttivaPregeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibrettoDaDisegnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WwToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.RightToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListBox2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListBox1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1187, 670)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'ToolStripContainer1.RightToolStripPanel
        '
        Me.ToolStripContainer1.RightToolStripPanel.Controls.Add(Me.ToolStrip1)
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1346, 694)
        Me.ToolStripContainer1.TabIndex = 2
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(1187, 571)
        Me.TextBox1.TabIndex = 5
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListBox2.Font = New System.Drawing.Font("Courier New", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 19
        Me.ListBox2.Location = New System.Drawing.Point(0, 571)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(1187, 99)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.No
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(625, 90)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 35)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(403, 210)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(343, 160)
        Me.ListBox1.TabIndex = 1
        Me.ListBox1.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1, Me.ToolStripButton17, Me.ToolStripButton18, Me.ToolStripButton19, Me.ToolStripButton20, Me.ToolStripSeparator14, Me.ToolStripButton10, Me.ToolStripSeparator13, Me.ToolStripButton16, Me.ToolStripSeparator5, Me.ToolStripButton28, Me.ToolStripButton11, Me.ToolStripSeparator6, Me.ToolStripButton12, Me.ToolStripButton1, Me.ToolStripSeparator7, Me.ToolStripButton13, Me.ToolStripSeparator8, Me.ToolStripButton5, Me.ToolStripButton14, Me.ToolStripSeparator12, Me.ToolStripDropDownButton1, Me.ToolStripSeparator20, Me.ToolStripDropDownButton2, Me.ToolStripButton25, Me.ToolStripSeparator21, Me.ToolStripButton21, Me.ToolStripButton22, Me.ToolStripButton23, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(159, 545)
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox1.ForeColor = System.Drawing.Color.Red
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(155, 22)
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton17.Text = "Libretto da File PDF"
        Me.ToolStripButton17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton18.Text = "Libretto da File DAT"
        Me.ToolStripButton18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.Image = CType(resources.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton19.Text = "Libretto da File TXT"
        Me.ToolStripButton19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.Image = CType(resources.GetObject("ToolStripButton20.Image"), System.Drawing.Image)
        Me.ToolStripButton20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton20.Text = "Incolla da Clipboard"
        Me.ToolStripButton20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.BackColor = System.Drawing.Color.Lime
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton10.Text = "Salva - Elabora > Pregeo"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton16.Text = "Salva Con Nome"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripButton28
        '
        Me.ToolStripButton28.Image = CType(resources.GetObject("ToolStripButton28.Image"), System.Drawing.Image)
        Me.ToolStripButton28.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolStripButton28.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton28.Name = "ToolStripButton28"
        Me.ToolStripButton28.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton28.Text = "Mostra Schema"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton11.Text = "Rinumera Stazione-Punti"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton12.Text = "Riordina-Rinumera Punti"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditCodiciDescrizioniToolStripMenuItem, Me.ConvertiCodiciInDescrizioniToolStripMenuItem})
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton1.Text = "Codici Descrizioni"
        '
        'EditCodiciDescrizioniToolStripMenuItem
        '
        Me.EditCodiciDescrizioniToolStripMenuItem.Name = "EditCodiciDescrizioniToolStripMenuItem"
        Me.EditCodiciDescrizioniToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.EditCodiciDescrizioniToolStripMenuItem.Text = "Edit Codici-Descrizioni"
        '
        'ConvertiCodiciInDescrizioniToolStripMenuItem
        '
        Me.ConvertiCodiciInDescrizioniToolStripMenuItem.Name = "ConvertiCodiciInDescrizioniToolStripMenuItem"
        Me.ConvertiCodiciInDescrizioniToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ConvertiCodiciInDescrizioniToolStripMenuItem.Text = "Converti Codici in Descrizioni"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton13.Text = "Edit Riga Zero/Nove"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton5.Text = "Riordina Libretto"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton14.Text = "Importa Righe 8 da TAF"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificaDirettaToolStripMenuItem, Me.DaPregeoToolStripMenuItem1, Me.ImportaDaEstrattoToolStripMenuItem, Me.ToolStripSeparator22, Me.AssociaTitolariToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripDropDownButton1.Text = "Gestione Titolari"
        '
        'ModificaDirettaToolStripMenuItem
        '
        Me.ModificaDirettaToolStripMenuItem.Image = CType(resources.GetObject("ModificaDirettaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModificaDirettaToolStripMenuItem.Name = "ModificaDirettaToolStripMenuItem"
        Me.ModificaDirettaToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ModificaDirettaToolStripMenuItem.Text = "Modifica Diretta"
        Me.ModificaDirettaToolStripMenuItem.ToolTipText = "Modifica Diretta"
        '
        'DaPregeoToolStripMenuItem1
        '
        Me.DaPregeoToolStripMenuItem1.Image = CType(resources.GetObject("DaPregeoToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.DaPregeoToolStripMenuItem1.Name = "DaPregeoToolStripMenuItem1"
        Me.DaPregeoToolStripMenuItem1.Size = New System.Drawing.Size(206, 22)
        Me.DaPregeoToolStripMenuItem1.Text = "Importa Da Pregeo"
        Me.DaPregeoToolStripMenuItem1.ToolTipText = "Importa Associati al Libretto in Pregeo "
        '
        'ImportaDaEstrattoToolStripMenuItem
        '
        Me.ImportaDaEstrattoToolStripMenuItem.Image = CType(resources.GetObject("ImportaDaEstrattoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImportaDaEstrattoToolStripMenuItem.Name = "ImportaDaEstrattoToolStripMenuItem"
        Me.ImportaDaEstrattoToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ImportaDaEstrattoToolStripMenuItem.Text = "Importa Da Estratto"
        Me.ImportaDaEstrattoToolStripMenuItem.ToolTipText = "Importa Titolari presenti nell'Estratto Associato"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(203, 6)
        '
        'AssociaTitolariToolStripMenuItem
        '
        Me.AssociaTitolariToolStripMenuItem.Image = CType(resources.GetObject("AssociaTitolariToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AssociaTitolariToolStripMenuItem.Name = "AssociaTitolariToolStripMenuItem"
        Me.AssociaTitolariToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.AssociaTitolariToolStripMenuItem.Text = "Associa Titolari in Pregeo"
        Me.AssociaTitolariToolStripMenuItem.ToolTipText = "Associa Titolari al Libretto in Pregeo"
        Me.AssociaTitolariToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AggiornaFormatoDataToolStripMenuItem, Me.CompletaNomePFToolStripMenuItem, Me.PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem, Me.RendiLibrettoAltimetricoToolStripMenuItem, Me.CopiaCensuarioPerFoglioElettronicoToolStripMenuItem, Me.RinumeraPuntiInRighe78ToolStripMenuItem, Me.ImportaPuntiDaEstrattoToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripDropDownButton2.Text = "Utilità Varie"
        '
        'AggiornaFormatoDataToolStripMenuItem
        '
        Me.AggiornaFormatoDataToolStripMenuItem.Name = "AggiornaFormatoDataToolStripMenuItem"
        Me.AggiornaFormatoDataToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.AggiornaFormatoDataToolStripMenuItem.Text = "Aggiorna Formato Data"
        '
        'CompletaNomePFToolStripMenuItem
        '
        Me.CompletaNomePFToolStripMenuItem.Name = "CompletaNomePFToolStripMenuItem"
        Me.CompletaNomePFToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.CompletaNomePFToolStripMenuItem.Text = "Completa Nome PF"
        Me.CompletaNomePFToolStripMenuItem.ToolTipText = "Aggiunge Foglio e Comune al Nome deli PF"
        '
        'PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem
        '
        Me.PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem.Name = "PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem"
        Me.PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem.Text = "PF: da Codice Catastale a Codice Fiscale"
        Me.PFDaCodiceCatastaleACodiceFiscaleToolStripMenuItem.ToolTipText = "Sostituisce il vecchio codice Catastale con il codice Fiscale nel nome dei PF"
        '
        'RendiLibrettoAltimetricoToolStripMenuItem
        '
        Me.RendiLibrettoAltimetricoToolStripMenuItem.Name = "RendiLibrettoAltimetricoToolStripMenuItem"
        Me.RendiLibrettoAltimetricoToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.RendiLibrettoAltimetricoToolStripMenuItem.Text = "Rendi Libretto Altimetrico"
        '
        'CopiaCensuarioPerFoglioElettronicoToolStripMenuItem
        '
        Me.CopiaCensuarioPerFoglioElettronicoToolStripMenuItem.Image = CType(resources.GetObject("CopiaCensuarioPerFoglioElettronicoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiaCensuarioPerFoglioElettronicoToolStripMenuItem.Name = "CopiaCensuarioPerFoglioElettronicoToolStripMenuItem"
        Me.CopiaCensuarioPerFoglioElettronicoToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.CopiaCensuarioPerFoglioElettronicoToolStripMenuItem.Text = "Copia censuario per foglio elettronico"
        '
        'RinumeraPuntiInRighe78ToolStripMenuItem
        '
        Me.RinumeraPuntiInRighe78ToolStripMenuItem.Name = "RinumeraPuntiInRighe78ToolStripMenuItem"
        Me.RinumeraPuntiInRighe78ToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.RinumeraPuntiInRighe78ToolStripMenuItem.Text = "Rinumera Punto in Riga 8"
        '
        'ImportaPuntiDaEstrattoToolStripMenuItem
        '
        Me.ImportaPuntiDaEstrattoToolStripMenuItem.Name = "ImportaPuntiDaEstrattoToolStripMenuItem"
        Me.ImportaPuntiDaEstrattoToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.ImportaPuntiDaEstrattoToolStripMenuItem.Text = "Importa Punti da estratto"
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.Image = CType(resources.GetObject("ToolStripButton25.Image"), System.Drawing.Image)
        Me.ToolStripButton25.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton25.Text = "Relazione Tecnica"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.Image = CType(resources.GetObject("ToolStripButton21.Image"), System.Drawing.Image)
        Me.ToolStripButton21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton21.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton21.Text = "Verifiche su Libretto"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton22.Image = CType(resources.GetObject("ToolStripButton22.Image"), System.Drawing.Image)
        Me.ToolStripButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Size = New System.Drawing.Size(157, 19)
        Me.ToolStripButton22.Text = "Inserisci 6|---|"
        '
        'ToolStripButton23
        '
        Me.ToolStripButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton23.Image = CType(resources.GetObject("ToolStripButton23.Image"), System.Drawing.Image)
        Me.ToolStripButton23.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.Size = New System.Drawing.Size(157, 19)
        Me.ToolStripButton23.Text = "Elimina 6|---|"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(157, 20)
        Me.ToolStripButton3.Text = "C&hiudi"
        Me.ToolStripButton3.ToolTipText = "Chiudi"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem6, Me.UtilitàToolStripMenuItem, Me.ToolStripMenuItem7, Me.LibrettoDaDisegnoToolStripMenuItem, Me.EstrattoToolStripMenuItem, Me.WwToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1346, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem5, Me.ToolStripSeparator19, Me.SalvaConNomeToolStripMenuItem, Me.LibrettoDaPDFToolStripMenuItem, Me.ToolStripSeparator3, Me.LibrettoDATDaDXFToolStripMenuItem, Me.ToolStripSeparator16, Me.ToolStripMenuItem4, Me.ToolStripSeparator18, Me.ChiudiToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(247, 22)
        Me.ToolStripMenuItem1.Text = "Riapri"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(247, 22)
        Me.ToolStripMenuItem5.Text = "Nuovo"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(244, 6)
        '
        'SalvaConNomeToolStripMenuItem
        '
        Me.SalvaConNomeToolStripMenuItem.Image = CType(resources.GetObject("SalvaConNomeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvaConNomeToolStripMenuItem.Name = "SalvaConNomeToolStripMenuItem"
        Me.SalvaConNomeToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.SalvaConNomeToolStripMenuItem.Text = "Salva con Nome"
        '
        'LibrettoDaPDFToolStripMenuItem
        '
        Me.LibrettoDaPDFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DaPDFToolStripMenuItem, Me.DaDATToolStripMenuItem, Me.DaTAXToolStripMenuItem, Me.DaClipBoardToolStripMenuItem, Me.DaPregeoToolStripMenuItem, Me.DaPregeoDATIToolStripMenuItem, Me.SOKKIASET5XSDR20ToolStripMenuItem, Me.DaSpyPreIIIStoricoLibrettiToolStripMenuItem, Me.DaTrimble5600JobToolStripMenuItem})
        Me.LibrettoDaPDFToolStripMenuItem.Image = CType(resources.GetObject("LibrettoDaPDFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LibrettoDaPDFToolStripMenuItem.Name = "LibrettoDaPDFToolStripMenuItem"
        Me.LibrettoDaPDFToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.LibrettoDaPDFToolStripMenuItem.Text = "Importa Libretto"
        '
        'DaPDFToolStripMenuItem
        '
        Me.DaPDFToolStripMenuItem.Image = CType(resources.GetObject("DaPDFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DaPDFToolStripMenuItem.Name = "DaPDFToolStripMenuItem"
        Me.DaPDFToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DaPDFToolStripMenuItem.Text = "Da PDF"
        Me.DaPDFToolStripMenuItem.ToolTipText = "Da Libretti PDF Rilasciati dall'Agenzia o Modulistica.PDF"
        '
        'DaDATToolStripMenuItem
        '
        Me.DaDATToolStripMenuItem.Image = CType(resources.GetObject("DaDATToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DaDATToolStripMenuItem.Name = "DaDATToolStripMenuItem"
        Me.DaDATToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DaDATToolStripMenuItem.Text = "Da DAT"
        Me.DaDATToolStripMenuItem.ToolTipText = "Da libretto DAT esportato da Pregeo"
        '
        'DaTAXToolStripMenuItem
        '
        Me.DaTAXToolStripMenuItem.Image = CType(resources.GetObject("DaTAXToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DaTAXToolStripMenuItem.Name = "DaTAXToolStripMenuItem"
        Me.DaTAXToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DaTAXToolStripMenuItem.Text = "Da TXT"
        Me.DaTAXToolStripMenuItem.ToolTipText = "Da file di testo contenente Libretto delle Misure"
        '
        'DaClipBoardToolStripMenuItem
        '
        Me.DaClipBoardToolStripMenuItem.Image = CType(resources.GetObject("DaClipBoardToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DaClipBoardToolStripMenuItem.Name = "DaClipBoardToolStripMenuItem"
        Me.DaClipBoardToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DaClipBoardToolStripMenuItem.Text = "Da ClipBoard"
        Me.DaClipBoardToolStripMenuItem.ToolTipText = "Da Libretto copiato nella Memoria di Windows"
        '
        'DaPregeoToolStripMenuItem
        '
        Me.DaPregeoToolStripMenuItem.Image = CType(resources.GetObject("DaPregeoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DaPregeoToolStripMenuItem.Name = "DaPregeoToolStripMenuItem"
        Me.DaPregeoToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DaPregeoToolStripMenuItem.Text = "Da Pregeo"
        '
        'DaPregeoDATIToolStripMenuItem
        '
        Me.DaPregeoDATIToolStripMenuItem.Image = CType(resources.GetObject("DaPregeoDATIToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DaPregeoDATIToolStripMenuItem.Name = "DaPregeoDATIToolStripMenuItem"
        Me.DaPregeoDATIToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DaPregeoDATIToolStripMenuItem.Text = "Da Pregeo\DATI\"
        '
        'SOKKIASET5XSDR20ToolStripMenuItem
        '
        Me.SOKKIASET5XSDR20ToolStripMenuItem.Name = "SOKKIASET5XSDR20ToolStripMenuItem"
        Me.SOKKIASET5XSDR20ToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SOKKIASET5XSDR20ToolStripMenuItem.Text = "Da SOKKIA SET5X SDR20"
        '
        'DaSpyPreIIIStoricoLibrettiToolStripMenuItem
        '
        Me.DaSpyPreIIIStoricoLibrettiToolStripMenuItem.Name = "DaSpyPreIIIStoricoLibrettiToolStripMenuItem"
        Me.DaSpyPreIIIStoricoLibrettiToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DaSpyPreIIIStoricoLibrettiToolStripMenuItem.Text = "Da SpyPreIII\Storico_Libretti"
        '
        'DaTrimble5600JobToolStripMenuItem
        '
        Me.DaTrimble5600JobToolStripMenuItem.Name = "DaTrimble5600JobToolStripMenuItem"
        Me.DaTrimble5600JobToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DaTrimble5600JobToolStripMenuItem.Text = "Da Trimble 5600 Job"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(244, 6)
        '
        'LibrettoDATDaDXFToolStripMenuItem
        '
        Me.LibrettoDATDaDXFToolStripMenuItem.Image = CType(resources.GetObject("LibrettoDATDaDXFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LibrettoDATDaDXFToolStripMenuItem.Name = "LibrettoDATDaDXFToolStripMenuItem"
        Me.LibrettoDATDaDXFToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.LibrettoDATDaDXFToolStripMenuItem.Text = "Libretto da Disegno (DXF2DAT)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(244, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(247, 22)
        Me.ToolStripMenuItem4.Text = "Calcola Libretto Celerimetrico"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(244, 6)
        '
        'ChiudiToolStripMenuItem
        '
        Me.ChiudiToolStripMenuItem.Image = CType(resources.GetObject("ChiudiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChiudiToolStripMenuItem.Name = "ChiudiToolStripMenuItem"
        Me.ChiudiToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.ChiudiToolStripMenuItem.Text = "OK_GeoMappa"
        Me.ChiudiToolStripMenuItem.ToolTipText = "Torna a OK_GeoMappa"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ArchiviaParticelleToolStripMenuItem1, Me.ArchiviaPropostaToolStripMenuItem1, Me.ArchivioDaEstrattiToolStripMenuItem, Me.ToolStripSeparator1, Me.ApriArchivioToolStripMenuItem})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(58, 20)
        Me.ToolStripMenuItem6.Text = "Archivi"
        Me.ToolStripMenuItem6.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(179, 22)
        Me.ToolStripMenuItem2.Text = "Archivia Ditte"
        '
        'ArchiviaParticelleToolStripMenuItem1
        '
        Me.ArchiviaParticelleToolStripMenuItem1.Name = "ArchiviaParticelleToolStripMenuItem1"
        Me.ArchiviaParticelleToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.ArchiviaParticelleToolStripMenuItem1.Text = "Archivia Particelle"
        '
        'ArchiviaPropostaToolStripMenuItem1
        '
        Me.ArchiviaPropostaToolStripMenuItem1.Name = "ArchiviaPropostaToolStripMenuItem1"
        Me.ArchiviaPropostaToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.ArchiviaPropostaToolStripMenuItem1.Text = "Archivia Proposta"
        Me.ArchiviaPropostaToolStripMenuItem1.Visible = False
        '
        'ArchivioDaEstrattiToolStripMenuItem
        '
        Me.ArchivioDaEstrattiToolStripMenuItem.Name = "ArchivioDaEstrattiToolStripMenuItem"
        Me.ArchivioDaEstrattiToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ArchivioDaEstrattiToolStripMenuItem.Text = "Archivio da Estratti"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(176, 6)
        '
        'ApriArchivioToolStripMenuItem
        '
        Me.ApriArchivioToolStripMenuItem.Name = "ApriArchivioToolStripMenuItem"
        Me.ApriArchivioToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ApriArchivioToolStripMenuItem.Text = "Apri Archivio"
        '
        'UtilitàToolStripMenuItem
        '
        Me.UtilitàToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAFMISURATEToolStripMenuItem, Me.MonografieToolStripMenuItem, Me.MisurateToolStripMenuItem, Me.OmniaGeoToolStripMenuItem, Me.AutotipologieToolStripMenuItem, Me.AggiungimiAlDeskToolStripMenuItem, Me.ToolStripSeparator2, Me.AttivaPregeoToolStripMenuItem})
        Me.UtilitàToolStripMenuItem.Name = "UtilitàToolStripMenuItem"
        Me.UtilitàToolStripMenuItem.Size = New System.Drawing.Size(131, 20)
        Me.UtilitàToolStripMenuItem.Text = "Programmi di Utilità"
        '
        'TAFMISURATEToolStripMenuItem
        '
        Me.TAFMISURATEToolStripMenuItem.Name = "TAFMISURATEToolStripMenuItem"
        Me.TAFMISURATEToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TAFMISURATEToolStripMenuItem.Text = "TAF-MISURATE"
        '
        'MonografieToolStripMenuItem
        '
        Me.MonografieToolStripMenuItem.Name = "MonografieToolStripMenuItem"
        Me.MonografieToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MonografieToolStripMenuItem.Text = "Monografie"
        '
        'MisurateToolStripMenuItem
        '
        Me.MisurateToolStripMenuItem.Name = "MisurateToolStripMenuItem"
        Me.MisurateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MisurateToolStripMenuItem.Text = "Misurate"
        '
        'OmniaGeoToolStripMenuItem
        '
        Me.OmniaGeoToolStripMenuItem.Name = "OmniaGeoToolStripMenuItem"
        Me.OmniaGeoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OmniaGeoToolStripMenuItem.Text = "OmniaGeo"
        '
        'AutotipologieToolStripMenuItem
        '
        Me.AutotipologieToolStripMenuItem.Name = "AutotipologieToolStripMenuItem"
        Me.AutotipologieToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AutotipologieToolStripMenuItem.Text = "Autotipologie"
        '
        'AggiungimiAlDeskToolStripMenuItem
        '
        Me.AggiungimiAlDeskToolStripMenuItem.Name = "AggiungimiAlDeskToolStripMenuItem"
        Me.AggiungimiAlDeskToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AggiungimiAlDeskToolStripMenuItem.Text = "Aggiungimi al Desk"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'AttivaPregeoToolStripMenuItem
        '
        Me.AttivaPregeoToolStripMenuItem.Name = "AttivaPregeoToolStripMenuItem"
        Me.AttivaPregeoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AttivaPregeoToolStripMenuItem.Text = "Attiva Pregeo"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(67, 20)
        Me.ToolStripMenuItem7.Text = "Modalità"
        '
        'LibrettoDaDisegnoToolStripMenuItem
        '
        Me.LibrettoDaDisegnoToolStripMenuItem.Name = "LibrettoDaDisegnoToolStripMenuItem"
        Me.LibrettoDaDisegnoToolStripMenuItem.Size = New System.Drawing.Size(128, 20)
        Me.LibrettoDaDisegnoToolStripMenuItem.Text = "Libretto da Disegno"
        Me.LibrettoDaDisegnoToolStripMenuItem.Visible = False
        '
        'EstrattoToolStripMenuItem
        '
        Me.EstrattoToolStripMenuItem.Name = "EstrattoToolStripMenuItem"
        Me.EstrattoToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.EstrattoToolStripMenuItem.Text = "Estratto"
        '
        'WwToolStripMenuItem
        '
        Me.WwToolStripMenuItem.AutoToolTip = True
        Me.WwToolStripMenuItem.Image = CType(resources.GetObject("WwToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WwToolStripMenuItem.Name = "WwToolStripMenuItem"
        Me.WwToolStripMenuItem.Size = New System.Drawing.Size(28, 20)
        Me.WwToolStripMenuItem.ToolTipText = "Scatta una foto"
        '
        'FolderBrowserDialog1
        '
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1346, 694)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IxmeTra"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.RightToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.RightToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
