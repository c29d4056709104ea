/*
 * Applies a downloaded update by copying the files named in a version information XML file from a
 * per-user Downloads folder into folders under the current directory. RunUpdate either starts a
 * separate helper executable and passes it the version file path, exit process ID and relaunch
 * path, or does the work itself. Working in-process, it first closes or kills the given process,
 * then copies files, relaunches an app and finishes. Callers must set
 * CurrentVersionInformationPath and supply UpdateInfo before RunUpdate, because UpdateFiles reads
 * its file list from that path and not from UpdateInfo. Results come back as ErrorCode values, and
 * some failures are also shown in message boxes or debug output.
 */
using System;
using System.IO;
using System.Diagnostics;
using System.ComponentModel;
using System.Xml.Serialization;
using System.Windows.Forms;

namespace SOLROTIA.Update
{
	/// <summary>
	/// Summary description for Installer.
	/// </summary>
	internal class Installer
	{
		/// <summary>
		/// Static fields initialize in declaration order, so APPDATAPATH must stay above
		/// DOWNLOADPATH; reversed, DOWNLOADPATH would be built from null and become just
		/// "Downloads\\".
		/// </summary>
		private static string APPDATAPATH = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\SOLROTIA\\Updates\\";
		private static string DOWNLOADPATH = APPDATAPATH + "Downloads\\";
		
		/// <summary>
		/// Milliseconds per second for WaitForExit, so 10 * SECS waits 10000 ms.
		/// </summary>
		private const int SECS = 1000;
		/// <summary>
		/// Win32 native error codes, compared with Win32Exception.NativeErrorCode.
		/// </summary>
		private const int ERROR_FILE_NOT_FOUND = 2;
		private const int ERROR_ACCESS_DENIED = 5;
		/// <summary>
		/// A bare file name with no folder, so where the helper is found depends on how the process
		/// start resolves it.
		/// </summary>
		private const string INSTALL_HELPER = "SOLROTIA.InstallHelper.exe";

		#region Private Member Variables
		private string _Status = "";
		private int _Progress = 0;		
		private string _AppName;
		private bool _RunAsSeparateProcess;
		private int _ShutdownProcessId;
		private string _RestartAppPath;
		private string _CurrentVersionInformationPath;
		private int _UpdateReturnCode;
		private WebServices.EzUpdate.VersionInformation _UpdateInfo;
		#endregion

		#region Public Properties
		public int UpdateReturnCode
		{
			get { return _UpdateReturnCode; }
			set { _UpdateReturnCode = value; }
		}
		public string AppName
		{
			get { return _AppName; }
			set { _AppName = value; }
		}
		public WebServices.EzUpdate.VersionInformation UpdateInfo
		{
			get { return _UpdateInfo; }
			set { _UpdateInfo = value; }
		}
		public bool RunAsSeparateProcess
		{
			get { return _RunAsSeparateProcess; }
			set { _RunAsSeparateProcess = value; }
		}
		public int ShutDownProcessId
		{
			get { return _ShutdownProcessId; }
			set { _ShutdownProcessId = value; }
		}
		private bool RestartAppAfterUpdate
		{
			// A null or empty path means nothing is relaunched.
			get { return (RestartAppPath != null && RestartAppPath != ""); }
		}
		public string RestartAppPath
		{
			get { return _RestartAppPath; }
			set { _RestartAppPath = value; }
		}		
		public string StatusString
		{
			get { return _Status; }
		}
		public int Progress
		{
			get { return _Progress; }
		}
		public string CurrentVersionInformationPath
		{
			get { return _CurrentVersionInformationPath; }
			set { _CurrentVersionInformationPath = value; }
		}
		private bool ShutDownProcessBeforeUpdate
		{
			// Zero means no process to shut down; negative IDs pass this test and are rejected
			// later in ShutdownApp.
			get { return (ShutDownProcessId != 0); }
		}
		#endregion

		#region Public Methods
		public ErrorCode RunUpdate(WebServices.EzUpdate.VersionInformation updateInfo)
		{
			_UpdateInfo = updateInfo;
			return RunUpdate();
		}

		public ErrorCode RunUpdate()
		{
			ErrorCode ret = new ErrorCode();

			if (UpdateInfo == null)
			{
				throw new ArgumentException("Update file not specified. Call Updater.IsUpdateAvailable() to check for updates.", "UpdateInfo");
			}

			// The helper gets the settings as arguments; nothing is shut down, copied or
			// relaunched here on this path.
			if(RunAsSeparateProcess)
			{
				return RunUpdateAsSeparateProcess();
			}

			// If an exit process was specified, shut it down first
			if (!ShutDownProcessBeforeUpdate || (ret = ShutdownApp()) == ErrorCode.SUCCESS)
			{
				// Perform actual updates
                ret = UpdateFiles();

				// Relaunch the application if a path was specified
				if (RestartAppAfterUpdate)
				{
					// The relaunch happens whether or not the files were copied, and its ErrorCode
					// is not checked.
					RestartApp();
				}

				// If success, finish the update
                if (ret == ErrorCode.SUCCESS)
                {
                    // EndUpdate runs only after every file was processed without error.
                    ret = EndUpdate();
                }
			}
			
			// If ShutdownApp failed, no files are copied, nothing is relaunched and its FAILURE is
			// returned.
			return ret;
		}

        /// <summary>
        /// Only Product[0].Versions[0] is read. A file whose downloaded copy is absent is skipped
        /// silently. An error on one file is written to the console, sets FAILURE and does not stop
        /// the loop.
        /// </summary>
        public ErrorCode UpdateFiles()
        {
            ErrorCode ret = ErrorCode.SUCCESS;
            try
            {
                // Null when the file cannot be read; the dereference below then throws into the
                // outer catch, which shows a message and returns FAILURE.
                WebServices.EzUpdate.VersionInformation updatesReq = ParseUpdatesRequiredFile();

                // Iterate through each file in each component
                for (int i = 0; i < updatesReq.Product[0].Versions[0].Components.Length; i++)
                {
                    for (int j = 0; j < updatesReq.Product[0].Versions[0].Components[i].Files.Length; j++)
                    {
                        string srcFile = "";
                        string destFile = "";

                        try
                        {
                            string fileName = updatesReq.Product[0].Versions[0].Components[i].Files[j].Name;
                            // Name must be a bare file name: "sub\\a.dll" fails because
                            // GetFileName gives "a.dll", and "." and ".." are rejected too.
                            if (String.IsNullOrEmpty(fileName) || fileName == "." || fileName == ".." || Path.GetFileName(fileName) != fileName)
                            {
                                throw new ArgumentException("Invalid update file name: " + fileName, "Name");
                            }

                            srcFile = DOWNLOADPATH + fileName;
                            // RelativeInstallPath is joined by plain concatenation, so it needs a
                            // trailing separator: "bin\\" gives "bin\\a.dll", while "bin" gives
                            // "bina.dll".
                            destFile = updatesReq.Product[0].Versions[0].Components[i].Files[j].RelativeInstallPath + fileName;
                            // The destination is resolved against the current directory, so a path
                            // climbing out with ".." is refused.
                            if (!IsWithinFolder(destFile, Environment.CurrentDirectory))
                            {
                                throw new ArgumentException("Install path is outside the application folder: " + destFile, "RelativeInstallPath");
                            }

                            // If the new file exists then delete/overwrite
                            if (File.Exists(srcFile))
                            {
                                Console.Write("Processing file: " + srcFile + "...");
                                // Overwrites the installed file. Deleting the download afterwards
                                // means a later run finds no source and skips the file.
                                File.Copy(srcFile, destFile, true);
                                File.Delete(srcFile);
                                Console.WriteLine("Done");
                            }
                            else
                            {
                                // Don't need to do anything, continue processing...
                            }
                        }
                        catch (Exception ex)
                        {
                            // srcFile is still "" here when the name check failed before it was
                            // set.
                            Console.WriteLine("Error processing update file " + srcFile + ": " + ex.Message);
                            ret = ErrorCode.FAILURE;
                        }
                    }
                }
            }
            
            catch (Exception e)
            {
                MessageBox.Show("UpdateFiles(): " + Environment.NewLine + e.Message + Environment.NewLine + Environment.NewLine + e.InnerException);
                ret = ErrorCode.FAILURE;
            }

            return ret;
        }

        /// <summary>
        /// Deserializes the file at CurrentVersionInformationPath. On any failure, including a null
        /// path, it shows a message box and returns null.
        /// </summary>
        public WebServices.EzUpdate.VersionInformation ParseUpdatesRequiredFile()
        {
            try
            {
                WebServices.EzUpdate.VersionInformation updatesRequired = new WebServices.EzUpdate.VersionInformation();

                StreamReader file = new StreamReader(CurrentVersionInformationPath);
                XmlSerializer deserializer = new XmlSerializer(updatesRequired.GetType());

                // Deserialize the VersionInformation from the version file into an UpdatesRequired object
                updatesRequired = (WebServices.EzUpdate.VersionInformation)deserializer.Deserialize(file);
                file.Close();

                return updatesRequired;
            }
            catch (Exception e)
            {
                MessageBox.Show("ParseUpdatesRequiredFile(): " + Environment.NewLine + e.Message + Environment.NewLine + Environment.NewLine + e.InnerException);
                return null;
            }
        }

		/// <summary>
		/// Returns once the helper has started, without waiting for it to finish the update.
		/// </summary>
		public ErrorCode RunUpdateAsSeparateProcess()
		{
			if(!RunAsSeparateProcess)
			{
				RunAsSeparateProcess = true;
			}

			return StartInstallHelper();			
		}
		#endregion
	
		#region Private Methods
		protected ErrorCode ShutdownApp()
		{	
			// Zero already makes ShutDownProcessBeforeUpdate false, so only a negative ID reaches
			// this throw.
			if (ShutDownProcessBeforeUpdate && ShutDownProcessId <= 0)
			{
				throw new ArgumentException("Invalid process ID specified.", "ShutDownProcessId");
			}

			// A process that cannot be found counts as a failed shutdown, and the update does not
			// go ahead.
			Process appProcess = GetAppProcess();
			if (appProcess == null)
			{
				return ErrorCode.FAILURE;
			}
			
            // CloseMainWindow returns false when there is no main window to ask, and the process
            // is then killed at once. In the worst case this waits 10 seconds and then 5 more
            // after Kill.
            if (appProcess.CloseMainWindow())
            {
                // Wait 10 seconds for main window to close, check for exit
                appProcess.WaitForExit(10 * SECS);

                if (!appProcess.HasExited)
                {
                    // Kill the process
                    appProcess.Kill();
                    appProcess.WaitForExit(5 * SECS);
                }
            }
            else
            {
                // Kill the process
                appProcess.Kill();
                appProcess.WaitForExit(5 * SECS);
            }

            // Still running after the kill wait means the files it holds may be locked, so the
            // update stops here.
            if (!appProcess.HasExited)
            {
                MessageBox.Show("19");
                return ErrorCode.FAILURE;
            }

			return ErrorCode.SUCCESS;
		}
			
		/// <summary>
		/// Looks up the process by ID when one is set, otherwise takes the first process whose name
		/// matches AppName. It returns null if none is found or the lookup throws.
		/// </summary>
		protected Process GetAppProcess()
		{
			Process appProcess;
            
            try 
			{
                if (ShutDownProcessBeforeUpdate)
                {
                    // "." is the local machine; an ID with no running process throws
                    // ArgumentException, caught below.
                    appProcess = Process.GetProcessById(ShutDownProcessId, ".");
                }
                else
                {
                    Process[] processList = Process.GetProcessesByName(AppName);
                    if (processList.Length > 0)
                    {
                        appProcess = processList[0];
                    }
                    else
                    {
                        return null;
                    }
                }
			}
			catch (ArgumentException argEx)
			{
				Debug.WriteLine("--> Error getting process object: " + argEx.Message);
				return null;
			}
			catch (InvalidOperationException invOpEx)
			{
				Debug.WriteLine("--> Error getting process object: " + invOpEx.Message);
				return null;
			}
			catch (Exception ex)
			{
				MessageBox.Show("GetAppProcess(): " + ex.Message + Environment.NewLine + Environment.NewLine + ex.InnerException);
				return null;
			}
			return appProcess;
		}

		/// <summary>
		/// Only Win32Exception is caught, so any other exception from Process.Start reaches
		/// RunUpdate's caller.
		/// </summary>
		protected ErrorCode RestartApp()
		{
			if (RestartAppAfterUpdate && (RestartAppPath == null || RestartAppPath == ""))
			{
				throw new ArgumentException("--> Invalid path specified.", "RestartAppPath");
			}

			Process newProcess;
			try
			{
				newProcess = Process.Start(RestartAppPath);
			}
			catch(Win32Exception wine)
			{
				if (wine.NativeErrorCode == ERROR_FILE_NOT_FOUND)
				{
					Debug.WriteLine(wine.Message + ". Check the path.");
				}
				else if (wine.NativeErrorCode == ERROR_ACCESS_DENIED)
				{
					Debug.WriteLine(wine.Message + ". You do not have permission to run this file.");
				}
				return ErrorCode.FAILURE;
			}
			
			return ErrorCode.SUCCESS;
		}
		
		protected ErrorCode EndUpdate()
		{
            return ErrorCode.SUCCESS;
		}

		/// <summary>
		/// A trailing separator is added so that a root of "C:\\App" does not accept
		/// "C:\\AppOther\\x.dll". The root becomes "C:\\App\\", and the case-insensitive prefix
		/// test fails. An empty folder means the current directory.
		/// </summary>
		private static bool IsWithinFolder(string path, string folder)
		{
			string fullPath = Path.GetFullPath(path);
			string root = Path.GetFullPath(String.IsNullOrEmpty(folder) ? "." : folder);
			if (!root.EndsWith(Path.DirectorySeparatorChar.ToString()))
			{
				root += Path.DirectorySeparatorChar;
			}
			return fullPath.StartsWith(root, StringComparison.OrdinalIgnoreCase);
		}

		protected ErrorCode StartInstallHelper()
		{
			try
			{
				Process proc = new Process();
				proc.StartInfo.FileName = INSTALL_HELPER;
			
				// Suppress installer window
				proc.StartInfo.CreateNoWindow = true;
				proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden;
			
				// Pass arguments: 
				// 1. Indicates RunAsSeparateProcess (always true)
				// 2. Update file name
				// 3. Exit process ID (zero if not applicable)
				// 4. Relaunch app path (blank if not applicable)
				proc.StartInfo.Arguments = String.Format("{0} {1} {2} {3}", true.ToString(), "\"" + CurrentVersionInformationPath + "\"", ShutDownProcessId, "\"" + RestartAppPath + "\"");

				// Execute install process
				bool success = proc.Start();
				// With version file C:\\v.xml, no exit process and no relaunch path, the helper's
				// arguments are True "C:\\v.xml" 0 "". The quotes keep paths with spaces as one
				// argument.
				if (!success)
					return ErrorCode.FAILURE;

				// Close releases this handle without waiting; the helper keeps running on its own.
				proc.Close();
			}
			catch (Win32Exception wine)
			{
				// Every native error ends in FAILURE; only file-not-found is written to debug
				// output.
				if (wine.NativeErrorCode == ERROR_FILE_NOT_FOUND)
				{
					Debug.WriteLine(wine.Message + ". Check the path.");
					return ErrorCode.FAILURE;
				}
				else if (wine.NativeErrorCode == ERROR_ACCESS_DENIED)
				{
					return ErrorCode.FAILURE;
				}
				return ErrorCode.FAILURE;
			}
			
			return ErrorCode.SUCCESS;
		}
		#endregion
	}
}
