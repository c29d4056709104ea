namespace SOLROTIA.SystemStateBackup
{
    using System;
	using System.Collections;
	using System.Diagnostics;
	using System.IO;
	using System.Windows.Forms;
	using System.Reflection;
	using Microsoft.Win32;

	/// <summary>
	/// Summary description for SystemStateBackup.
	/// </summary>
	public class SystemStateBackup
	{
		/// <summary>
		/// Windows major version number.
		/// </summary>
		private int windowsMajorVersion = 0;
		
		/// <summary>
		/// Windows minor version number.
		/// </summary>
		private int windowsMinorVersion = 0;

		/// <summary>
		/// Used by the GetProgress function to access status update information.
		/// </summary>
		private int progress = 0;
	
		/// <summary>
		/// Number of files that need to be copied during the current operation.
		/// </summary>
		private int fileCount = 0;
		
		/// <summary>
		/// Number of files that have been copied by the current operation.
		/// </summary>
		private int filesProcessed = 0;

		// ***************************************************
		//                       Accessors
		// ***************************************************

		/// <summary>
		/// The progress of the current backup/restore operation.
		/// </summary>
		public int Progress
		{
			get
			{
				return this.progress;
			}
		}
		
		/// <summary>
		/// File count.
		/// </summary>
		public int FileCount
		{
			get
			{
				return this.fileCount;
			}
		}
		
		/// <summary>
		/// Files processed.
		/// </summary>
		public int FilesProcessed
		{
			get
			{
				return this.filesProcessed;
			}
		}

		// ***************************************************
		//                       Constructors
		// ***************************************************

		/// <summary>
		/// Initalizes new instance of the SystemStateBackup object.
		/// </summary>
		public SystemStateBackup()
		{
		}


		/// <summary>
		/// Returns the OS version number (e.g. 5.0).
		/// </summary>
		/// <returns></returns>
		private double GetOSVersion()
		{
			OperatingSystem os = Environment.OSVersion;
			Version version = os.Version;

			this.windowsMajorVersion = version.Major;
			this.windowsMinorVersion = version.Minor;

			// Encodes the version as major plus minor over ten, so 5.1 gives 5.1; a minor of 10 or
			// more would overlap the next major.
			return this.windowsMajorVersion + this.windowsMinorVersion/10d;
		}


		/// <summary>
		/// Records the OS version to a file, so the OS versions may be compared at restore-time.
		/// 
		/// This is to prevent restoring from an OS version other than the one the system state backup was made from.
		/// </summary>
		/// <param name="userDirectory"></param>
		private void RecordOSVersion(string userDirectory)
		{

			RegistryKey regKey = Registry.LocalMachine;
			// The file is created before the registry read, so a failed read still leaves an empty
			// or partial OSVersion.txt behind.
			FileStream fileStream = File.Create(userDirectory + @"\OSVersion.txt");
			StreamWriter sw = new StreamWriter(fileStream);

			try
			{
				regKey = regKey.OpenSubKey(@"Software\Microsoft\Windows NT\CurrentVersion\");
				// Line order matters: the restore check reads ProductName first and CSDVersion
				// second.
				sw.WriteLine(regKey.GetValue("ProductName").ToString());
				sw.WriteLine(regKey.GetValue("CSDVersion").ToString());

				sw.Flush();
				// The writer is closed only on success; if a value is missing, the exception is
				// swallowed and the file handle stays open.
				sw.Close();
			}
			catch(Exception)
			{
			}
		}

		// ***************************************************
		//                       Backup methods
		// ***************************************************

		/// <summary>
		/// Backsup up the essential system state components as defined by Microsoft.
		/// </summary>
		public void BackupSystemState(string userDirectory)
		{
			try
			{
				OperatingSystem os = Environment.OSVersion;
				Version version = os.Version;

				// Reset progress to 0...
				this.progress = 0;

				// Registry - 15%
				this.progress = 15;

				// Progress jumps to 30 before the registry step, which then adds a third of the
				// remaining 70 per hive.
				this.progress = 30;

				// Registry - 15%
				BackupRegistry(userDirectory);

				// COM Database - 50%
				BackupCOMDatabase(userDirectory);

				// OS version file - 5%
				RecordOSVersion(userDirectory);

				// Set progress to 100...
				this.progress =100;
			}
			catch(Exception e)
			{
				MessageBox.Show(e.ToString());
				this.progress =100;
			}
		}

		/// <summary>
		/// Reads the system boot files and writes them to the disk.
		/// </summary>
		public int BackupBootFiles(string userDirectory)
		{
			try
			{
				// Order matters: the protected file step sets fileCount and progress, and the
				// version file is written last.
				BackupSystemRootFiles(userDirectory);
				BackupSFPServiceCatalog(userDirectory);
				BackupSFPFiles(userDirectory);
				BackupPerformanceCounterConfiguration(userDirectory);
				RecordOSVersion(userDirectory);
			}
			catch(Exception e)
			{
				// Only the message and inner exception are kept, so the stack trace of the failing
				// step is lost.
				throw new Exception(e.Message, e.InnerException);
			}
			return 0;
		}

		/// <summary>
		/// Backs up the system root files (ntldr, boot.ini, ntdetect.com).
		/// </summary>
		public void BackupSystemRootFiles(string userDirectory)
		{

			// SystemDrive has no trailing separator, for example "C:", so each name is joined with
			// a backslash.
			string rootDrive = Environment.GetEnvironmentVariable("SystemDrive");
			if(!Directory.Exists(userDirectory + @"\Root Files"))
				Directory.CreateDirectory(userDirectory + @"\Root Files");

			// One try covers all three copies, so a missing ntldr also skips boot.ini and
			// ntdetect.com.
			try
			{
				File.Copy(rootDrive + @"\ntldr", userDirectory + @"\Root Files\ntldr", true);
				File.Copy(rootDrive + @"\boot.ini", userDirectory + @"\Root Files\boot.ini", true);
				File.Copy(rootDrive + @"\ntdetect.com", userDirectory + @"\Root Files\ntdetect.com", true);
			}
			catch(Exception)
			{

			}
		}

		/// <summary>
		/// Backs up the SFP service catalog database.
		/// </summary>
		public void BackupSFPServiceCatalog(string userDirectory)
		{
			string windir = Environment.GetEnvironmentVariable("WINDIR");
			// Only the top level of this catalog directory is copied; subdirectories are not
			// walked.
			string sourcePath = windir + @"\system32\CatRoot\{F750E6C3-38EE-11D1-85E5-00C04FC295EE}";

			if(!Directory.Exists(userDirectory + @"\SFP Service Catalog"))
				Directory.CreateDirectory(userDirectory + @"\SFP Service Catalog");
			string [] files = Directory.GetFiles(sourcePath);
			
			for(int a = 0; a < files.Length; a++)
			{
				string filePath = files[a];
				FileInfo fileImage = new FileInfo(filePath);
				File.Copy(fileImage.FullName, userDirectory + @"\SFP Service Catalog\" + fileImage.Name, true);
			}
		}

		/// <summary>
		/// Backs up Microsoft System File Protection's protected files.
		/// </summary>
		public void BackupSFPFiles(string userDirectory)
		{
			ArrayList protectedFilesList = SFPHelperClass.GetProtectedFilesList();

			this.fileCount = protectedFilesList.Count;
			this.filesProcessed = 0;

			if(!Directory.Exists(userDirectory + @"\System Protected Files"))
				Directory.CreateDirectory(userDirectory + @"\System Protected Files");
			string currentDirectory = userDirectory + @"\System Protected Files";
			FileStream fs = File.Create(Path.Combine(currentDirectory , "ProtectedFiles.txt"));
			StreamWriter sw = new StreamWriter(fs);

			object [] infArray = protectedFilesList.ToArray();
			for(int a = 0; a < infArray.Length; a++)
			{
				object filePath = infArray[a];
				this.filesProcessed++;
				// Scales to 0..65, for example 130 of 200 files gives 42; fileCount cannot be zero
				// inside the loop.
				this.progress = (this.filesProcessed*65)/this.fileCount;
				sw.WriteLine(filePath.ToString());
				FileInfo fileImage = new FileInfo(filePath.ToString());

				// The target mirrors the source path under the backup folder once the literal
				// "C:\" is removed; Replace is case sensitive and also removes the file name
				// wherever it appears in the path.
				if(!Directory.Exists(currentDirectory + @"\" + fileImage.FullName.Replace(@"C:\", "").Replace(fileImage.Name, "")))
					Directory.CreateDirectory(currentDirectory + @"\" + fileImage.FullName.Replace(@"C:\", "").Replace(fileImage.Name, ""));

				try
				{
					// Files already in the backup are skipped, so a rerun keeps stale copies
					// instead of refreshing them.
					if(!File.Exists(currentDirectory + @"\" + fileImage.FullName.Replace(@"C:\", "")))
					{
						File.Copy(fileImage.FullName, currentDirectory + @"\" + fileImage.FullName.Replace(@"C:\", ""), true);
						System.Threading.Thread.Sleep(20);
					}
				}
				catch(FileNotFoundException)
				{
					sw.WriteLine("---Above file not found---");
				}
				catch(DirectoryNotFoundException)
				{
					sw.WriteLine("---Above directory not found---");
				}
			}
			sw.Flush();
			sw.Close();
		}

		/// <summary>
		/// Backs up the performance counter files for the current system.
		/// </summary>
		public void BackupPerformanceCounterConfiguration(string userDirectory)
		{
			string windir = Environment.GetEnvironmentVariable("WINDIR");
			string sourcePath = windir + @"\system32";

			if(!Directory.Exists(userDirectory + @"\Performance Counter Files"))
				Directory.CreateDirectory(userDirectory + @"\Performance Counter Files");

			// Matches system32 names that start with "perf" and contain "00".
			string [] files = Directory.GetFiles(sourcePath, "perf*00*.***");
			for(int a = 0; a < files.Length; a++)
			{
				string filePath = files[a];
				FileInfo fileImage = new FileInfo(filePath);
				File.Copy(fileImage.FullName, userDirectory + @"\Performance Counter Files\" + fileImage.Name, true);
			}
		}

		/// <summary>
		/// Creates a backup of the system registry.
		/// </summary>
		public int BackupRegistry(string userDirectory)
		{
			int progressStep = 0;

			// Each of the three hives adds this step, for example (100 - 30) / 3 = 23, which
			// brings progress to 99.
			progressStep = (100 - this.progress) / 3;

			if(!Directory.Exists(userDirectory + @"\Registry Backup"))
				Directory.CreateDirectory(userDirectory + @"\Registry Backup");

			// One Process object is started three times; each run waits for exit before the next
			// hive, so the runs never overlap.
			Process proc = new Process();

			// Create continuation utilities...
			GenerateRegistryUtilities(userDirectory);

			// Setup process start info...
			proc.StartInfo.WorkingDirectory = userDirectory;
			// The tool GenerateRegistryUtilities has just written into the backup folder.
			proc.StartInfo.FileName = userDirectory + @"\Regback.exe";
			proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden;
			proc.StartInfo.CreateNoWindow = true;

			// Delete any existing software hive back-up...
			if(File.Exists(userDirectory + @"\Registry Backup\software.bku"))
				File.Delete(userDirectory + @"\Registry Backup\software.bku");
			// Backup software hive into software.bku...
			proc.StartInfo.Arguments = "\"" + userDirectory + @"\Registry Backup\software.bku"" machine software";

			proc.Start();
			proc.WaitForExit();
			this.progress = this.progress + progressStep;

			// Delete any existing SAM hive back-up...
			if(File.Exists(userDirectory + @"\Registry Backup\sam.bku"))
				File.Delete(userDirectory + @"\Registry Backup\sam.bku");
			// Backup SAM hive into sam.bku...
			proc.StartInfo.Arguments = "\"" + userDirectory + @"\Registry Backup\sam.bku"" machine sam";

			proc.Start();
			proc.WaitForExit();
			this.progress = this.progress + progressStep;

			// Delete any existing SYSTEM hive back-up...
			if(File.Exists(userDirectory + @"\Registry Backup\system.bku"))
				File.Delete(userDirectory + @"\Registry Backup\system.bku");
			// Backup SYSTEM hive into system.bku...
			proc.StartInfo.Arguments = "\"" + userDirectory + @"\Registry Backup\system.bku"" machine system";

			proc.Start();
			proc.WaitForExit();
			this.progress = this.progress + progressStep;

			DeleteRegistryUtilities(userDirectory);

			proc.Dispose();

			return 0;
		}

		/// <summary>
		/// Backs up the COM+ database.
		/// </summary>
		public int BackupCOMDatabase(string userDirectory)
		{
			// Create the COM+ Database directory...
			if(!Directory.Exists(userDirectory + @"\COM+ Database"))
				Directory.CreateDirectory(userDirectory + @"\COM+ Database");

			object comAdmin;
			Type comAdminType;
			object[] backupArgs = {userDirectory + @"\COM+ Database\backup.dat"};
			comAdminType = Environment.OSVersion.Platform == PlatformID.Win32NT ? Type.GetTypeFromProgID("COMAdmin.COMAdminCatalog") : Type.GetType("COMAdmin.COMAdminCatalog, COMAdmin");
			comAdmin = Activator.CreateInstance(comAdminType);
			// COM late binding through the COMAdmin catalog ProgID; the catalog writes the
			// database into the given file.
			comAdminType.InvokeMember("BackupREGDB", BindingFlags.InvokeMethod, null, comAdmin, backupArgs);
			return 0;
		}

		/// <summary>
		/// Creates necessary executables in appdata folder to backup and restore the registry.
		/// </summary>
		private void GenerateRegistryUtilities(string userDirectory)
		{
			try
			{
				// Cleared first because the stream below uses CreateNew, which fails if the file
				// already exists.
				File.Delete(userDirectory + @"\Regback.exe");
			}
			catch(Exception e)
			{
				MessageBox.Show("a1 -> " + e.ToString());
			}
			//Copy Regback into directory...
			try
			{
				Assembly myAssem = Assembly.GetExecutingAssembly();
				FileStream myStream = new FileStream(userDirectory + @"\Regback.exe", System.IO.FileMode.CreateNew);
				// The resource stream is opened twice, once for its length and once to read; a
				// single Read call is assumed to fill the whole buffer.
				byte[] buffer = new byte[myAssem.GetManifestResourceStream("SOLROTIA.SystemStateBackup.Regback.exe").Length];
				
				myAssem.GetManifestResourceStream("SOLROTIA.SystemStateBackup.Regback.exe").Read(buffer, 0, buffer.Length);
				myStream.Write(buffer, 0, buffer.Length);
				myStream.Flush();
				myStream.Close();
			}
			catch(Exception e)
			{
				MessageBox.Show("A2 -> " + e.ToString());
			}
		}

		/// <summary>
		/// Removes all unnecessary files generated during registry backup and restore.
		/// </summary>
		private void DeleteRegistryUtilities(string userDirectory)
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
	}
}
