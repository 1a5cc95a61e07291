// Stands in for OpenNETCF.Desktop.Communication (RAPI to a Windows CE handheld): a folder plays the device's file system.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;

namespace OpenNETCF.Desktop.Communication
{
    public class RAPIException : Exception
    {
        public RAPIException(string message) : base(message) { }
    }

    public class FileInformation
    {
        /// <summary>
        /// Only the name is filled in here; the real OpenNETCF FileInformation also reports the
        /// file's size, attributes and creation, access and write times.
        /// </summary>
        public string FileName { get; internal set; }
    }

    public class FileList : IEnumerable
    {
        internal readonly List<FileInformation> Files = new List<FileInformation>();
        public int Count { get { return Files.Count; } }
        public IEnumerator GetEnumerator() { return Files.GetEnumerator(); }
    }

    public class RAPI : IDisposable
    {
        // RAPI_DEVICE_DIR names the folder; by default ~/devices/wince. The device is present while the folder exists.
        private static string Root
        {
            get
            {
                var dir = Environment.GetEnvironmentVariable("RAPI_DEVICE_DIR");
                return string.IsNullOrEmpty(dir)
                    ? Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "devices", "wince") : dir;
            }
        }

        public bool DevicePresent { get { return Directory.Exists(Root); } }

        public void Connect()
        {
            if (!DevicePresent) throw new RAPIException("Timeout waiting for device connection");
        }

        private string OnDevice(string path)
        {
            Connect();
            return Path.Combine(Root, path.Replace('\\', '/').TrimStart('/').Replace('/', Path.DirectorySeparatorChar));
        }

        private static void Copy(string from, string to, bool overwrite)
        {
            if (!File.Exists(from)) throw new RAPIException("Could not open file " + from);
            if (File.Exists(to) && !overwrite) throw new RAPIException("File " + to + " already exists");
            File.Copy(from, to, true);
        }

        public void CopyFileToDevice(string localFile, string remoteFile, bool overwrite = false)
        {
            Copy(localFile, OnDevice(remoteFile), overwrite);
        }

        public void CopyFileFromDevice(string localFile, string remoteFile, bool overwrite = false)
        {
            Copy(OnDevice(remoteFile), localFile, overwrite);
        }

        public void DeleteDeviceFile(string fileName)
        {
            var path = OnDevice(fileName);
            if (!File.Exists(path)) throw new RAPIException("Could not delete file " + fileName);
            File.Delete(path);
        }

        public bool DeviceFileExists(string remoteFileName)
        {
            return File.Exists(OnDevice(remoteFileName));
        }

        // The files of a device folder whose names match the pattern's last part (* and ? wildcards).
        public FileList EnumFiles(string fileName)
        {
            var path = OnDevice(fileName);
            var list = new FileList();
            var dir = Path.GetDirectoryName(path);
            if (Directory.Exists(dir))
                foreach (var f in Directory.GetFiles(dir, Path.GetFileName(path)))
                    list.Files.Add(new FileInformation { FileName = Path.GetFileName(f) });
            return list;
        }

        public void Dispose() { }
    }
}
