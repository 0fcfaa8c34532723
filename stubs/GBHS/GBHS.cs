// Stand-in for the maker's help program GBHS.exe, which WP.HilfeOeffnen starts as
// GBHS.exe "<help file>" [/file:<page>]: it shows the title of that page (the start page without /file:) in a plain
// window. A help file holds one page a line, "page¦title" (the start page's name is empty); other lines are comments.
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;

static class Program
{
    [STAThread]
    static void Main(string[] args)
    {
        string page = args.Skip(1).Where(a => a.StartsWith("/file:")).Select(a => a.Substring(6)).FirstOrDefault() ?? "";
        string title = File.ReadAllLines(args[0].Replace('\\', Path.DirectorySeparatorChar))
            .Select(line => line.Split('¦')).Where(p => p.Length > 1 && p[0] == page).Select(p => p[1]).FirstOrDefault() ?? page;
        var window = new Form { Text = title, Size = new Size(480, 320) };
        window.Controls.Add(new Label { Text = title, Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter, Font = new Font(FontFamily.GenericSansSerif, 16) });
        Application.Run(window);
    }
}
