// Stands in for OpenNETCF.Environment2 (Smart Device Framework): the device's special folders,
// mapped to this machine's, and the OS the program was written for.
using System;

namespace OpenNETCF
{
    public static class Environment2
    {
        public enum SpecialFolder { ApplicationData, Desktop, Windows }

        public static string NewLine { get { return Environment.NewLine; } }

        // The device's OS: Windows CE, the platform the program's layout code expects.
        public static OperatingSystem OSVersion { get { return new OperatingSystem(PlatformID.WinCE, Environment.OSVersion.Version); } }

        public static string GetFolderPath(SpecialFolder folder)
        {
            switch (folder)
            {
                case SpecialFolder.ApplicationData: return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
                case SpecialFolder.Desktop: return Environment.GetFolderPath(Environment.SpecialFolder.Desktop);
                default: return "\\Windows"; // the device's system folder (its sounds); "/Windows" under MONO_IOMAP=all
            }
        }
    }
}
