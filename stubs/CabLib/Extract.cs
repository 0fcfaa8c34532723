// Stand-in for CabLib (CAB extractor): only the members RenleLor uses, handing on to the cabextract program.
using System;
using System.Diagnostics;

namespace CabLib
{
    public class Extract
    {
        string singleFile;

        /// <summary>Limits the next ExtractFile to this entry (path inside the cabinet).</summary>
        public void SetSingleFile(string file) => singleFile = file;

        /// <summary>Extracts the cabinet (or the single file) below destFolder, keeping paths.</summary>
        public void ExtractFile(string cabFile, string destFolder)
        {
            var psi = new ProcessStartInfo("cabextract") { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true };
            psi.Arguments = "-q -d " + Quote(destFolder) + (singleFile == null ? "" : " -F " + Quote(singleFile)) + " " + Quote(cabFile);
            using (var p = Process.Start(psi))
            {
                p.StandardOutput.ReadToEnd();
                string error = p.StandardError.ReadToEnd();
                p.WaitForExit();
                if (p.ExitCode != 0) throw new InvalidOperationException("cabextract failed: " + error.Trim());
            }
        }

        // cabextract is a Unix program: paths go to it with '/' separators.
        static string Quote(string s) => "\"" + s.Replace('\\', '/').Replace("\"", "\\\"") + "\"";
    }
}
