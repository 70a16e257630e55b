using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using OK_GeoMappa2026.My;

namespace OK_GeoMappa2026
{
    /// <summary>
    /// The background colour of the suite: a list of named colours. The chosen one colours the
    /// main window and is stored by name in OK_GeoMappa/Configura/Colore, which CynoDor reads at
    /// its start with Color.FromName.
    /// </summary>
    public partial class Colorefondo : Form
    {
        public Colorefondo()
        {
            InitializeComponent();
            foreach (KnownColor k in Enum.GetValues(typeof(KnownColor)))
                if (!Color.FromKnownColor(k).IsSystemColor && k != KnownColor.Transparent)
                    ListBox1.Items.Add(k.ToString());
            ListBox1.SelectedItem = Interaction.GetSetting("OK_GeoMappa", "Configura", "Colore", "");
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            if (ListBox1.SelectedItem != null)
            {
                string Colore = ListBox1.SelectedItem.ToString();
                Interaction.SaveSetting("OK_GeoMappa", "Configura", "Colore", Colore);
                MyProject.Forms.Form1.BackColor = Color.FromName(Colore);
            }
            Close();
        }

        private void Button2_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
