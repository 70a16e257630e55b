using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using OK_GeoMappa2026;
using OK_GeoMappa2026.My;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// OK_GeoMappa's own Form1 at work. The looks restart the program and P7m Totus ends
/// it, so those jobs run the program itself (bin/OK_GeoMappa.EXE) as a child on the tests'
/// display and click it with xdotool; the others run in the tests' process. The settings that
/// the tests change are given back afterwards.
/// </summary>
public class GeoMappaTests : IDisposable
{
    static readonly string Cartella = Path.Combine(Path.GetTempPath(), "OKGeoMappa2026.Tests");
    readonly string Interfaccia = Interaction.GetSetting("OK_GeoMappa", "Finestra", "Interfaccia", "");
    readonly string Colore = Interaction.GetSetting("OK_GeoMappa", "Configura", "Colore", "");

    static GeoMappaTests()
    {
        Environment.SetEnvironmentVariable("OK_GEO_CARTELLA", Cartella);
        Environment.SetEnvironmentVariable("OK_GEO_OSPITE_CHIUDI", "1");
        Directory.CreateDirectory(Cartella);
    }

    public void Dispose()
    {
        foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            f.Dispose();
        Ridai("Finestra", "Interfaccia", Interfaccia);
        Ridai("Configura", "Colore", Colore);
    }

    static void Ridai(string sezione, string chiave, string valore)
    {
        if (valore != "")
            Interaction.SaveSetting("OK_GeoMappa", sezione, chiave, valore);
        else if (Interaction.GetSetting("OK_GeoMappa", sezione, chiave, "") != "")
            Interaction.DeleteSetting("OK_GeoMappa", sezione, chiave);
    }

    /// <summary>
    /// Whether there is dark ink between the rows y1 and y2 near the left edge, where the playful
    /// look draws its two lines (the plain caption is centred).
    /// </summary>
    static bool Inchiostro(Bitmap img, int y1, int y2)
    {
        for (int y = y1; y < y2; y++)
            for (int x = 8; x < 24; x++)
                if (img.GetPixel(x, y).GetBrightness() < 0.4)
                    return true;
        return false;
    }

    [Theory, InlineData("1"), InlineData("0")]
    public void LAspettoSalvato_DisegnaLeDidascalieInDueRighe(string Interfaccia)
    {
        Interaction.SaveSetting("OK_GeoMappa", "Finestra", "Interfaccia", Interfaccia);
        var f = new Form1();
        f.Show();
        bool Divertente = Interfaccia == "1";
        foreach (Button b in new[] { f.Button2, f.Button7, f.Button9, f.Button12, f.Button13, f.Button14, f.Button15 })
        {
            string Didascalia = b.Text;
            // Painted as the window paints it (the Paint event and the handler wired to it).
            var img = new Bitmap(b.Width, b.Height);
            using (Graphics g = Graphics.FromImage(img))
            {
                g.Clear(Color.White);
                typeof(Control).GetMethod("OnPaint", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(b, new object[] { new PaintEventArgs(g, b.ClientRectangle) });
            }
            Assert.Equal(Didascalia, f.Bottoni[int.Parse(b.Name.Substring(6))]);
            Assert.Equal(Divertente ? "" : Didascalia, b.Text);
            Assert.Equal(Divertente, Inchiostro(img, 5, 22));
            Assert.Equal(Divertente, Inchiostro(img, 25, 40));
        }
    }

    [Fact]
    public void Professional_SalvaERiparte()
    {
        Riparte("1", "0", f => f.ToolStripButton3);
        Riparte("1", "0", f => f.ConfiguraToolStripMenuItem, f => f.InterfacciaToolStripMenuItem, f => f.ProfessionalToolStripMenuItem);
    }

    [Fact]
    public void Divertente_SalvaERiparte()
    {
        Riparte("0", "1", f => f.ToolStripButton5);
        Riparte("0", "1", f => f.ConfiguraToolStripMenuItem, f => f.InterfacciaToolStripMenuItem, f => f.DivertenteToolStripMenuItem);
    }

    [Fact]
    public void ColoreFondo_ColoraLaFinestraEloSalvaPerNome()
    {
        Interaction.SaveSetting("OK_GeoMappa", "Configura", "Colore", "Beige");
        Form1 f = MyProject.Forms.Form1;
        f.Show();
        Scegli("Aquamarine", f.ToolStripButton9.PerformClick);
        Assert.Equal(Color.Aquamarine, f.BackColor);
        Scegli("Plum", f.ColoreFondoToolStripMenuItem.PerformClick);
        Assert.Equal(Color.Plum, f.BackColor);
        Scegli("Khaki", () => typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, new object[] { EventArgs.Empty }));
        Assert.Equal(Color.Khaki, f.BackColor);
        // CynoDor reads it so at its start, and so does the next OK_GeoMappa.
        Assert.Equal(Color.Khaki, Color.FromName(Interaction.GetSetting("OK_GeoMappa", "Configura", "Colore", "Beige")));
        f.Dispose();
        Assert.Equal(Color.Khaki, MyProject.Forms.Form1.BackColor);
    }

    /// <summary>
    /// Opens the colour dialog through apri and, once it shows, picks the colour and confirms.
    /// </summary>
    static void Scegli(string colore, Action apri)
    {
        Colorefondo d = MyProject.Forms.Colorefondo;
        EventHandler scelta = null;
        scelta = (s, e) =>
        {
            if (!d.Visible)
                return;
            d.VisibleChanged -= scelta;
            d.BeginInvoke((MethodInvoker)(() => { d.ListBox1.SelectedItem = colore; d.Button1.PerformClick(); }));
        };
        d.VisibleChanged += scelta;
        apri();
    }

    [Fact]
    public void P7mTotus_AvviaOKGeoArchivioEFinisce()
    {
        Cancella("ospiti.log");
        Process p = Clicca(f => f.P7mTotusToolStripMenuItem);
        Assert.True(Finisce(p));
        Assert.Equal(0, p.ExitCode);
        Assert.EndsWith("OK_GeoArchivio.EXE|P7M", Attendi("ospiti.log").Trim());
    }

    [Fact]
    public void Donazioni_PassaLIndirizzoAlBrowser()
    {
        Cancella("ospiti.log");
        MyProject.Forms.Form1.ToolStripButton1.PerformClick();
        Assert.EndsWith("/https://www.mapmaker.example/OK_GeoMappa2025/donazioni/donazionegeomappa.htm|", Attendi("ospiti.log").Trim());
    }

    static void Cancella(string NomeFile)
    {
        foreach (string Log in Directory.GetFiles(Cartella, NomeFile, SearchOption.AllDirectories))
            File.Delete(Log);
    }

    /// <summary>
    /// Waits up to twenty seconds for a file that a stand-in writes into temp (which Mono, with
    /// MONO_IOMAP, may place in TEMP) and gives its text.
    /// </summary>
    static string Attendi(string NomeFile)
    {
        for (int i = 0; i < 200; i++, Thread.Sleep(100))
            foreach (string Trovato in Directory.GetFiles(Cartella, NomeFile, SearchOption.AllDirectories))
                return File.ReadAllText(Trovato);
        return "";
    }

    /// <summary>
    /// With the look prima stored, starts the program and clicks the path: the program stores
    /// dopo, ends and comes back (found by the mark it inherits) in that look; then it is ended.
    /// </summary>
    static void Riparte(string prima, string dopo, params Func<Form1, ToolStripItem>[] percorso)
    {
        Interaction.SaveSetting("OK_GeoMappa", "Finestra", "Interfaccia", prima);
        Assert.True(Finisce(Clicca(percorso)));
        Assert.Equal(dopo, Interaction.GetSetting("OK_GeoMappa", "Finestra", "Interfaccia", ""));
        Posa();
        Process Ripartito = Directory.GetDirectories("/proc").Select(Path.GetFileName).Where(n => n.All(char.IsDigit))
            .Where(n => { try { return File.ReadAllText("/proc/" + n + "/environ").Contains(Segno); } catch { return false; } })
            .Select(n => Process.GetProcessById(int.Parse(n))).Single();
        try
        {
            Thread.Sleep(1000);
            using (var img = new Bitmap(Bottone7.Width, Bottone7.Height))
            {
                using (Graphics g = Graphics.FromImage(img))
                    g.CopyFromScreen(600 + Bottone7.X, 600 + Bottone7.Y, 0, 0, Bottone7.Size);
                Assert.Equal(dopo == "1", Inchiostro(img, 5, 40));
            }
        }
        finally
        {
            Ripartito.Kill();
        }
    }

    static readonly string Segno = "OK_GEOMAPPA_PROVA=" + Guid.NewGuid();
    static Rectangle Bottone7;

    /// <summary>
    /// Whether the program ended within twenty seconds; else it is ended here.
    /// </summary>
    static bool Finisce(Process p)
    {
        if (p.WaitForExit(20000))
            return true;
        p.Kill();
        return false;
    }

    /// <summary>
    /// Starts bin/OK_GeoMappa.EXE as the README does, with a mark in its environment, places its
    /// window at 600,600 and clicks the items of the path there (those between are opened by
    /// hovering). Where they stand is read from a Form1 of the tests' own: the same layout.
    /// </summary>
    static Process Clicca(params Func<Form1, ToolStripItem>[] percorso)
    {
        var f = new Form1();
        f.Show();
        Bottone7 = f.Button7.Bounds;
        Point[] Punti = percorso.Select(v =>
        {
            ToolStripItem i = v(f);
            Point c = i.Owner.PointToScreen(new Point(i.Bounds.X + i.Bounds.Width / 2, i.Bounds.Y + i.Bounds.Height / 2));
            (i as ToolStripMenuItem)?.ShowDropDown();
            Application.DoEvents();
            return new Point(c.X - f.Location.X, c.Y - f.Location.Y);
        }).ToArray();
        f.Dispose();
        Application.DoEvents();

        string Radice = AppDomain.CurrentDomain.BaseDirectory;
        while (!File.Exists(Path.Combine(Radice, "bin", "OK_GeoMappa.EXE")))
            Radice = Path.GetDirectoryName(Radice.TrimEnd('/'));
        var avvio = new ProcessStartInfo("mono", "\"" + Path.Combine(Radice, "bin", "OK_GeoMappa.EXE") + "\"") { UseShellExecute = false };
        avvio.EnvironmentVariables[Segno.Split('=')[0]] = Segno.Split('=')[1];
        Process p = Process.Start(avvio);
        string Finestra = Posa();
        for (int n = 0; n < Punti.Length; n++)
            Xdotool("mousemove --window " + Finestra + " " + Punti[n].X + " " + Punti[n].Y + (n == 0 || n == Punti.Length - 1 ? " click 1" : "") + " sleep 0.8");
        return p;
    }

    /// <summary>
    /// The program's main window, once it shows (up to twenty seconds), placed at 600,600 on top.
    /// </summary>
    static string Posa()
    {
        for (int i = 0; i < 100; i++, Thread.Sleep(200))
        {
            string w = Xdotool("search --onlyvisible --name ^OK_GeoMappa$").Trim();
            if (w == "")
                continue;
            w = w.Split('\n')[0];
            Xdotool("windowmove --sync " + w + " 600 600");
            Xdotool("windowraise " + w);
            Thread.Sleep(500);
            return w;
        }
        throw new TimeoutException("OK_GeoMappa non si è aperto");
    }

    static string Xdotool(string argomenti)
    {
        using (Process x = Process.Start(new ProcessStartInfo("xdotool", argomenti) { UseShellExecute = false, RedirectStandardOutput = true }))
        {
            string uscita = x.StandardOutput.ReadToEnd();
            x.WaitForExit();
            return uscita;
        }
    }
}
