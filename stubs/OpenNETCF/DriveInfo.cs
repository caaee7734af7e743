// Stands in for OpenNETCF.IO.DriveInfo (Smart Device Framework): the drives mounted on this machine, and the
// device's storage cards: folders of the root that link to another place (run.sh's "\Storage Card").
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
                .Select(d => d.RootDirectory)
                .Concat(new DirectoryInfo("/").GetDirectories().Where(d => (d.Attributes & FileAttributes.ReparsePoint) != 0))
                .Select(d => new DriveInfo { RootDirectory = d }).ToArray();
        }
    }
}
