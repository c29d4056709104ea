using System;
using System.IO;
using System.Text;
using System.Diagnostics;
using System.Collections;
using System.Windows.Forms;
using System.ComponentModel;
using System.Threading;
using System.Xml;
using System.Xml.Serialization;

namespace SOLROTIA.Update
{
	
	public class Manager
	{		
		#region Module-level constants
		private const int WEB_SERVICE_TIMEOUT = 2000;
		#endregion

		#region Private Member Variables
		private bool AbortRequested = false;
		private bool _AbortPending = false;

		private int _ExitProcessId;
		private string _LaunchAppPath;
		private bool _RunUpdateAsSeparateProcess;
		private string _TimeRemaining;
		private string _BPSRate;

		private string _CurrentVersionInformationPath;
		private WebServices.EzUpdate.VersionInformation _CurrentInfo;
		private WebServices.EzUpdate.VersionInformation _UpdatesRequired;
		private Downloader _UpdateDownloader = new Downloader();
		private System.Timers.Timer _DownloadTimer = new System.Timers.Timer();
        private Installer _UpdateInstaller = new Installer();
		
		private int _Progress;
		private string _Status;
		#endregion
		
		#region Public Properties
		public WebServices.EzUpdate.VersionInformation UpdatesRequired
		{
			get { return _UpdatesRequired; }
		}
		public string BPSRate
		{
			get { return _BPSRate; }
		}
		public string TimeRemaining
		{
			get { return _TimeRemaining; }
		}
		public int BeforeUpdate_ExitProcess
		{
			get { return _ExitProcessId; }
			set { _ExitProcessId = value; }
		}
		public string AfterUpdate_LaunchApp
		{
			get { return _LaunchAppPath; }
			set { _LaunchAppPath = value; }
		}
		public bool RunUpdateAsSeparateProcess
		{
			get { return _RunUpdateAsSeparateProcess; }
			set { _RunUpdateAsSeparateProcess = value; }
		}
		public int UpdateReturnCode
		{
			get { return _UpdateInstaller.UpdateReturnCode; }
		}
		public string Status
		{
			get { return _Status; }
		}
		public int Progress
		{
			get { return _Progress; }
		}
		public bool AbortPending
		{
			get { return _AbortPending; }
		}
        public string CurrentVersionInformationPath
        {
            get { return _CurrentVersionInformationPath; }
            set { _CurrentVersionInformationPath = value; }
        }
		public int ComponentCurrentlyDownloading
		{
			get { return _UpdateDownloader._ComponentCurrentlyDownloading; }
		}
		#endregion
		
		#region Constructor		
		public Manager()
		{
			// Setup download status check timer
			_DownloadTimer.Interval = 500;			
			_DownloadTimer.Elapsed += new System.Timers.ElapsedEventHandler(downloadTimer_Tick);
            
		}
		#endregion

		#region Public Methods
		/// <summary>
		/// This method is used to detect whether an upgrade is available by 
		/// sending the current version information to the EzUpdate web service.
		/// </summary>
		/// <param name="currentVersionInformationFile"></param>
		/// <returns></returns>
		public bool IsUpgradeAvailable(string currentVersionInformationFile)
		{
			try
			{
				// Call to EzUpdate web service
				WebServices.EzUpdate.EzUpdate _EUWebService = new WebServices.EzUpdate.EzUpdate();
				
				// Deserialize the current version info file to an object
				_CurrentInfo = new WebServices.EzUpdate.VersionInformation();
		
				// Open the newest version.xml file
				StreamReader file = new StreamReader(currentVersionInformationFile);
				XmlSerializer deserializer = new XmlSerializer(_CurrentInfo.GetType());

				// Deserialize the VersionInformation from the version file into the CurrentVersionInformation object
				_CurrentInfo = (WebServices.EzUpdate.VersionInformation)deserializer.Deserialize(file);
				file.Close();

                _CurrentVersionInformationPath = currentVersionInformationFile;

				// Send the current version info object to the EzUpdate web service & receive any updates required
				_EUWebService.Timeout = WEB_SERVICE_TIMEOUT; // 2 seconds
				return _EUWebService.IsUpgradeAvailable(_CurrentInfo, ref _UpdatesRequired);
			}
			catch(Exception e)
			{
                Debug.WriteLine("Error checking for upgrades: " + e.ToString());
				// Handle webservice/soap exception
				throw e;
			}
		}
		
		/// <summary>
		/// This method is used to detect whether an update is available for the named component by 
		/// sending the current version information to the EzUpdate web service.
		/// </summary>
		/// <param name="currentVersionInformationFile"></param>
		/// <param name="componentName"></param>
		/// <returns></returns>
		public bool IsUpdateAvailable(string currentVersionInformationFile, string componentName)
		{
			try
			{
				// Call to EzUpdate web service				
				WebServices.EzUpdate.EzUpdate _EUWebService = new WebServices.EzUpdate.EzUpdate();
				
				_CurrentInfo = new WebServices.EzUpdate.VersionInformation();
				_UpdatesRequired = new WebServices.EzUpdate.VersionInformation();																
				
				// Open the current version.xml file
				StreamReader file = new StreamReader(currentVersionInformationFile);
				XmlSerializer deserializer = new XmlSerializer(_CurrentInfo.GetType());

				// Deserialize the VersionInformation from the version file into the CurrentVersionInformation object
				_CurrentInfo = (WebServices.EzUpdate.VersionInformation)deserializer.Deserialize(file);
				file.Close();

                _CurrentVersionInformationPath = currentVersionInformationFile;

				// Send the current version info object to the EzUpdate web service & receive any updates required
				_EUWebService.Timeout = WEB_SERVICE_TIMEOUT; // 2 seconds
				return _EUWebService.IsUpdateAvailableForComponent(_CurrentInfo, componentName, ref _UpdatesRequired);
			}
			catch(Exception e)
			{
                Debug.WriteLine("Error checking for updates: " + e.ToString());
				// Handle webservice/soap exception
				throw e;
			}
		}

		/// <summary>
		/// This method is used to detect whether an update is available for any component by 
		/// sending the current version information to the EzUpdate web service.
		/// </summary>
		/// <param name="currentVersionInformationFile"></param>
		/// <returns></returns>
		public bool IsUpdateAvailable(string currentVersionInformationFile)
		{
			try
			{
				// Call to EzUpdate web service				
				WebServices.EzUpdate.EzUpdate _EUWebService = new WebServices.EzUpdate.EzUpdate();
				
				_CurrentInfo = new WebServices.EzUpdate.VersionInformation();
				_UpdatesRequired = new WebServices.EzUpdate.VersionInformation();																
				
				// Open the current version.xml file
				StreamReader file = new StreamReader(currentVersionInformationFile);
				XmlSerializer deserializer = new XmlSerializer(_CurrentInfo.GetType());

				// Deserialize the VersionInformation from the version file into the CurrentVersionInformation object
				_CurrentInfo = (WebServices.EzUpdate.VersionInformation)deserializer.Deserialize(file);
				file.Close();

                _CurrentVersionInformationPath = currentVersionInformationFile;

				// Send the current version info object to the EzUpdate web service & receive any updates required
				_EUWebService.Timeout = WEB_SERVICE_TIMEOUT; // 2 seconds
				return _EUWebService.IsUpdateAvailable(_CurrentInfo, ref _UpdatesRequired);
			}
			catch(Exception e)
			{
                Debug.WriteLine("Error checking for updates: " + e.ToString());
				// Handle webservice/soap exception
				throw e;
			}
		}

		public ErrorCode DownloadUpdate(WebServices.EzUpdate.VersionInformation updInfo)
		{
			if(updInfo == null)
			{
				throw new ArgumentException("Update file not specified.", "UpdateInfo");
			}

			_UpdatesRequired = updInfo;
			return DownloadUpdate();
		}

		public ErrorCode DownloadUpdate()
		{			
			ErrorCode ret;
			if(UpdatesRequired == null)
			{
				throw new ArgumentException("Update file not specified. You should first call IsUpdateAvailable() to check for updates.", "UpdateFile");
			}
			
			// Reset the internal downloader object
			_UpdateDownloader = new Downloader();

			// Start polling status properties
			StartCheckingDownloadStatus();
			
			// Do a synchronous download
			ret = _UpdateDownloader.DownloadUpdate(UpdatesRequired);

			// Stop polling status properties
			StopCheckingDownloadStatus();
			
			// Update the local version information if the update downloaded successfully
			if (ret == ErrorCode.SUCCESS)
				UpdateCurrentVersionInformation();

			return ret;					
		}
		
		public void Abort()
		{
			AbortRequested = true;
		}

		public bool InstallerRequired()
		{
			if(UpdatesRequired == null)
			{
				throw new ArgumentException("Updates not specified. You should first call IsUpdateAvailable() to check for updates.", "UpdatesRequired");
			}

			for(int i=0; i<UpdatesRequired.Product[0].Versions[0].Components.Length;i++)
			{
				if(UpdatesRequired.Product[0].Versions[0].Components[i].InstallerRequired)
					return true;
			}
			
			return false;
		}

		public ErrorCode RunUpdate(WebServices.EzUpdate.VersionInformation updateInfo)
		{
			if(updateInfo == null)
			{
				throw new ArgumentException("Invalid update file specified", "updInfo");
			}

			_UpdatesRequired = updateInfo;
			return RunUpdate();
		}

		public ErrorCode RunUpdate()
		{
			if(UpdatesRequired == null)
			{
				throw new ArgumentException("Updates not specified. You should first call IsUpdateAvailable() to check for updates.", "UpdatesRequired");
			}
			if(BeforeUpdate_ExitProcess <= 0)
			{
				throw new ArgumentException("Pre-update exit process ID specified is invalid: " + BeforeUpdate_ExitProcess, "BeforeUpdate_ExitProcess");
			}
            if (AfterUpdate_LaunchApp != null && AfterUpdate_LaunchApp != "" &&
                !File.Exists(AfterUpdate_LaunchApp))
			{
                throw new ArgumentException("Post-update launch path specified is not valid.", "AfterUpdate_LaunchApp");
			}
			
			Debug.WriteLine("--> Installing update (version " + UpdatesRequired.Product[0].Versions[0].Number + ") for " + UpdatesRequired.Product[0].Name + " (asynchronously)...");

			// Pass optional arguments to the downloader (e.g. if file to be overwritten, shut it down and restart specified app)
			_UpdateInstaller.ShutDownProcessId = BeforeUpdate_ExitProcess;
			_UpdateInstaller.RestartAppPath = AfterUpdate_LaunchApp;
			_UpdateInstaller.RunAsSeparateProcess = RunUpdateAsSeparateProcess;
            _UpdateInstaller.CurrentVersionInformationPath = _CurrentVersionInformationPath;
			
			return _UpdateInstaller.RunUpdate(UpdatesRequired);
		}

		public ErrorCode RunUpdateCurrentProcess()
		{
			// Shut down the calling application before the update and relaunch it afterwards
			BeforeUpdate_ExitProcess = Process.GetCurrentProcess().Id;
			AfterUpdate_LaunchApp = System.Reflection.Assembly.GetEntryAssembly().Location;
			RunUpdateAsSeparateProcess = true;

			Debug.WriteLine("--> Starting update of current process...");
			return RunUpdate();
		}
		#endregion

		#region Private Methods
		private void UpdateCurrentVersionInformation()
		{
			try
			{
				// Update the current version.xml with the new version information
				ArrayList tempComponents = new ArrayList();

				// Get a list of existing components in this version
				for(int i=0; i<_CurrentInfo.Product[0].Versions[0].Components.Length;i++)
				{				
					tempComponents.Add(_CurrentInfo.Product[0].Versions[0].Components[i]);	
				}

				// Now find if any components are being updated
				for(int i=0; i<UpdatesRequired.Product[0].Versions[0].Components.Length;i++)
				{
					for(int j=0; j<tempComponents.Count; j++)
					{
						if(((WebServices.EzUpdate.Component)tempComponents[j]).Name.Equals(UpdatesRequired.Product[0].Versions[0].Components[i].Name))
						{
							// Remove the outdated component and replace it with the updated component
							tempComponents.RemoveAt(j);
							break;
						}
					}	
				
					// Add the updated component to the temp component list
					tempComponents.Add(UpdatesRequired.Product[0].Versions[0].Components[i]);
				}

				// Copy the components from the temp component list into an array
				WebServices.EzUpdate.Component[] finalComponentsAdded = new WebServices.EzUpdate.Component[tempComponents.Count];
				for(int i=0; i<tempComponents.Count;i++)
				{
					finalComponentsAdded[i] = (WebServices.EzUpdate.Component)(tempComponents[i]);
				}
				
				_CurrentInfo.Product[0].LatestVersion = UpdatesRequired.Product[0].LatestVersion;
				_CurrentInfo.Product[0].Versions[0].Number = UpdatesRequired.Product[0].Versions[0].Number;																
				_CurrentInfo.Product[0].Versions[0].Components = finalComponentsAdded; // assign components array above as new component list
				
				FileStream fs = new FileStream(_CurrentVersionInformationPath, FileMode.Create);
				XmlSerializer serializer = new XmlSerializer(typeof(WebServices.EzUpdate.VersionInformation));
						
				// Serialize using the XmlTextWriter						
				XmlWriter writer = new XmlTextWriter(fs, new UTF8Encoding());
				serializer.Serialize(writer, _CurrentInfo);
				writer.Close();
				
			}
			catch(Exception e)
			{
				MessageBox.Show("UpdateCurrentVersionInformation(): " + Environment.NewLine + e.Message + Environment.NewLine + Environment.NewLine + e.InnerException);
			}
		}
		
		private void UpdateStatus(int progress, string status, string timeRemaining, string bpsRate)
		{
			_Progress = progress;
			_Status = status;			
			_TimeRemaining = timeRemaining;
			_BPSRate = bpsRate;
		}

		private void StartCheckingDownloadStatus()
		{			
			// Reset values
			_Progress = 0;
			AbortRequested = false;
			_UpdateDownloader.AbortRequested = false;
			
			// Start timer
			_DownloadTimer.Start();
		}

		private void StopCheckingDownloadStatus()
		{
			_DownloadTimer.Stop();
			
			UpdateStatus(_UpdateDownloader.Progress, _UpdateDownloader.Status, _UpdateDownloader.TimeRemaining, _UpdateDownloader.BPSRate);
						
			// Reset values
			if(AbortRequested)
				AbortRequested = false;
		}

		private void downloadTimer_Tick(object sender, System.Timers.ElapsedEventArgs e)
		{			
			// Update the status of the update manager each time the timer expires
			UpdateStatus(_UpdateDownloader.Progress, _UpdateDownloader.Status, _UpdateDownloader.TimeRemaining, _UpdateDownloader.BPSRate);
						
			// Cancel the update if an abort is requested
			if(AbortRequested)
			{
				AbortRequested = false;
				_UpdateDownloader.AbortRequested = true;
			}
		}
		#endregion
	}
}
