// Stands in for Windows' WScript.Shell host object (Windows Script Host, ProgId "WScript.Shell") as far as 002's
// Utils/SupportDesktopShortcut uses it: CreateShortcut(path) and the shortcut's TargetPath, WorkingDirectory,
// Description, IconLocation and Save. Mono's VB CreateObject finds this class by its ProgId among the dlls beside
// the program. Save writes a small text file with one "Name=value" line per value, not the Windows .lnk format.
using System.IO;
using System.Runtime.InteropServices;

namespace WScript
{
    [ProgId("WScript.Shell")]
    public class WshShell
    {
        public WshShortcut CreateShortcut(string pathLink) => new WshShortcut(pathLink);
    }

    public class WshShortcut
    {
        private readonly string _path;

        internal WshShortcut(string path) => _path = path;

        public string TargetPath { get; set; }
        public string WorkingDirectory { get; set; }
        public string Description { get; set; }
        public string IconLocation { get; set; }

        public void Save() => File.WriteAllLines(_path, new[]
        {
            "TargetPath=" + TargetPath,
            "WorkingDirectory=" + WorkingDirectory,
            "Description=" + Description,
            "IconLocation=" + IconLocation,
        });
    }
}
