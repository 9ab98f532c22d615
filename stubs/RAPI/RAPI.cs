// Stand-in for OpenNETCF.Desktop.Communication.RAPI, the desktop side of the ActiveSync link to a
// Windows Mobile handheld. No device can be reached here, so the "device" is a folder on this
// machine, named by the environment variable RAPI_DEVICE_FOLDER or else by the app setting
// RAPIDeviceFolder. A device path such as "\My Documents\PELTALIN\Temp\x.dat" is that folder's
// "My Documents/PELTALIN/Temp/x.dat". The device is present when the folder is set; copying to and
// from it really copies the files, and CreateProcess starts the program file found at that path.
// Only the members the program calls.
using System;
using System.Configuration;
using System.Diagnostics;
using System.IO;

namespace OpenNETCF.Desktop.Communication
{
    public class RAPI : IDisposable
    {
        static string Root
        {
            get
            {
                string folder = Environment.GetEnvironmentVariable("RAPI_DEVICE_FOLDER");
                return string.IsNullOrEmpty(folder) ? ConfigurationManager.AppSettings["RAPIDeviceFolder"] : folder;
            }
        }

        bool connected;

        public bool DevicePresent { get { return !string.IsNullOrEmpty(Root); } }

        public bool Connected { get { return connected; } }

        public void Connect(bool waitForConnect)
        {
            if (!DevicePresent) throw new IOException("No device is connected (RAPI_DEVICE_FOLDER is not set).");
            Directory.CreateDirectory(Root);
            connected = true;
        }

        public void Disconnect() { connected = false; }

        public void Dispose() { Disconnect(); }

        // The device's file system path of a device path, inside the device folder.
        string OnDevice(string devicePath)
        {
            if (!connected) throw new InvalidOperationException("The device is not connected.");
            return Path.Combine(Root, devicePath.Replace('\\', '/').TrimStart('/'));
        }

        public bool DeviceFileExists(string remoteFileName)
        {
            string path = OnDevice(remoteFileName);
            return File.Exists(path) || Directory.Exists(path);
        }

        public void DeleteDeviceFile(string remoteFileName)
        {
            string path = OnDevice(remoteFileName);
            if (!File.Exists(path)) throw new FileNotFoundException("No such file on the device.", remoteFileName);
            File.Delete(path);
        }

        public void CopyFileToDevice(string localFileName, string remoteFileName)
        {
            CopyFileToDevice(localFileName, remoteFileName, false);
        }

        public void CopyFileToDevice(string localFileName, string remoteFileName, bool overwrite)
        {
            File.Copy(localFileName, OnDevice(remoteFileName), overwrite);
        }

        public void CopyFileFromDevice(string localFileName, string remoteFileName, bool overwrite)
        {
            File.Copy(OnDevice(remoteFileName), localFileName, overwrite);
        }

        public void CreateDeviceDirectory(string pathName)
        {
            string path = OnDevice(pathName);
            if (Directory.Exists(path)) throw new IOException("The folder already exists on the device: " + pathName);
            Directory.CreateDirectory(path);
        }

        public void RemoveDeviceDirectory(string pathName, bool recurse)
        {
            Directory.Delete(OnDevice(pathName), recurse);
        }

        // Starts the device program at that path with the device folder as its working folder.
        public void CreateProcess(string applicationName, string commandLine)
        {
            string program = OnDevice(applicationName);
            if (!File.Exists(program)) throw new FileNotFoundException("No such program on the device.", applicationName);
            ProcessStartInfo start = new ProcessStartInfo(program, commandLine);
            start.UseShellExecute = false;
            start.WorkingDirectory = Root;
            Process.Start(start);
        }

        // A device shortcut file holds the length of its target, a '#' and the target.
        public void CreateDeviceShortcut(string shortcutName, string target)
        {
            File.WriteAllText(OnDevice(shortcutName), target.Length + "#" + target);
        }
    }
}
