// Stand-in for the host's esriSystem zip archive class: a .zip file read and written through System.IO.Compression.
namespace ESRI.ArcGIS.esriSystem
{
    using System.Collections.Generic;
    using System.IO;
    using System.IO.Compression;
    using System.Linq;

    public interface IZipArchive
    {
        void CreateArchive(string archiveName);
        void OpenArchive(string archiveName);
        void AddFile(string fileName);
        IEnumBSTR GetFileNames();
        void ExtractFile(string fileName, string destinationFolder);
        void CloseArchive();
    }

    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("FB22F4C4-4C54-4AD7-9A10-86AEC0077237"), System.Runtime.InteropServices.CoClass(typeof(ZipArchiveClass))] public interface ZipArchive : IZipArchive { }

    public class ZipArchiveClass : ZipArchive
    {
        private System.IO.Compression.ZipArchive m_zip;
        public void CreateArchive(string archiveName) { m_zip = ZipFile.Open(archiveName, ZipArchiveMode.Create); }
        public void OpenArchive(string archiveName) { m_zip = ZipFile.OpenRead(archiveName); }
        /// <summary>The file is stored under its name, without its folder.</summary>
        public void AddFile(string fileName) { m_zip.CreateEntryFromFile(fileName, Path.GetFileName(fileName)); }
        public IEnumBSTR GetFileNames() { return new Names(m_zip.Entries.Select(e => e.FullName)); }
        /// <summary>The destination folder is created when it is missing.</summary>
        public void ExtractFile(string fileName, string destinationFolder) { Directory.CreateDirectory(destinationFolder); m_zip.GetEntry(fileName).ExtractToFile(Path.Combine(destinationFolder, fileName), true); }
        public void CloseArchive() { m_zip.Dispose(); m_zip = null; }

        private class Names : IEnumBSTR
        {
            private readonly List<string> m_names;
            private int m_next;
            public Names(IEnumerable<string> names) { m_names = names.ToList(); }
            public string Next() { return m_next < m_names.Count ? m_names[m_next++] : null; }
            public void Reset() { m_next = 0; }
        }
    }
}
