// SOLROTIA.InstallHelper: Installer.StartInstallHelper starts it with
//   True "<current version information xml>" <process id> "<app to restart>"
// It runs the update with 006's own Installer in this process: closes the program with that id,
// copies the downloaded files into the install folder (the working directory) and restarts the app.
namespace SOLROTIA.InstallHelper
{
    internal static class Program
    {
        private static int Main(string[] args)
        {
            SOLROTIA.Update.Installer installer = new SOLROTIA.Update.Installer();
            installer.CurrentVersionInformationPath = args[1];
            installer.ShutDownProcessId = int.Parse(args[2]);
            installer.RestartAppPath = args[3];
            installer.UpdateInfo = installer.ParseUpdatesRequiredFile();
            return (int)installer.RunUpdate();
        }
    }
}
