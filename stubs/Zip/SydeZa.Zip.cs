// Stand-in for SydeZa.Zip (the zip component ServiziTelematici calls as SydeZa.Zip.ZipFile(zipPath, filePath)):
// writes a real zip archive holding the given file under its own name, through System.IO.Compression.
using System.IO;
using System.IO.Compression;

namespace SydeZa
{
    public static class Zip
    {
        /// <summary>Creates (or replaces) the archive zipPath with one entry: the file filePath, stored by its name.</summary>
        public static void ZipFile(string zipPath, string filePath)
        {
            using (var output = new FileStream(zipPath, FileMode.Create, FileAccess.Write))
            using (var archive = new ZipArchive(output, ZipArchiveMode.Create))
            {
                var entry = archive.CreateEntry(Path.GetFileName(filePath), CompressionLevel.Optimal);
                using (var source = File.OpenRead(filePath))
                using (var target = entry.Open())
                {
                    source.CopyTo(target);
                }
            }
        }
    }
}
