namespace SOLROTIA.SystemStateBackup
{
    using System;
	using System.Diagnostics;
	using System.IO;
	using System.Reflection;
	using System.Runtime.InteropServices;
	using System.Windows.Forms;
	using Microsoft.Win32;

	/// <summary>
	/// System State restore object - built to restore work with Windows 2000 SystemStateBackup objects.
	/// </summary>
	public class SystemStateRestore
	{
		/// <summary>
		/// Unmanaged library call, used to restore all of the critical system stae components.
		/// </summary>
		[DllImport("SystemStateRestore.dll", EntryPoint = "RestoreSystemState")]
		private static extern int UnmanagedRestore(string backupDirectory, string destinationDrive, bool embeddedMode, int callback);

		// *************************************************************
		//         internal fields.
		// *************************************************************

		/// <summary>
		/// Used by the GetProgress function to access status update information.
		/// </summary>
		private static int progress = 0;

		/// <summary>
		/// Windows major version number.
		/// </summary>
		private static int windowsMajorVersion = 0;
		
		/// <summary>
		/// Windows minor version number.
		/// </summary>
		private static int windowsMinorVersion = 0;

		// *************************************************************
		//				Accessors
		// *************************************************************

		/// <summary>
		/// The progress of the current restore operation.
		/// </summary>
		public int Progress
		{
			get
			{
				return progress;
			}
		}

		// *************************************************************
		//         Constructors
		// *************************************************************

		/// <summary>
		/// Initializes a new instance of the <see cref="SystemStateRestore"/> class.
		/// </summary>
		public SystemStateRestore()
		{
		}

		// *************************************************************
		//         Internal methods.
		// *************************************************************

		/// <summary>
		/// Get the OS version AS double (5.0).
		/// </summary>
		/// <returns></returns>
		private static double GetOSVersion()
		{
			OperatingSystem os = Environment.OSVersion;
			Version version = os.Version;
				
			windowsMajorVersion = version.Major;
			windowsMinorVersion = version.Minor;

			return windowsMajorVersion + windowsMinorVersion/10d;
		}

		/// <summary>
		/// Generates the registry utilities.
		/// </summary>
		/// <param name="userDirectory">The user directory.</param>
		private static void GenerateRegistryUtilities(string userDirectory)
		{
			try
			{
				File.Delete(userDirectory + @"\Regrest.exe");
			}
			catch(Exception)
			{
			}

			try
			{
				Assembly myAssem = Assembly.GetExecutingAssembly();
				FileStream myStream = new FileStream(userDirectory + @"\Regrest.exe", System.IO.FileMode.CreateNew);
				byte[] buffer = new byte[myAssem.GetManifestResourceStream("SOLROTIA.SystemStateBackup.Regrest.exe").Length];
				
				myAssem.GetManifestResourceStream("SOLROTIA.SystemStateBackup.Regrest.exe").Read(buffer, 0, buffer.Length);
				myStream.Write(buffer, 0, buffer.Length);
				myStream.Flush();
				myStream.Close();
			}
			catch(Exception e)
			{
				MessageBox.Show("Erroe->2" + e.ToString());
			}
		}

		/// <summary>
		/// Removes the unnecessary continuation utilities.
		/// </summary>
		/// <param name="userDirectory">The user directory.</param>
		private static void DeleteRegistryUtilities(string userDirectory)
		{
			try
			{
				if(File.Exists(userDirectory + @"\Regback.exe"))
					File.Delete(userDirectory + @"\Regback.exe");

				if(File.Exists(userDirectory + @"\Regrest.exe"))
					File.Delete(userDirectory + @"\Regrest.exe");
			}
			catch(Exception){}
		}

		// *************************************************************
		//         Restore methods
		// *************************************************************

		/// <summary>
		/// Restores the system state.
		/// </summary>
		/// <param name="userDirectory">The user directory.</param>
		/// <param name="TargetPath">The target path.</param>
		/// <returns></returns>
		public static int RestoreSystemState(string userDirectory, string TargetPath)
		{
			try
			{
				// Reset progress to 0...
				progress = 0;

				// Verify backup files exist...
				VerifyBackupFiles(userDirectory);
				progress = 5;

				// Make sure OS version is correct...
				CheckBackupOSVersion(userDirectory);
				progress = 10;

				// Generate continuation utilities...
				GenerateRegistryUtilities(userDirectory);
				progress = 15;

				// Restore registry - 15%
				RestoreRegistry(userDirectory);
				progress = 30;

				// Restore critical files and directories - 50%
				UnmanagedRestore(userDirectory, TargetPath, false, 0);
				progress = 90;

				// Remove continuation utilities...
				DeleteRegistryUtilities(userDirectory);
				progress = 95;
			
				// Prepare for reboot...
				PrepareForReboot();

				// Set progress to 100...
				progress = 100;
			}
			catch(Exception)
			{
			}

			// Always returns 0; callers can only tell success by Progress reaching 100.
			return 0;
		}

		/// <summary>
		/// Verifies the backup files exist at the specified path.
		/// </summary>
		/// <param name="userDirectory">The user directory.</param>
		private static void VerifyBackupFiles(string userDirectory)
		{
			try
			{
				// Check for COM+ Database...
				if(!File.Exists(userDirectory + @"\COM+ Database\backup.dat"))
					throw (new IOException("The location you specified is missing the COM+ database backup. Please ensure the location you specified contains backups for all system state components."));

				// Check for SFP service catalog directory...
				if(!Directory.Exists(userDirectory + @"\SFP Service Catalog"))
					throw (new IOException("The location you specified is missing the SFP service catalog directory. Please ensure the location you specified contains backups for all system state components."));

				// Check for SFP protected files...
				if(!Directory.Exists(userDirectory + @"\System Protected Files"))
					throw (new IOException("The location you specified is missing the system protected files directory. Please ensure the location you specified contains backups for all system state components."));	

				// Check for Performance Counter files...
				if(!Directory.Exists(userDirectory + @"\Performance Counter Files"))
					throw (new IOException("The location you specified is missing the performance counter files directory. Please ensure the location you specified contains backups for all system state components."));
			}
			catch(IOException)
			{
			}
		}

		/// <summary>
		/// Checks if the backup OS version matches the OS version on the disk.
		/// </summary>
		/// <param name="userDirectory">The user directory.</param>
		private static void CheckBackupOSVersion(string userDirectory)
		{
			RegistryKey regKey = Registry.LocalMachine;
			// If the file is missing, this throws before the try, and the exception is then
			// swallowed by the caller's catch.
			FileStream fileStream = File.OpenRead(userDirectory + @"\OSVersion.txt");
			StreamReader sr = new StreamReader(fileStream);

			try
			{
				regKey = regKey.OpenSubKey(@"Software\Microsoft\Windows NT\CurrentVersion\");
				// Compares lines in the order RecordOSVersion wrote them; any other failure, such
				// as a null line, is swallowed and counts as a match.
				if(!sr.ReadLine().Equals(regKey.GetValue("ProductName").ToString()))
					throw new InvalidOperationException("The OS version of the system state backup does not match  the current OS version.");
				if(!sr.ReadLine().Equals(regKey.GetValue("CSDVersion").ToString()))
					throw new InvalidOperationException("The OS version of the system state backup does not match  the current OS version.");

				sr.Close();
			}
			catch(InvalidOperationException e)
			{
				// Rethrowing with throw e resets the stack trace.
				throw e;
			}
			catch(Exception){}
		}

		/// <summary>
		/// Restores the registry to the state of the backup. 
		/// </summary>
		/// <param name="userDirectory">The user directory for the backup location.</param>
		private static void RestoreRegistry(string userDirectory)
		{
			Process proc = new Process();

			try
			{
				proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden;
				proc.StartInfo.FileName = userDirectory + @"\Regrest.exe";
				proc.StartInfo.WorkingDirectory = userDirectory + @"\Registry Backup";
				proc.StartInfo.CreateNoWindow = true;

				// Arguments are the backup file, the file for the old hive, then the hive; names
				// are relative to the Registry Backup folder.
				proc.StartInfo.Arguments = "software.bku software.old machine software";
				proc.Start();
				proc.WaitForExit();

				proc.StartInfo.Arguments = "sam.bku sam.old machine sam";
				proc.Start();
				proc.WaitForExit();

				proc.StartInfo.Arguments = "system.bku system.old machine system";
				proc.Start();
				proc.WaitForExit();
			}
			catch(Exception){}
			finally
			{
				proc.Dispose();
			}
		}

		/// <summary>
		/// Prepares for reboot of the OS.
		/// </summary>
		private static void PrepareForReboot()
		{
			try
			{
			}
			catch(Exception){}
		}

		/// <summary>
		/// Creates the key.
		/// </summary>
		/// <param name="rKey">The r key.</param>
		/// <param name="path">The path.</param>
		/// <param name="newKeyName">New name of the key.</param>
		/// <param name="keyValue">The key value.</param>
		/// <returns></returns>
		private static bool CreateKey(RegistryKey rKey, string path, string newKeyName, object keyValue)
		{			
			RegistryKey subKey = rKey.OpenSubKey(path, true);

			if(subKey != null)
			{	
				// Creates a subkey and a value with the same name under path; the new subkey
				// handle is not closed.
				subKey.CreateSubKey(newKeyName);
				subKey.SetValue(newKeyName, keyValue);
				subKey.Close();
				return true;
			}
			else
				return false;
		}
	}
}
