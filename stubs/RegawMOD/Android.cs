// Stands in for RegawMOD's Android library (AndroidController, Device over adb): a folder plays the one connected device.
using System;
using System.Collections.Generic;
using System.IO;

namespace RegawMOD.Android
{
    public sealed class AndroidController
    {
        private static readonly AndroidController instance = new AndroidController();
        private readonly List<string> connected = new List<string>();

        public static AndroidController Instance { get { return instance; } }

        // ANDROID_DEVICE_DIR names the folder; by default ~/devices/android. The device is connected while the folder exists.
        internal static string Root
        {
            get
            {
                var dir = Environment.GetEnvironmentVariable("ANDROID_DEVICE_DIR");
                return string.IsNullOrEmpty(dir)
                    ? Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "devices", "android") : dir;
            }
        }

        public List<string> ConnectedDevices { get { return connected; } }
        public bool HasConnectedDevices { get { return connected.Count > 0; } }

        public void UpdateDeviceList()
        {
            connected.Clear();
            if (Directory.Exists(Root)) connected.Add(Path.GetFileName(Path.GetFullPath(Root).TrimEnd(Path.DirectorySeparatorChar)));
        }

        public Device GetConnectedDevice(string serial)
        {
            return connected.Contains(serial) ? new Device(serial, Root) : null;
        }
    }

    public class Device
    {
        private readonly string root;
        internal Device(string serial, string root) { SerialNumber = serial; this.root = root; }

        public string SerialNumber { get; private set; }

        private string OnDevice(string path)
        {
            return Path.Combine(root, path.Replace('\\', '/').TrimStart('/').Replace('/', Path.DirectorySeparatorChar));
        }

        // Copies a file from the device to this machine; false when it could not be copied.
        public bool PullFile(string fileOnDevice, string destination, int timeout)
        {
            return Copy(OnDevice(fileOnDevice), destination);
        }

        // Copies a file of this machine onto the device, making its folder as adb push does.
        public bool PushFile(string filePath, string destinationFilePath, int timeout)
        {
            var target = OnDevice(destinationFilePath);
            Directory.CreateDirectory(Path.GetDirectoryName(target));
            return Copy(filePath, target);
        }

        private static bool Copy(string from, string to)
        {
            try
            {
                File.Copy(from, to, true);
                return true;
            }
            catch (IOException) { return false; }
            catch (UnauthorizedAccessException) { return false; }
        }
    }
}
