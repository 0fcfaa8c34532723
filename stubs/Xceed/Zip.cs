// Stand-in for Xceed Zip for .NET (Zip and Compression parts): only the members RenleLor uses, over DotNetZip.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Ionic.Zip;
using Xceed.Compression;
using CompressionMethod = Xceed.Compression.CompressionMethod;
using Xceed.FileSystem;

namespace Xceed.Compression
{
    /// <summary>Values are deflate levels.</summary>
    public enum CompressionLevel { Lowest = 1, Highest = 9 }

    /// <summary>DotNetZip cannot write Deflate64: entries are written with Deflate, which every reader reads.</summary>
    public enum CompressionMethod { Deflated64 = 9 }
}

namespace Xceed.Zip
{
    public enum EncryptionMethod { WinZipAes = 1 }

    /// <summary>Keeps the key the program sets; nothing here checks it.</summary>
    public static class Licenser
    {
        public static string LicenseKey { get; set; }
    }

    public class ZipEvents
    {
        public event EventHandler<ByteProgressionEventArgs> ByteProgression;

        internal void OnByteProgression(object sender, long processed) => ByteProgression?.Invoke(sender, new ByteProgressionEventArgs(processed));
    }

    public class ZippedFile : AbstractFile
    {
        readonly ZipArchive archive;
        readonly string name;

        internal ZippedFile(ZipArchive archive, string name) { this.archive = archive; this.name = name; }

        ZipEntry Entry => archive.Read()[name] ?? throw new FileNotFoundException("Not in the archive: " + name);

        public override string Name => name.Substring(name.LastIndexOf('/') + 1);
        public override string FullName => "\\" + name.Replace('/', '\\');
        public override bool Exists => archive.Exists && archive.Read()[name] != null;
        public override long Size => Entry.UncompressedSize;
        public override AbstractFolder ParentFolder => new AbstractFolder(archive, name.Substring(0, name.LastIndexOf('/') + 1));
        internal override DateTime LastWrite => Entry.LastModified;

        internal override Stream OpenRead()
        {
            var entry = Entry;
            string password = archive.DefaultDecryptionPassword;
            try { return entry.OpenReader(password); }
            catch (Exception ex) when (ex is BadPasswordException || entry.UsesEncryption && string.IsNullOrEmpty(password))
            {
                throw new IOException("Invalid decryption password for " + FullName + ".", ex);
            }
        }
    }

    /// <summary>
    /// A zip file. Outside BeginUpdate/EndUpdate each change is written at once; inside, changes are written at
    /// the last EndUpdate, except that an empty archive is written entry by entry as files are added (so progress
    /// events come while each file is packed) until an entry would be replaced.
    /// </summary>
    public class ZipArchive : AbstractFolder
    {
        readonly string file;
        readonly List<string> moved = new List<string>();
        ZipFile zip;
        ZipOutputStream output;
        bool changed;
        int updates;

        public ZipArchive(DiskFile zipFile) : base(null, "") { Archive = this; file = zipFile.FullName; }

        /// <summary>Archives are always written as one file.</summary>
        public bool AllowSpanning { get; set; }
        public CompressionLevel DefaultCompressionLevel { get; set; }
        public CompressionMethod DefaultCompressionMethod { get; set; }
        public EncryptionMethod DefaultEncryptionMethod { get; set; }
        public int DefaultEncryptionStrength { get; set; }
        public string DefaultEncryptionPassword { get; set; }
        public string DefaultDecryptionPassword { get; set; }
        public DiskFolder TempFolder { get; set; }
        public AbstractFolder RootFolder => this;

        public override bool Exists => File.Exists(file);

        public override void Create()
        {
            using (var empty = new ZipFile()) empty.Save(file);
        }

        public AbstractFile GetFile(string name) => new ZippedFile(this, name.Replace('\\', '/').TrimStart('/'));

        /// <summary>Files matching mask (wildcards on the name), in all folders when recursive, else in the root.</summary>
        public AbstractFile[] GetFiles(bool recursive, string mask)
        {
            var match = new Regex("^" + Regex.Escape(mask == "*.*" ? "*" : mask).Replace(@"\*", ".*").Replace(@"\?", ".") + "$", RegexOptions.IgnoreCase);
            return Read().Entries
                .Where(e => !e.IsDirectory && (recursive || !e.FileName.Contains("/")) && match.IsMatch(e.FileName.Substring(e.FileName.LastIndexOf('/') + 1)))
                .Select(e => (AbstractFile)new ZippedFile(this, e.FileName)).ToArray();
        }

        public void BeginUpdate() => updates++;

        public void EndUpdate()
        {
            if (updates > 0 && --updates == 0) Save();
        }

        /// <summary>Reads the archive anew at next use (not inside an update, whose changes are pending).</summary>
        public void Refresh()
        {
            if (updates > 0) return;
            zip?.Dispose();
            zip = null;
        }

        internal ZipFile Read()
        {
            if (zip != null) return zip;
            zip = File.Exists(file) ? ZipFile.Read(file) : new ZipFile(file);
            zip.AlternateEncoding = Encoding.UTF8;
            zip.AlternateEncodingUsage = ZipOption.Always;
            zip.UseZip64WhenSaving = Zip64Option.AsNecessary;
            return zip;
        }

        internal AbstractFile Add(string name, AbstractFile source, ZipEvents events, bool replace, bool move)
        {
            if (!source.Exists) throw new FileNotFoundException("File not found: " + source.FullName);
            if (updates > 0 && output == null && Read().Count == 0)
            {
                zip.Dispose();
                zip = null;
                output = new ZipOutputStream(file) { AlternateEncoding = Encoding.UTF8, AlternateEncodingUsage = ZipOption.Always, EnableZip64 = Zip64Option.AsNecessary };
            }
            if (output != null && output.ContainsEntry(name))
            {
                output.Dispose(); // to replace an entry, the rest of the update goes through the archive written so far
                output = null;
            }
            if (output != null)
            {
                output.CompressionLevel = Level;
                output.Password = Password;
                output.Encryption = Encryption;
                output.PutNextEntry(name).LastModified = source.LastWrite;
                using (var from = source.OpenRead()) AbstractFile.Copy(from, output, events, source);
            }
            else
            {
                var z = Read();
                if (z[name] != null)
                {
                    if (!replace) throw new IOException("Already in the archive: " + name);
                    z.RemoveEntry(name);
                }
                z.CompressionLevel = Level;
                z.Password = Password;
                z.Encryption = Encryption;
                z.AddEntry(name, n => source.OpenRead(), (n, s) => s.Dispose()).LastModified = source.LastWrite;
                changed = true;
            }
            if (move) moved.Add(source.FullName);
            if (updates == 0) Save();
            return new ZippedFile(this, name);
        }

        string Password => string.IsNullOrEmpty(DefaultEncryptionPassword) ? null : DefaultEncryptionPassword;

        EncryptionAlgorithm Encryption => Password == null ? EncryptionAlgorithm.None
            : DefaultEncryptionMethod != EncryptionMethod.WinZipAes ? EncryptionAlgorithm.PkzipWeak
            : DefaultEncryptionStrength == 128 ? EncryptionAlgorithm.WinZipAes128 : EncryptionAlgorithm.WinZipAes256;

        Ionic.Zlib.CompressionLevel Level => DefaultCompressionLevel == 0 ? Ionic.Zlib.CompressionLevel.Default : (Ionic.Zlib.CompressionLevel)(int)DefaultCompressionLevel;

        void Save()
        {
            if (output != null) output.Dispose();
            else if (changed)
            {
                if (TempFolder != null) zip.TempFileFolder = Directory.CreateDirectory(TempFolder.FullName).FullName;
                zip.Save();
            }
            zip?.Dispose();
            zip = null;
            output = null;
            changed = false;
            foreach (var f in moved) File.Delete(f);
            moved.Clear();
        }
    }
}
