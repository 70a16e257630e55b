/*
 * Disposes the form's components and handles painting and clicks for the main window. When the
 * Interfaccia field is above zero, seven button Paint handlers blank each button's own text and
 * draw a two-line caption from the Bottoni entry at the matching index, using the shared fonts and
 * the MargineDidascalie offset. The menu items and toolbar buttons that switch the look only store
 * an Interfaccia value of 0 or 1 in the user settings and then restart, so the Paint handlers see
 * the new value after startup. Other handlers open the Colorefondo dialog, start a companion
 * executable or open a web address.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using OK_GeoMappa2026.My;

namespace OK_GeoMappa2026
{
    public partial class Form1 : Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // components can be null when the designer added none, so it is checked first; the
                // components are released only on an explicit Dispose, not when disposing is
                // false.
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                // Placed in finally so the base form still releases its resources even if
                // disposing the components throws.
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Playful look only (Interfaccia &gt; 0). The stored caption in Bottoni is split on CRLF:
        /// the first part is drawn as a bold title at y = 5, the second as a subtitle at y = 25,
        /// both at x = MargineDidascalie.
        /// </summary>
        private void Button2_Paint(object sender, PaintEventArgs e)
        {
            if (Interfaccia > 0)
            {
                // Emptying the button's own text keeps the default button text from showing under
                // the two custom-drawn lines.
                Button2.Text = "";
                // The caption must contain at least one CRLF, because index 1 is read below. For
                // example, "Title" CRLF "Sub" gives righe[0] as "Title" and righe[1] as "Sub", and
                // any text after a second CRLF is not drawn.
                string[] righe = Strings.Split(Bottoni[2], "\r\n");
                Graphics g = e.Graphics;
                g.DrawString(righe[0], fontTitolo, Brushes.Black, MargineDidascalie, 5);
                g.DrawString(righe[1], fontSotto, Brushes.Black, MargineDidascalie, 25);
            }
        }

        /// <summary>
        /// Same drawing as Button2_Paint, reading Bottoni[13]; each handler's index matches its
        /// button number.
        /// </summary>
        private void Button13_Paint(object sender, PaintEventArgs e)
        {
            if (Interfaccia > 0)
            {
                Button13.Text = "";
                string[] righe = Strings.Split(Bottoni[13], "\r\n");
                Graphics g = e.Graphics;
                g.DrawString(righe[0], fontTitolo, Brushes.Black, MargineDidascalie, 5);
                g.DrawString(righe[1], fontSotto, Brushes.Black, MargineDidascalie, 25);
            }
        }

        private void Button14_Paint(object sender, PaintEventArgs e)
        {
            if (Interfaccia > 0)
            {
                Button14.Text = "";
                string[] righe = Strings.Split(Bottoni[14], "\r\n");
                Graphics g = e.Graphics;
                g.DrawString(righe[0], fontTitolo, Brushes.Black, MargineDidascalie, 5);
                g.DrawString(righe[1], fontSotto, Brushes.Black, MargineDidascalie, 25);
            }
        }

        private void Button15_Paint(object sender, PaintEventArgs e)
        {
            if (Interfaccia > 0)
            {
                Button15.Text = "";
                string[] righe = Strings.Split(Bottoni[15], "\r\n");
                Graphics g = e.Graphics;
                g.DrawString(righe[0], fontTitolo, Brushes.Black, MargineDidascalie, 5);
                g.DrawString(righe[1], fontSotto, Brushes.Black, MargineDidascalie, 25);
            }
        }

        private void Button7_Paint(object sender, PaintEventArgs e)
        {
            if (Interfaccia > 0)
            {
                Button7.Text = "";
                string[] righe = Strings.Split(Bottoni[7], "\r\n");
                Graphics g = e.Graphics;
                g.DrawString(righe[0], fontTitolo, Brushes.Black, MargineDidascalie, 5);
                g.DrawString(righe[1], fontSotto, Brushes.Black, MargineDidascalie, 25);
            }
        }

        private void Button9_Paint(object sender, PaintEventArgs e)
        {
            if (Interfaccia > 0)
            {
                Button9.Text = "";
                string[] righe = Strings.Split(Bottoni[9], "\r\n");
                Graphics g = e.Graphics;
                g.DrawString(righe[0], fontTitolo, Brushes.Black, MargineDidascalie, 5);
                g.DrawString(righe[1], fontSotto, Brushes.Black, MargineDidascalie, 25);
            }
        }

        private void P7mTotusToolStripMenuItem_Click_1(object sender, EventArgs e)
        {
            // Starts OK_GeoArchivio.EXE from the application folder with the argument P7M, then
            // ends this application so the two do not keep running side by side.
            Process.Start(Application.StartupPath + @"\OK_GeoArchivio.EXE", "P7M");
            ProjectData.EndApp();
        }

        private void ToolStripButton1_Click_1(object sender, EventArgs e)
        {
            Process.Start("https://www.mapmaker.example/OK_GeoMappa2025/donazioni/donazionegeomappa.htm");
        }

        private void ColoreFondoToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // ShowDialog blocks this form until the dialog closes, and uses the default instance
            // kept by MyProject.Forms.
            MyProject.Forms.Colorefondo.ShowDialog();
        }

        private void ProfessionalToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Only the stored setting changes: the new look is applied after the restart, when the
            // setting is read again.
            Interaction.SaveSetting("OK_GeoMappa", "Finestra", "Interfaccia", "0");
            Application.Restart();
        }

        private void DivertenteToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The value 1 is above zero, so after the restart the Paint handlers draw the two-line
            // captions; the 0 stored by the Professional item leaves the standard button text.
            Interaction.SaveSetting("OK_GeoMappa", "Finestra", "Interfaccia", "1");
            Application.Restart();
        }
        /// <summary>
        /// Same two-line drawing as the other Paint handlers, from Bottoni[12].
        /// </summary>
        private void Button12_Paint(object sender, PaintEventArgs e)
        {
            if (Interfaccia > 0)
            {
                Button12.Text = "";
                string[] righe = Strings.Split(Bottoni[12], "\r\n");
                Graphics g = e.Graphics;
                g.DrawString(righe[0], fontTitolo, Brushes.Black, MargineDidascalie, 5);
                g.DrawString(righe[1], fontSotto, Brushes.Black, MargineDidascalie, 25);
            }
        }

        private void ToolStripButton3_Click(object sender, EventArgs e)
        {
            // Same effect as the Professional menu item: stores 0 and restarts.
            Interaction.SaveSetting("OK_GeoMappa", "Finestra", "Interfaccia", "0");
            Application.Restart();
        }

        private void ToolStripButton5_Click(object sender, EventArgs e)
        {
            // Same effect as the Divertente menu item: stores 1 and restarts.
            Interaction.SaveSetting("OK_GeoMappa", "Finestra", "Interfaccia", "1");
            Application.Restart();
        }

        private void ToolStripButton9_Click(object sender, EventArgs e)
        {
            MyProject.Forms.Colorefondo.ShowDialog();
        }

        private void Form1_Click(object sender, EventArgs e)
        {
            // Clicking the form itself opens the same Colorefondo dialog as the menu item and
            // toolbar button.
            MyProject.Forms.Colorefondo.ShowDialog();
        }
    }
}
