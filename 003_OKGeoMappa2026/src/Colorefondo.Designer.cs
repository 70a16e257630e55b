namespace OK_GeoMappa2026
{
    partial class Colorefondo
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.ListBox1 = new System.Windows.Forms.ListBox();
            this.Button1 = new System.Windows.Forms.Button();
            this.Button2 = new System.Windows.Forms.Button();
            this.SuspendLayout();
            //
            // ListBox1
            //
            this.ListBox1.Location = new System.Drawing.Point(12, 12);
            this.ListBox1.Name = "ListBox1";
            this.ListBox1.Size = new System.Drawing.Size(200, 238);
            this.ListBox1.TabIndex = 0;
            this.ListBox1.DoubleClick += new System.EventHandler(this.Button1_Click);
            //
            // Button1
            //
            this.Button1.Location = new System.Drawing.Point(12, 258);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(95, 25);
            this.Button1.TabIndex = 1;
            this.Button1.Text = "OK";
            this.Button1.UseVisualStyleBackColor = true;
            this.Button1.Click += new System.EventHandler(this.Button1_Click);
            //
            // Button2
            //
            this.Button2.Location = new System.Drawing.Point(117, 258);
            this.Button2.Name = "Button2";
            this.Button2.Size = new System.Drawing.Size(95, 25);
            this.Button2.TabIndex = 2;
            this.Button2.Text = "Annulla";
            this.Button2.UseVisualStyleBackColor = true;
            this.Button2.Click += new System.EventHandler(this.Button2_Click);
            //
            // Colorefondo
            //
            this.AcceptButton = this.Button1;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.Button2;
            this.ClientSize = new System.Drawing.Size(224, 295);
            this.Controls.Add(this.ListBox1);
            this.Controls.Add(this.Button1);
            this.Controls.Add(this.Button2);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Colorefondo";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Colore Fondo";
            this.ResumeLayout(false);
        }

        internal System.Windows.Forms.ListBox ListBox1;
        internal System.Windows.Forms.Button Button1;
        internal System.Windows.Forms.Button Button2;
    }
}
