// Stands in for what the Office hosts do outside a document: LibreOffice headless converts files, the desktop opens them.
using System;
using System.Diagnostics;
using System.IO;

namespace OfficeStandIn
{
    internal static class OfficeHost
    {
        static readonly object Gate = new object();

        internal static bool Given(object o) => o != null && !(o is System.Reflection.Missing) && !(o is DBNull);

        // The file name without folder or extension, whether the program wrote the path with \\ or /.
        internal static string BaseName(string path) => Path.GetFileNameWithoutExtension(path.Replace('\\', '/'));

        // Folder where a shown workbook or document is written for the user (~/Documents, else home).
        internal static string Shown(string fileName)
        {
            var dir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments);
            Directory.CreateDirectory(dir);
            return Path.Combine(dir, fileName);
        }

        internal static void Open(string path)
        {
            try { Process.Start(new ProcessStartInfo(path) { UseShellExecute = true }); }
            catch (Exception) { } // no desktop opener: the file stays where it was written
        }

        // Converts src (any path the program gives) to format ("pdf", "xlsx", "docx"...) at dest.
        internal static void ConvertFile(string src, string format, string dest)
        {
            var dir = Path.Combine(Path.GetTempPath(), "officestandin-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            try
            {
                var input = Path.Combine(dir, "in" + Path.GetExtension(src));
                File.Copy(src, input);
                var profile = new Uri(Path.Combine(Path.GetTempPath(), "officestandin-profile")).AbsoluteUri;
                var psi = new ProcessStartInfo("soffice", $"-env:UserInstallation={profile} --headless --norestore --convert-to {format} --outdir \"{dir}\" \"{input}\"")
                { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true };
                string err;
                lock (Gate)
                    using (var p = Process.Start(psi))
                    {
                        var e = p.StandardError.ReadToEndAsync();
                        p.StandardOutput.ReadToEnd();
                        if (!p.WaitForExit(180000)) p.Kill();
                        err = e.Result;
                    }
                var output = Path.Combine(dir, "in." + format);
                if (!File.Exists(output)) throw new IOException("LibreOffice could not convert " + src + " to " + format + ": " + err);
                File.Copy(output, dest, true);
            }
            finally { Directory.Delete(dir, true); }
        }
    }
}
