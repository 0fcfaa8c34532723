// Stand-in for RARNET (RAR extractor): only the members RenleLor uses, over SharpCompress.
using System.IO;
using SharpCompress.Archives.Rar;
using SharpCompress.Common;
using SharpCompress.Readers;
using SharpCompress.Readers.Rar;

namespace RARNET
{
    public class Decompressor
    {
        readonly string archive;

        public Decompressor(string archive)
        {
            if (!RarArchive.IsRarFile(archive)) throw new InvalidDataException("Not a RAR archive: " + archive);
            this.archive = archive;
        }

        /// <summary>Extracts one entry (path inside the archive) below destFolder, keeping its path.</summary>
        public void UnPack(string entry, string destFolder)
        {
            if (Extract(destFolder, Key(entry)) == 0) throw new FileNotFoundException("Not in the archive: " + entry);
        }

        public void UnPackAll(string destFolder) => Extract(destFolder, null);

        // Reads the entries in order, as solid archives need.
        int Extract(string destFolder, string only)
        {
            var options = new ExtractionOptions { ExtractFullPath = true, Overwrite = true, PreserveFileTime = true };
            int count = 0;
            Directory.CreateDirectory(destFolder);
            using (var reader = RarReader.Open(archive, new ReaderOptions()))
                while (reader.MoveToNextEntry())
                    if (!reader.Entry.IsDirectory && (only == null || Key(reader.Entry.Key) == only))
                    {
                        reader.WriteEntryToDirectory(destFolder, options);
                        count++;
                    }
            return count;
        }

        static string Key(string path) => path.Replace('\\', '/').TrimStart('/').ToLowerInvariant();
    }
}
