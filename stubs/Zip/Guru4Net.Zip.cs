// Stand-in for Guru4Net.Zip (the unzip component AggiornamentoDordalix calls as Guru4Net.Zip.UnZip(zipPath, folder),
// and unqualified after "Imports AggiornamentoDordalix.Guru4Net.Zip", hence the namespace): extracts every entry of
// a real zip archive into the folder, over existing files, through System.IO.Compression.
using System.IO;
using System.IO.Compression;

namespace AggiornamentoDordalix.Guru4Net
{
    public static class Zip
    {
        /// <summary>Extracts all entries of zipPath into folder (created if missing), keeping the entries' folders
        /// and overwriting files already there.</summary>
        public static void UnZip(string zipPath, string folder)
        {
            string root = ToLocal(folder);
            if (root.Length == 0) root = ".";
            Directory.CreateDirectory(root);
            using (FileStream input = File.OpenRead(ToLocal(zipPath)))
            using (ZipArchive archive = new ZipArchive(input, ZipArchiveMode.Read))
            {
                foreach (ZipArchiveEntry entry in archive.Entries)
                {
                    string target = Path.Combine(root, ToLocal(entry.FullName));
                    if (entry.FullName.EndsWith("/") || entry.FullName.EndsWith("\\"))
                    {
                        Directory.CreateDirectory(target);
                        continue;
                    }
                    string dir = Path.GetDirectoryName(target);
                    if (!string.IsNullOrEmpty(dir)) Directory.CreateDirectory(dir);
                    using (Stream source = entry.Open())
                    using (FileStream output = new FileStream(target, FileMode.Create, FileAccess.Write))
                    {
                        source.CopyTo(output);
                    }
                    File.SetLastWriteTime(target, entry.LastWriteTime.DateTime);
                }
            }
        }

        // The callers build paths with "\"; entries may use either separator.
        static string ToLocal(string path)
        {
            return path.Replace('\\', Path.DirectorySeparatorChar).Replace('/', Path.DirectorySeparatorChar);
        }
    }
}
