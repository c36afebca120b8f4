// Stand-in for the MySharpZip library (not to be had): CZip.UnZipFile, the one member its callers use,
// done with System.IO.Compression.
using System;
using System.IO;
using System.IO.Compression;

namespace MySharpZip
{
    public class CZip
    {
        /// <summary>Extracts every entry of zipFile under targetDir, overwriting; returns "Success" or the error text.</summary>
        public string UnZipFile(string zipFile, string targetDir)
        {
            try
            {
                targetDir = targetDir.Replace('\\', Path.DirectorySeparatorChar);
                using (var zip = ZipFile.OpenRead(zipFile.Replace('\\', Path.DirectorySeparatorChar)))
                    foreach (var entry in zip.Entries)
                    {
                        var path = Path.Combine(targetDir, entry.FullName.Replace('\\', '/'));
                        Directory.CreateDirectory(Path.GetDirectoryName(path));
                        if (entry.Name != "") entry.ExtractToFile(path, true);
                    }
                return "Success";
            }
            catch (Exception ex)
            {
                return ex.Message;
            }
        }
    }
}
