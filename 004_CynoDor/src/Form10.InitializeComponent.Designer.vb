Partial Class Form10
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form10))
        Me.Punti = New System.Windows.Forms.ListBox()
        Me.Nomi = New System.Windows.Forms.ListBox()
        Me.Descrizioni = New System.Windows.Forms.ListBox()
        Me.HPrisma = New System.Windows.Forms.ListBox()
        Me.LINEE = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PuntoFinito = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Schema = New System.Windows.Forms.ListBox()
        Me.Stazioni = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LIBRETTO = New System.Windows.Forms.ListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PuntiIper = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.HStazione = New System.Windows.Forms.ListBox()
        Me.Quota = New System.Windows.Forms.ListBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Stazioni1 = New System.Windows.Forms.ListBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.RiordinoPunti = New System.Windows.Forms.ListBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LibrettoDaDisegnoDXF2DATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriLibrettoDaDisegnoZIPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiapriLibrettoDaDisegnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaLibrettoDaDisegnoZIPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostraCalcoliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriDXFOriginaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.PuntiStazione = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Punti
        '
        Me.Punti.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Punti.FormattingEnabled = True
        Me.Punti.ItemHeight = 14
        Me.Punti.Location = New System.Drawing.Point(1350, 133)
        Me.Punti.Name = "Punti"
        Me.Punti.Size = New System.Drawing.Size(230, 46)
        Me.Punti.Sorted = True
        Me.Punti.TabIndex = 0
        Me.Punti.Visible = False
        '
        'Nomi
        '
        Me.Nomi.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nomi.FormattingEnabled = True
        Me.Nomi.ItemHeight = 14
        Me.Nomi.Location = New System.Drawing.Point(1353, 189)
        Me.Nomi.Name = "Nomi"
        Me.Nomi.Size = New System.Drawing.Size(203, 32)
        Me.Nomi.Sorted = True
        Me.Nomi.TabIndex = 1
        Me.Nomi.Visible = False
        '
        'Descrizioni
        '
        Me.Descrizioni.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descrizioni.FormattingEnabled = True
        Me.Descrizioni.ItemHeight = 14
        Me.Descrizioni.Location = New System.Drawing.Point(1353, 317)
        Me.Descrizioni.Name = "Descrizioni"
        Me.Descrizioni.Size = New System.Drawing.Size(193, 32)
        Me.Descrizioni.Sorted = True
        Me.Descrizioni.TabIndex = 2
        Me.Descrizioni.Visible = False
        '
        'HPrisma
        '
        Me.HPrisma.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HPrisma.FormattingEnabled = True
        Me.HPrisma.ItemHeight = 14
        Me.HPrisma.Location = New System.Drawing.Point(1353, 375)
        Me.HPrisma.Name = "HPrisma"
        Me.HPrisma.Size = New System.Drawing.Size(195, 32)
        Me.HPrisma.Sorted = True
        Me.HPrisma.TabIndex = 3
        Me.HPrisma.Visible = False
        '
        'LINEE
        '
        Me.LINEE.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LINEE.FormattingEnabled = True
        Me.LINEE.ItemHeight = 14
        Me.LINEE.Location = New System.Drawing.Point(1350, 470)
        Me.LINEE.Name = "LINEE"
        Me.LINEE.Size = New System.Drawing.Size(255, 32)
        Me.LINEE.Sorted = True
        Me.LINEE.TabIndex = 4
        Me.LINEE.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1350, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "POINT"
        Me.Label1.Visible = False
        '
        'PuntoFinito
        '
        Me.PuntoFinito.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuntoFinito.FormattingEnabled = True
        Me.PuntoFinito.ItemHeight = 14
        Me.PuntoFinito.Location = New System.Drawing.Point(395, 49)
        Me.PuntoFinito.Name = "PuntoFinito"
        Me.PuntoFinito.Size = New System.Drawing.Size(486, 438)
        Me.PuntoFinito.TabIndex = 6
        Me.PuntoFinito.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1353, 173)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Nomi"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1353, 358)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 14)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "HP"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1353, 301)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Descrizioni"
        Me.Label4.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(1353, 454)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Linee"
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1197, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Punti Finiti"
        Me.Label5.Visible = False
        '
        'Schema
        '
        Me.Schema.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schema.FormattingEnabled = True
        Me.Schema.ItemHeight = 14
        Me.Schema.Location = New System.Drawing.Point(1350, 535)
        Me.Schema.Name = "Schema"
        Me.Schema.Size = New System.Drawing.Size(185, 60)
        Me.Schema.Sorted = True
        Me.Schema.TabIndex = 12
        Me.Schema.Visible = False
        '
        'Stazioni
        '
        Me.Stazioni.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stazioni.FormattingEnabled = True
        Me.Stazioni.ItemHeight = 14
        Me.Stazioni.Location = New System.Drawing.Point(12, 500)
        Me.Stazioni.Name = "Stazioni"
        Me.Stazioni.Size = New System.Drawing.Size(145, 158)
        Me.Stazioni.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 484)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Stazioni"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1348, 511)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Schema"
        Me.Label8.Visible = False
        '
        'LIBRETTO
        '
        Me.LIBRETTO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LIBRETTO.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LIBRETTO.ForeColor = System.Drawing.Color.Navy
        Me.LIBRETTO.FormattingEnabled = True
        Me.LIBRETTO.ItemHeight = 14
        Me.LIBRETTO.Location = New System.Drawing.Point(12, 44)
        Me.LIBRETTO.Name = "LIBRETTO"
        Me.LIBRETTO.Size = New System.Drawing.Size(635, 382)
        Me.LIBRETTO.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(193, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Libretto DAT - Anteprima - Senza Nome"
        '
        'PuntiIper
        '
        Me.PuntiIper.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuntiIper.FormattingEnabled = True
        Me.PuntiIper.ItemHeight = 14
        Me.PuntiIper.Location = New System.Drawing.Point(1350, 615)
        Me.PuntiIper.Name = "PuntiIper"
        Me.PuntiIper.Size = New System.Drawing.Size(279, 32)
        Me.PuntiIper.TabIndex = 18
        Me.PuntiIper.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(163, 500)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(49, 47)
        Me.Button1.TabIndex = 19
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(163, 613)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(49, 47)
        Me.Button2.TabIndex = 20
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'HStazione
        '
        Me.HStazione.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HStazione.FormattingEnabled = True
        Me.HStazione.ItemHeight = 14
        Me.HStazione.Location = New System.Drawing.Point(1356, 413)
        Me.HStazione.Name = "HStazione"
        Me.HStazione.Size = New System.Drawing.Size(204, 32)
        Me.HStazione.Sorted = True
        Me.HStazione.TabIndex = 22
        Me.HStazione.Visible = False
        '
        'Quota
        '
        Me.Quota.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quota.FormattingEnabled = True
        Me.Quota.ItemHeight = 14
        Me.Quota.Location = New System.Drawing.Point(1350, 227)
        Me.Quota.Name = "Quota"
        Me.Quota.Size = New System.Drawing.Size(287, 60)
        Me.Quota.Sorted = True
        Me.Quota.TabIndex = 23
        Me.Quota.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label12.Location = New System.Drawing.Point(650, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Libretto di Riferimento"
        '
        'ListBox1
        '
        Me.ListBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.ForeColor = System.Drawing.Color.Black
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(653, 44)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(635, 382)
        Me.ListBox1.TabIndex = 30
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(653, 462)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox1.TabIndex = 31
        Me.CheckBox1.Text = "Importa Righe 0-9"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(653, 433)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(228, 23)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "Importa Libretto di Riferimento"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(887, 433)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(233, 23)
        Me.Button5.TabIndex = 33
        Me.Button5.Text = "Elimina Libretto di Riferimento"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(653, 531)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(153, 17)
        Me.CheckBox2.TabIndex = 34
        Me.CheckBox2.Text = "Importa Relazione Tecnica"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(653, 554)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox3.TabIndex = 35
        Me.CheckBox3.Text = "Importa Modello Censudario"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(653, 600)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox4.TabIndex = 36
        Me.CheckBox4.Text = "Importa Righe 8"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(653, 508)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox5.TabIndex = 37
        Me.CheckBox5.Text = "Importa Descrizioni"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(653, 577)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox6.TabIndex = 38
        Me.CheckBox6.Text = "Importa Righe 7"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Stazioni1
        '
        Me.Stazioni1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stazioni1.FormattingEnabled = True
        Me.Stazioni1.ItemHeight = 14
        Me.Stazioni1.Location = New System.Drawing.Point(54, 547)
        Me.Stazioni1.Name = "Stazioni1"
        Me.Stazioni1.Size = New System.Drawing.Size(145, 60)
        Me.Stazioni1.Sorted = True
        Me.Stazioni1.TabIndex = 39
        Me.Stazioni1.Visible = False
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Location = New System.Drawing.Point(653, 485)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox7.TabIndex = 40
        Me.CheckBox7.Text = "Importa Righe GPS"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Location = New System.Drawing.Point(888, 484)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox8.TabIndex = 41
        Me.CheckBox8.Text = "Importa HS, HP"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(231, 480)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(163, 17)
        Me.RadioButton1.TabIndex = 42
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Orientamento Stazioni a Nord"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(231, 503)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(171, 17)
        Me.RadioButton2.TabIndex = 43
        Me.RadioButton2.Text = "Azzera su stazione Precedente"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(231, 526)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(208, 17)
        Me.RadioButton3.TabIndex = 44
        Me.RadioButton3.Text = "Orienta come da Libretto di Riferimento"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Location = New System.Drawing.Point(888, 462)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox9.TabIndex = 45
        Me.CheckBox9.Text = "Importa Poligonali"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Location = New System.Drawing.Point(887, 507)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(164, 17)
        Me.CheckBox10.TabIndex = 46
        Me.CheckBox10.Text = "Inserisci separatore di Blocco"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.Location = New System.Drawing.Point(359, 433)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(288, 23)
        Me.Button6.TabIndex = 47
        Me.Button6.Text = "Copia come Libretto di Riferimento >>>>>"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(231, 553)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 110)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(49, 65)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "H Prisma Default"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(52, 82)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 30
        Me.TextBox2.Text = "2.00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(49, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "H Stazione Default"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(52, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 28
        Me.TextBox1.Text = "1.50"
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.Location = New System.Drawing.Point(887, 530)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox11.TabIndex = 49
        Me.CheckBox11.Text = "Riordino Punti Stazione"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'RiordinoPunti
        '
        Me.RiordinoPunti.FormattingEnabled = True
        Me.RiordinoPunti.Location = New System.Drawing.Point(1286, 27)
        Me.RiordinoPunti.Name = "RiordinoPunti"
        Me.RiordinoPunti.Size = New System.Drawing.Size(98, 95)
        Me.RiordinoPunti.Sorted = True
        Me.RiordinoPunti.TabIndex = 50
        Me.RiordinoPunti.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button7.Location = New System.Drawing.Point(12, 433)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(200, 22)
        Me.Button7.TabIndex = 51
        Me.Button7.Text = "Ricarica da DXF Originale"
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LibrettoDaDisegnoDXF2DATToolStripMenuItem, Me.MostraCalcoliToolStripMenuItem, Me.ApriDXFOriginaleToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1505, 24)
        Me.MenuStrip1.TabIndex = 54
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'LibrettoDaDisegnoDXF2DATToolStripMenuItem
        '
        Me.LibrettoDaDisegnoDXF2DATToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ApriLibrettoDaDisegnoZIPToolStripMenuItem, Me.RiapriLibrettoDaDisegnoToolStripMenuItem, Me.SalvaLibrettoDaDisegnoZIPToolStripMenuItem})
        Me.LibrettoDaDisegnoDXF2DATToolStripMenuItem.Name = "LibrettoDaDisegnoDXF2DATToolStripMenuItem"
        Me.LibrettoDaDisegnoDXF2DATToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.LibrettoDaDisegnoDXF2DATToolStripMenuItem.Text = "File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(294, 22)
        Me.ToolStripMenuItem1.Text = "Apri Disegno DXF"
        '
        'ApriLibrettoDaDisegnoZIPToolStripMenuItem
        '
        Me.ApriLibrettoDaDisegnoZIPToolStripMenuItem.Name = "ApriLibrettoDaDisegnoZIPToolStripMenuItem"
        Me.ApriLibrettoDaDisegnoZIPToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ApriLibrettoDaDisegnoZIPToolStripMenuItem.Text = "Apri Libretto da Disegno (ZIP)"
        Me.ApriLibrettoDaDisegnoZIPToolStripMenuItem.Visible = False
        '
        'RiapriLibrettoDaDisegnoToolStripMenuItem
        '
        Me.RiapriLibrettoDaDisegnoToolStripMenuItem.Name = "RiapriLibrettoDaDisegnoToolStripMenuItem"
        Me.RiapriLibrettoDaDisegnoToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.RiapriLibrettoDaDisegnoToolStripMenuItem.Text = "Salva con Nome Libretto da Disegno (ZIP)"
        Me.RiapriLibrettoDaDisegnoToolStripMenuItem.Visible = False
        '
        'SalvaLibrettoDaDisegnoZIPToolStripMenuItem
        '
        Me.SalvaLibrettoDaDisegnoZIPToolStripMenuItem.Name = "SalvaLibrettoDaDisegnoZIPToolStripMenuItem"
        Me.SalvaLibrettoDaDisegnoZIPToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.SalvaLibrettoDaDisegnoZIPToolStripMenuItem.Text = "Salva Libretto da Disegno (ZIP)"
        Me.SalvaLibrettoDaDisegnoZIPToolStripMenuItem.Visible = False
        '
        'MostraCalcoliToolStripMenuItem
        '
        Me.MostraCalcoliToolStripMenuItem.Name = "MostraCalcoliToolStripMenuItem"
        Me.MostraCalcoliToolStripMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.MostraCalcoliToolStripMenuItem.Text = "Mostra Calcoli"
        '
        'ApriDXFOriginaleToolStripMenuItem
        '
        Me.ApriDXFOriginaleToolStripMenuItem.Name = "ApriDXFOriginaleToolStripMenuItem"
        Me.ApriDXFOriginaleToolStripMenuItem.Size = New System.Drawing.Size(116, 20)
        Me.ApriDXFOriginaleToolStripMenuItem.Text = "Apri DXF Originale"
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Checked = True
        Me.CheckBox12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox12.Location = New System.Drawing.Point(888, 553)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox12.TabIndex = 55
        Me.CheckBox12.Text = "Importa Altimetrie"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Location = New System.Drawing.Point(887, 577)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(147, 17)
        Me.CheckBox13.TabIndex = 56
        Me.CheckBox13.Text = "Aggiungi solo Punti Nuovi"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'PuntiStazione
        '
        Me.PuntiStazione.FormattingEnabled = True
        Me.PuntiStazione.Location = New System.Drawing.Point(1118, 526)
        Me.PuntiStazione.Name = "PuntiStazione"
        Me.PuntiStazione.Size = New System.Drawing.Size(226, 95)
        Me.PuntiStazione.Sorted = True
        Me.PuntiStazione.TabIndex = 57
        Me.PuntiStazione.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(1141, 394)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(206, 108)
        Me.ListBox2.TabIndex = 58
        Me.ListBox2.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 669)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1505, 25)
        Me.ToolStrip1.TabIndex = 60
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(101, 22)
        Me.ToolStripButton1.Text = "Salva e Chiudi"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripButton3.Text = "Annulla"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'Form10
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1505, 694)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.PuntiStazione)
        Me.Controls.Add(Me.CheckBox13)
        Me.Controls.Add(Me.CheckBox12)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.RiordinoPunti)
        Me.Controls.Add(Me.CheckBox11)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.PuntiIper)
        Me.Controls.Add(Me.Schema)
        Me.Controls.Add(Me.LINEE)
        Me.Controls.Add(Me.CheckBox10)
        Me.Controls.Add(Me.CheckBox9)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.PuntoFinito)
        Me.Controls.Add(Me.CheckBox8)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.Stazioni1)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Quota)
        Me.Controls.Add(Me.HStazione)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LIBRETTO)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Stazioni)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HPrisma)
        Me.Controls.Add(Me.Descrizioni)
        Me.Controls.Add(Me.Nomi)
        Me.Controls.Add(Me.Punti)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form10"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "            "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
