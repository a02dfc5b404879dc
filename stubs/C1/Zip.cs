// Stand-in for the ComponentOne zip library (C1.C1Zip), written from the parts' callers: a zip file
// opened through System.IO.Compression whose entries (names, sizes) are listed and extracted next to it.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;

namespace C1.C1Zip
{
    public class C1ZipFile
    {
        public C1ZipFile() { Entries = new C1ZipEntryCollection(this); }
        public C1ZipFile(string fileName) : this() { Open(fileName); }
        public string FileName { get; private set; }
        public C1ZipEntryCollection Entries { get; }

        // Reads the entry list; a file that is no zip archive throws, and the file stays closed.
        public void Open(string fileName)
        {
            var path = Path.GetFullPath(fileName);
            using (var z = ZipFile.OpenRead(path))
                Entries.Items = z.Entries.Select(e => new C1ZipEntry(e.FullName, e.Length, e.CompressedLength, e.LastWriteTime.DateTime)).ToList();
            FileName = path;
        }
        public void Close() { FileName = null; Entries.Items = new List<C1ZipEntry>(); }
    }

    public class C1ZipEntry
    {
        internal C1ZipEntry(string name, long size, long compressed, DateTime date) { FileName = name; SizeUncompressed = size; SizeCompressed = compressed; Date = date; }
        public string FileName { get; }
        public long SizeUncompressed { get; }
        public long SizeCompressed { get; }
        public DateTime Date { get; }
    }

    public class C1ZipEntryCollection : IEnumerable<C1ZipEntry>
    {
        private readonly C1ZipFile _zip;
        internal List<C1ZipEntry> Items = new List<C1ZipEntry>();
        internal C1ZipEntryCollection(C1ZipFile zip) { _zip = zip; }
        public int Count => Items.Count;
        public C1ZipEntry this[int i] => Items[i];
        public C1ZipEntry this[string name] => Items.FirstOrDefault(e => string.Equals(e.FileName, name, StringComparison.OrdinalIgnoreCase));
        public bool Contains(string name) => this[name] != null;

        // Extracts the entry into the zip file's folder, overwriting a file of that name.
        public void Extract(string entryName) => Extract(entryName, Path.Combine(Path.GetDirectoryName(_zip.FileName ?? throw new InvalidOperationException("No zip file open.")), Path.GetFileName(entryName)));
        public void Extract(string entryName, string destFileName)
        {
            if (_zip.FileName == null) throw new InvalidOperationException("No zip file open.");
            using (var z = ZipFile.OpenRead(_zip.FileName))
            {
                var e = z.Entries.FirstOrDefault(x => string.Equals(x.FullName, entryName, StringComparison.OrdinalIgnoreCase))
                    ?? throw new FileNotFoundException("Entry not found in zip file.", entryName);
                e.ExtractToFile(destFileName, true);
            }
        }
        public IEnumerator<C1ZipEntry> GetEnumerator() => Items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => Items.GetEnumerator();
    }
}
