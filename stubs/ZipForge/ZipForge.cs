// Stand-in for ComponentAce ZipForge.NET (commercial, not served by any registry): only the members that
// GestZip (Bridator.Framework.Base.Serv_Utility) and clsGestZip (Bridator.Framework.Base.Pres_FileDialog) call.
// Archives are read and written by DotNetZip (Ionic.Zip, NuGet DotNetZip 1.16.0).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using ComponentAce.Compression.Archiver;
using Ionic.Zip;

namespace ComponentAce.Compression.Archiver
{
    public enum ProcessOperation { Add, Update, Extract, Test, Delete, Move, Repair }
    public enum ProgressPhase { Start, Process, End }

    public class ArchiveItem
    {
        public ArchiveItem() { }
        public ArchiveItem(string fileName) { FileName = fileName; }
        /// <summary>Name of the file (when adding: the path of the file on disk).</summary>
        public string FileName { get; set; } = "";
        /// <summary>Folder of the item inside the archive, without trailing separator.</summary>
        public string StoredPath { get; set; } = "";
        public long UncompressedSize { get; set; }
        internal int Index;
    }

    public delegate void OverallProgressHandler(object sender, double progress, TimeSpan timeElapsed, TimeSpan timeLeft, ProcessOperation operation, ProgressPhase progressPhase, ref bool cancel);
    public delegate void FileProgressHandler(object sender, string fileName, double progress, TimeSpan timeElapsed, TimeSpan timeLeft, ProcessOperation operation, ProgressPhase progressPhase, ref bool cancel);
    public delegate void ExtractFileHandler(object sender, ref ArchiveItem item);
}

namespace ComponentAce.Compression.ZipForge
{
    public enum Zip64Mode { Disabled, Auto, Always }
    public enum CompressionMethod { Stored, Deflated }
    public enum StorePathMode { NoPath, RelativePath, FullPath }
    public enum OverwriteMode { Never, Always }

    public class ZipOptions
    {
        public StorePathMode StorePath { get; set; } = StorePathMode.RelativePath;
        public bool Recurse { get; set; }
        public OverwriteMode Overwrite { get; set; } = OverwriteMode.Always;
        public bool CreateDirs { get; set; } = true;
    }

    public class ZipForge : IDisposable
    {
        private ZipFile _zip;
        private Exception _damage;
        private bool _modified;
        private string _mask;
        private int _pos;
        /// <summary>
        /// Progress events count elapsed time from when this object was built, and always pass
        /// TimeSpan.Zero as the time left. ZipForge instead estimates the time left.
        /// </summary>
        private readonly DateTime _start = DateTime.Now;

        public string FileName { get; set; } = "";
        public string Password { get; set; } = "";
        public string BaseDir { get; set; } = "";
        public Zip64Mode Zip64Mode { get; set; } = Zip64Mode.Disabled;
        public int CompressionMode { get; set; } = 5;
        public CompressionMethod CompressionMethod { get; set; } = CompressionMethod.Deflated;
        public ZipOptions Options { get; } = new ZipOptions();

        public event OverallProgressHandler OnOverallProgress;
        public event FileProgressHandler OnFileProgress;
        public event ExtractFileHandler OnExtractFile;

        private static string N(string p) => p == null ? "" : (Path.DirectorySeparatorChar == '/' ? p.Replace('\\', '/') : p);

        /// <summary>True when the file starts with a zip signature (local file header or empty archive); a damaged
        /// central directory is found later, by reading, testing or repairing.</summary>
        public bool IsValidArchiveFile()
        {
            string f = N(FileName);
            if (!File.Exists(f)) return false;
            var sig = new byte[4];
            using (var fs = File.OpenRead(f)) { if (fs.Read(sig, 0, 4) < 4) return false; }
            return sig[0] == 0x50 && sig[1] == 0x4B && ((sig[2] == 3 && sig[3] == 4) || (sig[2] == 5 && sig[3] == 6));
        }

        public void OpenArchive(FileMode mode) => OpenArchive(mode, FileAccess.ReadWrite);

        public void OpenArchive(FileMode mode, FileAccess access)
        {
            CloseArchive();
            string f = N(FileName);
            bool exists = File.Exists(f);
            if (!exists && (mode == FileMode.Open || mode == FileMode.Truncate))
                throw new FileNotFoundException("Archive not found", f);
            if (exists && mode != FileMode.Create && mode != FileMode.CreateNew)
            {
                // A damaged archive still opens, as for RepairArchive; reading it then fails.
                try { _zip = ZipFile.Read(f); } catch (ZipException ex) { _damage = ex; }
                _modified = false;
            }
            else
            {
                _zip = new ZipFile(f);
                _modified = true;
            }
        }

        public void CloseArchive()
        {
            _damage = null;
            if (_zip == null) return;
            try
            {
                if (_modified)
                {
                    _zip.UseZip64WhenSaving = Zip64Mode == Zip64Mode.Disabled ? Zip64Option.Never : (Zip64Mode == Zip64Mode.Always ? Zip64Option.Always : Zip64Option.AsNecessary);
                    _zip.Save();
                }
            }
            finally
            {
                _zip.Dispose();
                _zip = null;
                _modified = false;
            }
        }

        private ZipFile Zip => _zip ?? throw (_damage != null ? new ZipException("Archive is damaged: " + _damage.Message, _damage) : (Exception)new InvalidOperationException("Archive is not open"));

        private static Regex MaskRegex(string mask)
        {
            mask = string.IsNullOrEmpty(mask) ? "*" : mask;
            if (mask == "*.*") mask = "*";
            return new Regex("^" + Regex.Escape(mask).Replace(@"\*", ".*").Replace(@"\?", ".") + "$", RegexOptions.IgnoreCase);
        }

        private string InArchiveDir(string file)
        {
            switch (Options.StorePath)
            {
                case StorePathMode.NoPath: return "";
                case StorePathMode.FullPath:
                    string dir = Path.GetDirectoryName(Path.GetFullPath(file)) ?? "";
                    return dir.Substring(Path.GetPathRoot(dir).Length);
                default:
                    string b = Path.GetFullPath(N(BaseDir) == "" ? "." : N(BaseDir)).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
                    string d = (Path.GetDirectoryName(Path.GetFullPath(file)) ?? "") + Path.DirectorySeparatorChar;
                    return d.StartsWith(b, StringComparison.OrdinalIgnoreCase) ? d.Substring(b.Length).TrimEnd(Path.DirectorySeparatorChar) : "";
            }
        }

        private bool Add(string file, int current, int total)
        {
            bool cancel = false;
            // The entry is only queued in the ZipFile, and DotNetZip reads and compresses the disk
            // file when CloseArchive saves. So the End event and the 100 here fire before any data
            // is written, and a file removed meanwhile fails at CloseArchive. ZipForge writes the
            // data during AddFiles.
            OnFileProgress?.Invoke(this, file, 0, DateTime.Now - _start, TimeSpan.Zero, ProcessOperation.Add, ProgressPhase.Start, ref cancel);
            if (cancel) return false;
            string dir = InArchiveDir(file);
            string name = (dir == "" ? "" : dir.Replace('\\', '/') + "/") + Path.GetFileName(file);
            ZipEntry old = Zip[name];
            if (old != null)
            {
                if (Options.Overwrite == OverwriteMode.Never) return true;
                Zip.RemoveEntry(old);
            }
            ZipEntry e = Zip.AddFile(file, dir);
            e.CompressionMethod = CompressionMethod == CompressionMethod.Stored ? Ionic.Zip.CompressionMethod.None : Ionic.Zip.CompressionMethod.Deflate;
            e.CompressionLevel = (Ionic.Zlib.CompressionLevel)Math.Max(0, Math.Min(9, CompressionMode));
            if (!string.IsNullOrEmpty(Password)) { e.Password = Password; e.Encryption = EncryptionAlgorithm.PkzipWeak; }
            _modified = true;
            OnFileProgress?.Invoke(this, file, 100, DateTime.Now - _start, TimeSpan.Zero, ProcessOperation.Add, ProgressPhase.End, ref cancel);
            OnOverallProgress?.Invoke(this, 100.0 * current / total, DateTime.Now - _start, TimeSpan.Zero, ProcessOperation.Add, ProgressPhase.Process, ref cancel);
            return !cancel;
        }

        /// <summary>Adds the files matching the mask (relative to BaseDir unless rooted); Options.Recurse descends into subfolders.</summary>
        public void AddFiles(string fileMask, FileAttributes attributes)
        {
            string spec = N(fileMask);
            if (!Path.IsPathRooted(spec)) spec = Path.Combine(N(BaseDir) == "" ? "." : N(BaseDir), spec);
            string dir = Path.GetDirectoryName(spec);
            string pattern = Path.GetFileName(spec);
            if (Directory.Exists(spec)) { dir = spec; pattern = "*"; }
            if (string.IsNullOrEmpty(dir) || !Directory.Exists(dir)) return;
            Regex rx = MaskRegex(pattern);
            var files = Directory.GetFiles(dir, "*", Options.Recurse ? SearchOption.AllDirectories : SearchOption.TopDirectoryOnly)
                .Where(f => rx.IsMatch(Path.GetFileName(f))).OrderBy(f => f, StringComparer.Ordinal).ToList();
            for (int i = 0; i < files.Count; i++)
                if (!Add(files[i], i + 1, files.Count)) return;
        }

        public void AddItem(ArchiveItem item) => Add(N(item.FileName), 1, 1);

        private List<ZipEntry> Matching(string mask)
        {
            Regex rx = MaskRegex(N(mask).Replace('\\', '/'));
            bool withPath = mask != null && (mask.Contains("/") || mask.Contains("\\"));
            return Zip.Entries.Where(e => !e.IsDirectory && rx.IsMatch(withPath ? e.FileName : Path.GetFileName(e.FileName.TrimEnd('/')))).ToList();
        }

        private static void Fill(ArchiveItem item, ZipEntry e, int index)
        {
            string n = e.FileName.TrimEnd('/');
            int p = n.LastIndexOf('/');
            item.FileName = p < 0 ? n : n.Substring(p + 1);
            item.StoredPath = p < 0 ? "" : n.Substring(0, p).Replace('/', Path.DirectorySeparatorChar);
            item.UncompressedSize = e.UncompressedSize;
            item.Index = index;
        }

        public bool FindFirst(string fileMask, ArchiveItem item)
        {
            _mask = fileMask;
            _pos = -1;
            return FindNext(item);
        }

        public bool FindNext(ArchiveItem item)
        {
            List<ZipEntry> list = Matching(_mask);
            _pos++;
            if (_pos >= list.Count) return false;
            Fill(item, list[_pos], _pos);
            return true;
        }

        /// <summary>Reads every matching entry and checks its CRC; a damaged entry or a wrong password throws.</summary>
        public void TestFiles(string fileMask)
        {
            List<ZipEntry> list = Matching(fileMask);
            for (int i = 0; i < list.Count; i++)
            {
                bool cancel = false;
                OnFileProgress?.Invoke(this, list[i].FileName, 0, DateTime.Now - _start, TimeSpan.Zero, ProcessOperation.Test, ProgressPhase.Start, ref cancel);
                if (string.IsNullOrEmpty(Password)) list[i].Extract(Stream.Null); else list[i].ExtractWithPassword(Stream.Null, Password);
                OnOverallProgress?.Invoke(this, 100.0 * (i + 1) / list.Count, DateTime.Now - _start, TimeSpan.Zero, ProcessOperation.Test, ProgressPhase.Process, ref cancel);
                if (cancel) return;
            }
        }

        /// <summary>Extracts the matching entries into BaseDir, keeping their folders when Options.CreateDirs is set.</summary>
        public void ExtractFiles(string fileMask)
        {
            List<ZipEntry> list = Matching(fileMask);
            string baseDir = N(BaseDir);
            for (int i = 0; i < list.Count; i++)
            {
                ZipEntry e = list[i];
                var item = new ArchiveItem();
                Fill(item, e, i);
                bool cancel = false;
                OnFileProgress?.Invoke(this, item.FileName, 0, DateTime.Now - _start, TimeSpan.Zero, ProcessOperation.Extract, ProgressPhase.Start, ref cancel);
                if (cancel) return;
                string dest = Options.CreateDirs ? Path.Combine(baseDir, item.StoredPath, item.FileName) : Path.Combine(baseDir, item.FileName);
                if (!(File.Exists(dest) && Options.Overwrite == OverwriteMode.Never))
                {
                    Directory.CreateDirectory(Path.GetDirectoryName(dest));
                    using (var fs = new FileStream(dest, FileMode.Create, FileAccess.Write))
                    {
                        if (string.IsNullOrEmpty(Password)) e.Extract(fs); else e.ExtractWithPassword(fs, Password);
                    }
                    OnExtractFile?.Invoke(this, ref item);
                }
                OnOverallProgress?.Invoke(this, 100.0 * (i + 1) / list.Count, DateTime.Now - _start, TimeSpan.Zero, ProcessOperation.Extract, ProgressPhase.Process, ref cancel);
                if (cancel) return;
            }
        }

        /// <summary>Rebuilds the central directory of the archive (in place, or into a new file).</summary>
        public void RepairArchive() => RepairArchive("");

        public void RepairArchive(string repairedFileName)
        {
            string f = N(FileName);
            if (_zip != null) { _zip.Dispose(); _zip = null; _modified = false; }
            string target = N(repairedFileName);
            if (target != "" && target != f) File.Copy(f, target, true); else target = f;
            ZipFile.FixZipDirectory(target);
            _damage = null;
            FileName = target;
            _zip = ZipFile.Read(target);
        }

        public void Dispose() => CloseArchive();
    }
}
