// SOLROTIA.InstallHelper: Installer.StartInstallHelper starts it with
//   True "<current version information xml>" <process id> "<app to restart>"
// It waits for the program with that id to close, then runs the update with 006's own Installer
// in this process: copies the downloaded files into the install folder (the working directory)
// and restarts the app.
using System;
using System.Diagnostics;
using System.Threading;

namespace SOLROTIA.InstallHelper
{
    internal static class Program
    {
        private static int Main(string[] args)
        {
            SOLROTIA.Update.Installer installer = new SOLROTIA.Update.Installer();
            installer.CurrentVersionInformationPath = args[1];
            installer.RestartAppPath = args[3];
            installer.UpdateInfo = installer.ParseUpdatesRequiredFile();
            // Installer.ShutdownApp would close the program with WaitForExit, which under Mono does
            // not wait for a process this one did not start; so it is closed and waited for here.
            CloseAndWait(int.Parse(args[2]));
            return (int)installer.RunUpdate();
        }

        private static void CloseAndWait(int processId)
        {
            try
            {
                using (Process app = Process.GetProcessById(processId))
                {
                    if (!app.CloseMainWindow() || !Exited(app, 10))
                    {
                        app.Kill();
                        Exited(app, 5);
                    }
                }
            }
            catch (ArgumentException) { } // already closed
            catch (InvalidOperationException) { }
        }

        private static bool Exited(Process app, int seconds)
        {
            for (int i = 0; i < seconds * 10 && !app.HasExited; i++) Thread.Sleep(100);
            return app.HasExited;
        }
    }
}
