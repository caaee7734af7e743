// Stands in for OpenNETCF.IO.DriveInfo (Smart Device Framework): the drives mounted on this machine.
using System.IO;
using System.Linq;

namespace OpenNETCF.IO
{
    public class DriveInfo
    {
        public DirectoryInfo RootDirectory { get; private set; }

        public static DriveInfo[] GetDrives()
        {
            return System.IO.DriveInfo.GetDrives()
                .Where(d => d.IsReady && (d.DriveType == DriveType.Fixed || d.DriveType == DriveType.Removable || d.DriveType == DriveType.Network))
                .Select(d => new DriveInfo { RootDirectory = d.RootDirectory }).ToArray();
        }
    }
}
