// Stand-in for the programs that the suite starts and that are not in this repository
// (Notepad, the browser, OK_GeoArchivio, OK_Estratti, OK_OmniaGeo, OK_TAFMIS, OK_Monografie,
// OK_AutoTipologie, Elab2dxf). One program, started by a small script under each of their
// names, which hands it that name first (Mono hands a managed program that it finds under
// another name, or under a URL, to a new mono by that name, which then cannot open it). It notes in
// temp\ospiti.log of the suite's data folder the name it was started under and what it was
// handed, then shows it. Started as Notepad it is a plain text editor that saves on closing.
// With OK_GEO_OSPITE_CHIUDI=1 in the environment (the tests) it notes and ends at once, and
// OK_GEO_CARTELLA names the data folder that a test uses in place of Documents\OK_Geo.
// Started as OK_Estratti with ASSOCIA it lists the extracts of Pregeo's estratti folder (the
// setting OK_GeoMappa/Pregeo/Cartella, else the stand-in in stubs/ beside bin/) and writes the
// path of the one chosen into TEMP\ESTRATTOASSOCIATO.txt; in the tests' mode it chooses only the
// extract named in OK_GEO_OSPITE_SCELTA, if that folder holds it.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

static class Ospite
{
    [STAThread]
    static void Main(string[] args)
    {
        string percorso = args[0];
        string nome = Path.GetFileName(percorso);
        string cartella = Path.Combine(Environment.GetEnvironmentVariable("OK_GEO_CARTELLA")
            ?? Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OK_Geo"), "temp");
        Directory.CreateDirectory(cartella);
        string consegnato = string.Join(" ", args, 1, args.Length - 1);
        string file = Ritrova("/", consegnato.Replace('\\', '/').TrimStart('/')) ?? consegnato;
        File.AppendAllText(Path.Combine(cartella, "ospiti.log"), percorso + "|" + file + Environment.NewLine);
        bool chiudi = Environment.GetEnvironmentVariable("OK_GEO_OSPITE_CHIUDI") == "1";
        if (nome.ToUpperInvariant() == "OK_ESTRATTI.EXE" && consegnato == "ASSOCIA")
        {
            Associa(Path.Combine(Path.GetDirectoryName(cartella), "TEMP", "ESTRATTOASSOCIATO.txt"), chiudi);
            return;
        }
        if (chiudi)
            return;

        var finestra = new Form { Text = nome + " (stand-in)", Size = new Size(640, 480) };
        var testo = new TextBox { Multiline = true, Dock = DockStyle.Fill, ScrollBars = ScrollBars.Both, Font = new Font(FontFamily.GenericMonospace, 10) };
        finestra.Controls.Add(testo);
        if (nome.ToUpperInvariant() == "NOTEPAD.EXE" && File.Exists(file))
        {
            testo.Text = File.ReadAllText(file).Replace("\r\n", "\n").Replace("\n", "\r\n");
            finestra.Text = file + " - Notepad (stand-in)";
            finestra.FormClosing += (s, e) => File.WriteAllText(file, testo.Text.Replace("\r\n", "\n").Replace("\n", "\r\n"));
        }
        else
        {
            testo.ReadOnly = true;
            testo.Text = "Stand-in of " + percorso + "\r\n\r\nHanded: " + file;
        }
        Application.Run(finestra);
    }

    // Mono splits what a program hands on as a shell would, so a backslash that the suite writes
    // between folders is lost: "/root/OK_Geo\temp\a.txt" arrives as "/root/OK_Geotempa.txt".
    // The file is found again by walking the folders whose names, one after the other, spell
    // what arrived (without case, as MONO_IOMAP reads names).
    static string Ritrova(string cartella, string resto)
    {
        if (!Directory.Exists(cartella))
            return null;
        foreach (string voce in Directory.GetFileSystemEntries(cartella))
        {
            string nome = Path.GetFileName(voce);
            if (!resto.StartsWith(nome, StringComparison.OrdinalIgnoreCase))
                continue;
            string seguito = resto.Substring(nome.Length).TrimStart('/');
            string trovato = seguito == "" ? (File.Exists(voce) ? voce : null) : Ritrova(voce, seguito);
            if (trovato != null)
                return trovato;
        }
        return null;
    }

    static void Associa(string risultato, bool chiudi)
    {
        string drive = Microsoft.VisualBasic.Interaction.GetSetting("OK_GeoMappa", "Pregeo", "Cartella",
            Path.Combine(Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/')), "stubs"));
        string estratti = Path.Combine(drive.Replace('\\', '/'), "pregeo", "estratti");
        string[] elenco = Directory.Exists(estratti) ? Directory.GetFiles(estratti) : new string[0];
        Action<string> scegli = f => File.WriteAllText(risultato, f);
        if (chiudi)
        {
            foreach (string f in elenco)
                if (Path.GetFileName(f) == Environment.GetEnvironmentVariable("OK_GEO_OSPITE_SCELTA"))
                    scegli(f);
            return;
        }
        var finestra = new Form { Text = "OK_Estratti (stand-in): associa un estratto", Size = new Size(480, 360) };
        var lista = new ListBox { Dock = DockStyle.Fill };
        lista.Items.AddRange(elenco);
        var associa = new Button { Text = "Associa", Dock = DockStyle.Bottom };
        associa.Click += (s, e) => { if (lista.SelectedItem != null) { scegli((string)lista.SelectedItem); finestra.Close(); } };
        finestra.Controls.Add(lista);
        finestra.Controls.Add(associa);
        Application.Run(finestra);
    }
}
