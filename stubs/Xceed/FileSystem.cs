// Stand-in for Xceed FileSystem (part of Xceed Zip for .NET): only the members RenleLor uses, over System.IO.
using System;
using System.IO;
using Xceed.Zip;

namespace Xceed.FileSystem
{
    public abstract class FileSystemItem
    {
        public abstract string FullName { get; }
        public abstract bool Exists { get; }
        public virtual void Create() => throw new NotSupportedException("Create is not supported for " + FullName);
    }

    /// <summary>A folder; as itself, a folder inside a zip archive (Prefix "" is the root, else "a/b/").</summary>
    public class AbstractFolder : FileSystemItem
    {
        internal ZipArchive Archive;
        internal readonly string Prefix;

        internal AbstractFolder(ZipArchive archive, string prefix) { Archive = archive; Prefix = prefix; }

        public override string FullName => "\\" + Prefix.TrimEnd('/').Replace('/', '\\');
        public override bool Exists => Archive.Exists;
    }

    public class DiskFolder : AbstractFolder
    {
        readonly string path;

        public DiskFolder(string fullName) : base(null, "") { path = fullName; }

        public override string FullName => path;
        public override bool Exists => Directory.Exists(path);
    }

    public abstract class AbstractFile : FileSystemItem
    {
        public abstract string Name { get; }
        public abstract long Size { get; }
        public abstract AbstractFolder ParentFolder { get; }
        internal abstract DateTime LastWrite { get; }
        internal abstract Stream OpenRead();

        public AbstractFile CopyTo(FileSystemItem destination, bool replaceExisting) => CopyTo(null, destination, replaceExisting, false);

        public AbstractFile CopyTo(ZipEvents events, object userData, FileSystemItem destination, bool replaceExisting) => CopyTo(events, destination, replaceExisting, false);

        /// <summary>Into a zip folder the file keeps its name; into a disk folder likewise; a DiskFile is the target itself.</summary>
        internal AbstractFile CopyTo(ZipEvents events, FileSystemItem destination, bool replace, bool move)
        {
            var folder = destination as AbstractFolder;
            if (folder?.Archive != null) return folder.Archive.Add(folder.Prefix + Name, this, events, replace, move);
            string target = folder != null ? Path.Combine(folder.FullName, Name) : destination.FullName;
            if (!replace && File.Exists(target)) throw new IOException("The file already exists: " + target);
            using (var from = OpenRead())
            {
                Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(target)));
                using (var to = File.Create(target)) Copy(from, to, events, this);
            }
            File.SetLastWriteTime(target, LastWrite);
            if (move) File.Delete(FullName);
            return new DiskFile(target);
        }

        internal static void Copy(Stream from, Stream to, ZipEvents events, object sender)
        {
            var buffer = new byte[81920];
            long done = 0;
            for (int n; (n = from.Read(buffer, 0, buffer.Length)) > 0;)
            {
                to.Write(buffer, 0, n);
                done += n;
                events?.OnByteProgression(sender, done);
            }
        }
    }

    public class DiskFile : AbstractFile
    {
        readonly string path;

        public DiskFile(string fullName) { path = fullName; }

        public override string FullName => path;
        public override string Name => path.Substring(path.LastIndexOfAny(new[] { '/', '\\' }) + 1);
        public override bool Exists => File.Exists(path);
        public override long Size => new FileInfo(path).Length;
        public override AbstractFolder ParentFolder => new DiskFolder(Path.GetDirectoryName(path));
        internal override DateTime LastWrite => File.GetLastWriteTime(path);
        internal override Stream OpenRead() => File.OpenRead(path);

        public void Delete() => File.Delete(path);

        /// <summary>Into a zip archive the source is deleted once the archive is written (at EndUpdate in an update).</summary>
        public AbstractFile MoveTo(FileSystemItem destination, bool replaceExisting) => CopyTo(null, destination, replaceExisting, true);
    }

    public class ByteProgression
    {
        internal ByteProgression(long processed) { Processed = processed; }

        public long Processed { get; }
    }

    public class ByteProgressionEventArgs : EventArgs
    {
        internal ByteProgressionEventArgs(long processed) { CurrentFileBytes = new ByteProgression(processed); }

        /// <summary>Bytes of the current file read so far.</summary>
        public ByteProgression CurrentFileBytes { get; }
    }
}
