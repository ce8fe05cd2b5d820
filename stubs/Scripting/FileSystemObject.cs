// Stand-in for Microsoft Scripting Runtime (Scripting.FileSystemObject, File, TextStream, IOMode, Tristate) – only the
// members Dochádzkomer calls, doing the work with System.IO. ANSI text (TristateFalse, TristateUseDefault) is read and
// written in code page 1250 (Central European), as the program's files are; TristateTrue is UTF-16.
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;

namespace Scripting
{
    /// <summary>
    /// Imitates the Scripting Runtime's file-system object with System.IO. FileSystemObjectClass
    /// checks paths and builds a TextStream, which opens a single FileStream for reading,
    /// overwriting or appending. That stream is shared with other readers, writers and deleters,
    /// and each write is flushed at once; Close releases the stream.
    /// </summary>
    public enum IOMode
    {
        ForReading = 1,
        ForWriting = 2,
        ForAppending = 8
    }

    public enum Tristate
    {
        TristateTrue = -1,
        TristateFalse = 0,
        TristateUseDefault = -2
    }

    public interface FileSystemObject
    {
        bool FileExists(string FileSpec);
        bool FolderExists(string FolderSpec);
        TextStream OpenTextFile(string FileName, IOMode IOMode = IOMode.ForReading, bool Create = false, Tristate Format = Tristate.TristateFalse);
        TextStream CreateTextFile(string FileName, bool Overwrite = true, bool Unicode = false);
        File GetFile(string FilePath);
        void DeleteFile(string FileSpec, bool Force = false);
        string GetParentFolderName(string Path);
        string GetFileName(string Path);
    }

    /// <summary>Also made by CreateObject("Scripting.FileSystemObject").</summary>
    [ProgId("Scripting.FileSystemObject")]
    public class FileSystemObjectClass : FileSystemObject
    {
        public bool FileExists(string FileSpec)
        {
            return System.IO.File.Exists(FileSpec);
        }

        public bool FolderExists(string FolderSpec)
        {
            return Directory.Exists(FolderSpec);
        }

        public TextStream OpenTextFile(string FileName, IOMode IOMode = IOMode.ForReading, bool Create = false, Tristate Format = Tristate.TristateFalse)
        {
            if (!Create && !System.IO.File.Exists(FileName)) throw new FileNotFoundException("File not found", FileName);
            // Windows names are case-blind: a file that is there under other case is opened, not made anew.
            if (Create && !System.IO.File.Exists(FileName))
            {
                string p = FileName.Replace('\\', Path.DirectorySeparatorChar), dir = Path.GetDirectoryName(p);
                if (Directory.Exists(dir))
                    foreach (string f in Directory.GetFiles(dir))
                        if (string.Equals(Path.GetFileName(f), Path.GetFileName(p), StringComparison.OrdinalIgnoreCase)) FileName = f;
            }
            return new TextStream(FileName, IOMode, Format);
        }

        public TextStream CreateTextFile(string FileName, bool Overwrite = true, bool Unicode = false)
        {
            if (!Overwrite && System.IO.File.Exists(FileName)) throw new IOException("File already exists: " + FileName);
            return new TextStream(FileName, IOMode.ForWriting, Unicode ? Tristate.TristateTrue : Tristate.TristateFalse);
        }

        public File GetFile(string FilePath)
        {
            if (!System.IO.File.Exists(FilePath)) throw new FileNotFoundException("File not found", FilePath);
            return new File(FilePath);
        }

        /// <summary>
        /// Wildcards in FileSpec are taken literally here, so a name such as *.tmp is reported as
        /// not found, unlike the Scripting Runtime, which deletes every file that matches.
        /// </summary>
        public void DeleteFile(string FileSpec, bool Force = false)
        {
            if (!System.IO.File.Exists(FileSpec)) throw new FileNotFoundException("File not found", FileSpec);
            FileInfo fi = new FileInfo(FileSpec);
            if (fi.IsReadOnly)
            {
                if (!Force) throw new UnauthorizedAccessException("Permission denied: " + FileSpec);
                fi.IsReadOnly = false;
            }
            fi.Delete();
        }

        public string GetParentFolderName(string Path)
        {
            string p = TrimEnd(Path);
            int i = LastSeparator(p);
            if (i < 0) return "";
            // A drive or root keeps its separator ("c:\", "/").
            if (i == 0 || p[i] == ':' || p[i - 1] == ':') return p.Substring(0, i + 1);
            return p.Substring(0, i);
        }

        public string GetFileName(string Path)
        {
            string p = TrimEnd(Path);
            return p.Substring(LastSeparator(p) + 1);
        }

        private static int LastSeparator(string p)
        {
            int i = p.LastIndexOfAny(new[] { '\\', '/' });
            return i >= 0 ? i : p.IndexOf(':');
        }

        private static string TrimEnd(string p)
        {
            p = p ?? "";
            while (p.Length > 1 && (p.EndsWith("\\") || p.EndsWith("/")) && !p.EndsWith(":\\") && !p.EndsWith(":/")) p = p.Substring(0, p.Length - 1);
            return p;
        }
    }

    public class File
    {
        private readonly string path;

        internal File(string path) { this.path = path; }

        public TextStream OpenAsTextStream(IOMode IOMode = IOMode.ForReading, Tristate Format = Tristate.TristateFalse)
        {
            return new TextStream(path, IOMode, Format);
        }
    }

    public class TextStream
    {
        private static readonly Encoding Ansi = Encoding.GetEncoding(1250);
        private StreamReader reader;
        private StreamWriter writer;

        internal TextStream(string path, IOMode mode, Tristate format)
        {
            Encoding enc = format == Tristate.TristateTrue ? (Encoding)new UnicodeEncoding(false, true) : Ansi;
            FileShare share = FileShare.ReadWrite | FileShare.Delete;
            if (mode == IOMode.ForReading)
            {
                FileStream fs = new FileStream(path, FileMode.OpenOrCreate, FileAccess.Read, share);
                reader = new StreamReader(fs, enc, format == Tristate.TristateTrue);
            }
            else
            {
                FileStream fs = mode == IOMode.ForAppending
                    ? new FileStream(path, FileMode.Append, FileAccess.Write, share)
                    : new FileStream(path, FileMode.Create, FileAccess.Write, share);
                writer = new StreamWriter(fs, enc) { AutoFlush = true };
            }
        }

        private StreamReader Reader
        {
            get { if (reader == null) throw new IOException("Bad file mode"); return reader; }
        }

        private StreamWriter Writer
        {
            get { if (writer == null) throw new IOException("Bad file mode"); return writer; }
        }

        public bool AtEndOfStream
        {
            get { return Reader.Peek() < 0; }
        }

        public string ReadLine()
        {
            if (AtEndOfStream) throw new EndOfStreamException("Input past end of file");
            return Reader.ReadLine();
        }

        public string Read(int Characters)
        {
            if (AtEndOfStream) throw new EndOfStreamException("Input past end of file");
            char[] buf = new char[Math.Max(0, Characters)];
            int n = Reader.ReadBlock(buf, 0, buf.Length);
            return new string(buf, 0, n);
        }

        public void SkipLine()
        {
            ReadLine();
        }

        public void Write(string Text)
        {
            Writer.Write(Text);
        }

        public void WriteLine(string Text = "")
        {
            Writer.Write(Text + "\r\n");
        }

        public void WriteBlankLines(int Lines)
        {
            for (int i = 0; i < Lines; i++) Writer.Write("\r\n");
        }

        public void Close()
        {
            if (reader != null) reader.Dispose();
            if (writer != null) writer.Dispose();
            reader = null;
            writer = null;
        }
    }
}
