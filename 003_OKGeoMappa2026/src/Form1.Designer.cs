namespace OK_GeoMappa2026
{
    partial class Form1
    {
        // Required by the Windows Form Designer (Dispose is in Form1.cs).
        private System.ComponentModel.IContainer components = null;

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.MenuStrip1 = new System.Windows.Forms.MenuStrip();
            this.ConfiguraToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ColoreFondoToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.InterfacciaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ProfessionalToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.DivertenteToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.P7mTotusToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStrip1 = new System.Windows.Forms.ToolStrip();
            this.ToolStripButton1 = new System.Windows.Forms.ToolStripButton();
            this.ToolStripButton3 = new System.Windows.Forms.ToolStripButton();
            this.ToolStripButton5 = new System.Windows.Forms.ToolStripButton();
            this.ToolStripButton9 = new System.Windows.Forms.ToolStripButton();
            this.Button2 = new System.Windows.Forms.Button();
            this.Button7 = new System.Windows.Forms.Button();
            this.Button9 = new System.Windows.Forms.Button();
            this.Button12 = new System.Windows.Forms.Button();
            this.Button13 = new System.Windows.Forms.Button();
            this.Button14 = new System.Windows.Forms.Button();
            this.Button15 = new System.Windows.Forms.Button();
            this.MenuStrip1.SuspendLayout();
            this.ToolStrip1.SuspendLayout();
            this.SuspendLayout();
            //
            // MenuStrip1
            //
            this.MenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ConfiguraToolStripMenuItem,
            this.P7mTotusToolStripMenuItem});
            this.MenuStrip1.Location = new System.Drawing.Point(0, 0);
            this.MenuStrip1.Name = "MenuStrip1";
            this.MenuStrip1.Size = new System.Drawing.Size(560, 24);
            this.MenuStrip1.TabIndex = 0;
            //
            // ConfiguraToolStripMenuItem
            //
            this.ConfiguraToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ColoreFondoToolStripMenuItem,
            this.InterfacciaToolStripMenuItem});
            this.ConfiguraToolStripMenuItem.Name = "ConfiguraToolStripMenuItem";
            this.ConfiguraToolStripMenuItem.Text = "Configura";
            //
            // ColoreFondoToolStripMenuItem
            //
            this.ColoreFondoToolStripMenuItem.Name = "ColoreFondoToolStripMenuItem";
            this.ColoreFondoToolStripMenuItem.Text = "Colore Fondo";
            this.ColoreFondoToolStripMenuItem.Click += new System.EventHandler(this.ColoreFondoToolStripMenuItem_Click);
            //
            // InterfacciaToolStripMenuItem
            //
            this.InterfacciaToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ProfessionalToolStripMenuItem,
            this.DivertenteToolStripMenuItem});
            this.InterfacciaToolStripMenuItem.Name = "InterfacciaToolStripMenuItem";
            this.InterfacciaToolStripMenuItem.Text = "Interfaccia";
            //
            // ProfessionalToolStripMenuItem
            //
            this.ProfessionalToolStripMenuItem.Name = "ProfessionalToolStripMenuItem";
            this.ProfessionalToolStripMenuItem.Text = "Professional";
            this.ProfessionalToolStripMenuItem.Click += new System.EventHandler(this.ProfessionalToolStripMenuItem_Click);
            //
            // DivertenteToolStripMenuItem
            //
            this.DivertenteToolStripMenuItem.Name = "DivertenteToolStripMenuItem";
            this.DivertenteToolStripMenuItem.Text = "Divertente";
            this.DivertenteToolStripMenuItem.Click += new System.EventHandler(this.DivertenteToolStripMenuItem_Click);
            //
            // P7mTotusToolStripMenuItem
            //
            this.P7mTotusToolStripMenuItem.Name = "P7mTotusToolStripMenuItem";
            this.P7mTotusToolStripMenuItem.Text = "P7m Totus";
            this.P7mTotusToolStripMenuItem.Click += new System.EventHandler(this.P7mTotusToolStripMenuItem_Click_1);
            //
            // ToolStrip1
            //
            this.ToolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripButton1,
            this.ToolStripButton3,
            this.ToolStripButton5,
            this.ToolStripButton9});
            this.ToolStrip1.Location = new System.Drawing.Point(0, 24);
            this.ToolStrip1.Name = "ToolStrip1";
            this.ToolStrip1.Size = new System.Drawing.Size(560, 25);
            this.ToolStrip1.TabIndex = 1;
            //
            // ToolStripButton1
            //
            this.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.ToolStripButton1.Name = "ToolStripButton1";
            this.ToolStripButton1.Text = "Donazioni";
            this.ToolStripButton1.Click += new System.EventHandler(this.ToolStripButton1_Click_1);
            //
            // ToolStripButton3
            //
            this.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.ToolStripButton3.Name = "ToolStripButton3";
            this.ToolStripButton3.Text = "Professional";
            this.ToolStripButton3.Click += new System.EventHandler(this.ToolStripButton3_Click);
            //
            // ToolStripButton5
            //
            this.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.ToolStripButton5.Name = "ToolStripButton5";
            this.ToolStripButton5.Text = "Divertente";
            this.ToolStripButton5.Click += new System.EventHandler(this.ToolStripButton5_Click);
            //
            // ToolStripButton9
            //
            this.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.ToolStripButton9.Name = "ToolStripButton9";
            this.ToolStripButton9.Text = "Colore Fondo";
            this.ToolStripButton9.Click += new System.EventHandler(this.ToolStripButton9_Click);
            //
            // Button2
            //
            this.Button2.Location = new System.Drawing.Point(12, 62);
            this.Button2.Name = "Button2";
            this.Button2.Size = new System.Drawing.Size(260, 50);
            this.Button2.TabIndex = 2;
            this.Button2.Text = "CynoDor\r\nLibretto delle misure Pregeo";
            this.Button2.UseVisualStyleBackColor = true;
            this.Button2.Paint += new System.Windows.Forms.PaintEventHandler(this.Button2_Paint);
            //
            // Button7
            //
            this.Button7.Location = new System.Drawing.Point(288, 62);
            this.Button7.Name = "Button7";
            this.Button7.Size = new System.Drawing.Size(260, 50);
            this.Button7.TabIndex = 3;
            this.Button7.Text = "OK_Misurate\r\nStatistiche sulle distanze misurate";
            this.Button7.UseVisualStyleBackColor = true;
            this.Button7.Paint += new System.Windows.Forms.PaintEventHandler(this.Button7_Paint);
            //
            // Button9
            //
            this.Button9.Location = new System.Drawing.Point(12, 124);
            this.Button9.Name = "Button9";
            this.Button9.Size = new System.Drawing.Size(260, 50);
            this.Button9.TabIndex = 4;
            this.Button9.Text = "OK_SalvaIstantanea\r\nFoto dello schermo e archivio";
            this.Button9.UseVisualStyleBackColor = true;
            this.Button9.Paint += new System.Windows.Forms.PaintEventHandler(this.Button9_Paint);
            //
            // Button12
            //
            this.Button12.Location = new System.Drawing.Point(288, 124);
            this.Button12.Name = "Button12";
            this.Button12.Size = new System.Drawing.Size(260, 50);
            this.Button12.TabIndex = 5;
            this.Button12.Text = "OK_GeoArchivio\r\nArchivio delle pratiche";
            this.Button12.UseVisualStyleBackColor = true;
            this.Button12.Paint += new System.Windows.Forms.PaintEventHandler(this.Button12_Paint);
            //
            // Button13
            //
            this.Button13.Location = new System.Drawing.Point(12, 186);
            this.Button13.Name = "Button13";
            this.Button13.Size = new System.Drawing.Size(260, 50);
            this.Button13.TabIndex = 6;
            this.Button13.Text = "OK_Estratti\r\nEstratti di mappa";
            this.Button13.UseVisualStyleBackColor = true;
            this.Button13.Paint += new System.Windows.Forms.PaintEventHandler(this.Button13_Paint);
            //
            // Button14
            //
            this.Button14.Location = new System.Drawing.Point(288, 186);
            this.Button14.Name = "Button14";
            this.Button14.Size = new System.Drawing.Size(260, 50);
            this.Button14.TabIndex = 7;
            this.Button14.Text = "OK_Monografie\r\nMonografie dei punti fiduciali";
            this.Button14.UseVisualStyleBackColor = true;
            this.Button14.Paint += new System.Windows.Forms.PaintEventHandler(this.Button14_Paint);
            //
            // Button15
            //
            this.Button15.Location = new System.Drawing.Point(12, 248);
            this.Button15.Name = "Button15";
            this.Button15.Size = new System.Drawing.Size(260, 50);
            this.Button15.TabIndex = 8;
            this.Button15.Text = "OK_TAFMIS\r\nTAF e misurate";
            this.Button15.UseVisualStyleBackColor = true;
            this.Button15.Paint += new System.Windows.Forms.PaintEventHandler(this.Button15_Paint);
            //
            // Form1
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(560, 312);
            this.Controls.Add(this.Button2);
            this.Controls.Add(this.Button7);
            this.Controls.Add(this.Button9);
            this.Controls.Add(this.Button12);
            this.Controls.Add(this.Button13);
            this.Controls.Add(this.Button14);
            this.Controls.Add(this.Button15);
            this.Controls.Add(this.ToolStrip1);
            this.Controls.Add(this.MenuStrip1);
            this.MainMenuStrip = this.MenuStrip1;
            this.Name = "Form1";
            this.Text = "OK_GeoMappa";
            this.Click += new System.EventHandler(this.Form1_Click);
            this.MenuStrip1.ResumeLayout(false);
            this.MenuStrip1.PerformLayout();
            this.ToolStrip1.ResumeLayout(false);
            this.ToolStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal System.Windows.Forms.MenuStrip MenuStrip1;
        internal System.Windows.Forms.ToolStripMenuItem ConfiguraToolStripMenuItem;
        internal System.Windows.Forms.ToolStripMenuItem ColoreFondoToolStripMenuItem;
        internal System.Windows.Forms.ToolStripMenuItem InterfacciaToolStripMenuItem;
        internal System.Windows.Forms.ToolStripMenuItem ProfessionalToolStripMenuItem;
        internal System.Windows.Forms.ToolStripMenuItem DivertenteToolStripMenuItem;
        internal System.Windows.Forms.ToolStripMenuItem P7mTotusToolStripMenuItem;
        internal System.Windows.Forms.ToolStrip ToolStrip1;
        internal System.Windows.Forms.ToolStripButton ToolStripButton1;
        internal System.Windows.Forms.ToolStripButton ToolStripButton3;
        internal System.Windows.Forms.ToolStripButton ToolStripButton5;
        internal System.Windows.Forms.ToolStripButton ToolStripButton9;
        internal System.Windows.Forms.Button Button2;
        internal System.Windows.Forms.Button Button7;
        internal System.Windows.Forms.Button Button9;
        internal System.Windows.Forms.Button Button12;
        internal System.Windows.Forms.Button Button13;
        internal System.Windows.Forms.Button Button14;
        internal System.Windows.Forms.Button Button15;
    }
}
