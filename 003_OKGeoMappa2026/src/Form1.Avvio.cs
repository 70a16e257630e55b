using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace OK_GeoMappa2026
{
    /// <summary>
    /// Form1's fields and their start: the look stored by the Professional / Divertente handlers,
    /// the buttons' captions for the playful look, and the background colour that Colorefondo
    /// stores.
    /// </summary>
    public partial class Form1
    {
        // 0 professional (the buttons' own captions), 1 playful (captions drawn in two lines).
        internal int Interfaccia;
        // Each button's caption "title\r\nsubtitle", by button number.
        internal string[] Bottoni = new string[16];
        // Left edge of the captions drawn in the playful look.
        internal int MargineDidascalie = 8;
        internal Font fontTitolo;
        internal Font fontSotto;

        public Form1()
        {
            InitializeComponent();
            Interfaccia = Conversions.ToInteger(Interaction.GetSetting("OK_GeoMappa", "Finestra", "Interfaccia", "0"));
            foreach (Control c in Controls)
                if (c is Button)
                    Bottoni[Conversions.ToInteger(c.Name.Substring("Button".Length))] = c.Text;
            fontTitolo = new Font(Font.FontFamily, 10, FontStyle.Bold);
            fontSotto = new Font(Font.FontFamily, 8);
            BackColor = Color.FromName(Interaction.GetSetting("OK_GeoMappa", "Configura", "Colore", BackColor.Name));
        }
    }
}
