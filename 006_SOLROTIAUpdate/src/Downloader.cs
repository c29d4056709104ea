/*
 * Downloads every file of the first version of the first product in an update over FTP into a
 * per-user downloads folder, and copies each file to its install path when its component needs no
 * installer. DownloadUpdate first sums the expected sizes, then calls GetFileByFTP for each file.
 * GetFileByFTP starts the transfer on a delegate thread and spins until EndFTPDownload clears
 * _DownloadInProgress, an abort is requested or the timeout passes; it then checks the file.
 * Meanwhile a half-second timer reads the growing local file to update progress, bytes
 * transferred, rate and time remaining, which callers read through the properties.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Threading;
using System.Timers;
using System.Drawing;
using SOLROTIA.Update.WebServices.EzUpdate;

using FTPClient;

namespace SOLROTIA.Update
{
    internal class Downloader
    {
        //-------------------------------------
        //	These are the class variables
        //-------------------------------------
        const int SECS = 1000;
        /// <summary>
        /// Sentinel value: GetFileByFTP skips its timeout check entirely when the timeout equals
        /// this, so no wait is compared against int.MaxValue milliseconds.
        /// </summary>
        private const int FTP_TIMEOUT_INFINITE = int.MaxValue;
        /// <summary>
        /// Win32 native error codes, compared with Win32Exception.NativeErrorCode in GetFileByFTP;
        /// only these two codes cause a rethrow there.
        /// </summary>
        private const int ERROR_FILE_NOT_FOUND = 2;
        private const int ERROR_ACCESS_DENIED = 5;
        private const string FTP_DOWNLOAD_SITE = "ftp.updates.example";
        private const string FTP_UPDATE_USER = "<FTP_USER>";
        private const string FTP_PASSWORD = "<FTP_PASSWORD>";
        /// <summary>
        /// BeginInvoke on the Begin delegates runs the FTP download and the abort on thread-pool
        /// threads, with completion reported through an AsyncCallback.
        /// </summary>
        private delegate void BeginFTPDownloadDelegate(string fileToDownload, bool isBinaryFile);
        private delegate void EndFTPDownloadDelegate(IAsyncResult ar);
        private delegate void BeginAbortDownloadDelegate();
        private delegate void EndAbortDownloadDelegate(IAsyncResult ar);

		//member variables read from FTP status
		private int _Progress;
		private string _Status;
		private string _BPSRate;
		private long _Transferred;
		/// <summary>
		/// Smoothed estimate written by the timer and formatted as hh:mm:ss by TimeRemaining.
		/// </summary>
		private int _SecondsRemaining;
		/// <summary>
		/// Growth of the local file since the previous tick, resampled only on ticks whose
		/// signal-time second is a multiple of 5 and held until the next sample.
		/// </summary>
		private double _BPS;

		//member variables used for time remaining calculation
		private int _PreviousSecondsRemaining;
		/// <summary>
		/// Local file length seen at the previous tick; reset to 0 while the file is absent, so the
		/// first tick after a file appears counts its whole length.
		/// </summary>
		private long _PreviousFileSize;

		//member variables used for monitoring the FTP download
		private static string APPDATAPATH = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + @"\SOLROTIA\Updates\";
		private static string DOWNLOADPATH = APPDATAPATH + @"Downloads\";
		/// <summary>
		/// Set true before the download thread starts and cleared by EndFTPDownload or
		/// AbortDownload; the wait loop in GetFileByFTP runs while it is true, and other threads
		/// write it.
		/// </summary>
		private bool _DownloadInProgress;

		/// <summary>
		/// Created anew for each file by BeginFTPDownload, then read by EndFTPDownload for its log
		/// and by BeginAbortDownload to stop the transfer.
		/// </summary>
		private FTPConnection _FtpConnection;
		private VersionInformation _CurrentInfo;

		//the following variables are used for the abort download feature
		private bool _AbortRequested = false;
		/// <summary>
		/// Local path of the file currently downloading; the timer watches it, and an empty value
		/// means there is nothing to monitor.
		/// </summary>
		private string _DownloadFile = "";
		/// <summary>
		/// Size of the current file, or -1 when unknown; the timer does nothing while it is -1.
		/// </summary>
		private long _ExpectedDownloadSize = -1;
		/// <summary>
		/// Sum of all file sizes while DownloadUpdate runs, otherwise -1; -1 switches progress and
		/// transferred bytes to per-file values.
		/// </summary>
		private long _TotalExpectedDownloadSize = -1;

		/// <summary>
		/// Elapsed fires on a thread-pool thread, not the UI thread.
		/// </summary>
		private System.Timers.Timer _DownloadProgress = new System.Timers.Timer();
		/// <summary>
		/// Index of the component whose file is being fetched, set before each GetFileByFTP call.
		/// </summary>
		public int _ComponentCurrentlyDownloading;

		//===========================================================
		//	Public properties
		//===========================================================
		public string Status
		{
			get { return _Status; }
		}

		public int Progress
		{
			get { return _Progress; }
			set { _Progress = value; }
		}

		public string BPSRate
		{
			get { return _BPSRate; }
		}

		public long Transferred
		{
			get { return _Transferred; }
			set { _Transferred = value; }
		}

		/// <summary>
		/// Polled by the wait loop in GetFileByFTP, which resets it to false once it has handled
		/// the abort.
		/// </summary>
		public bool AbortRequested
		{
			set { _AbortRequested = value; }
			get { return _AbortRequested; }
		}

		public string TimeRemaining
		{
			get
			{
                // Splits seconds by repeated subtraction; for example, 3725 gives 1 hour, leaving
                // 125, then 2 minutes, leaving 5, so the result is "01:02:05".
                int hours = 0;
                int minutes = 0;
				int secondsRemaining = _SecondsRemaining;
				while (secondsRemaining >= 3600)
				{
					hours++;
					secondsRemaining = secondsRemaining - 3600;
				}
				while (secondsRemaining >= 60)
				{
					minutes++;
					secondsRemaining = secondsRemaining - 60;
				}

                return hours.ToString("00") + ":" + minutes.ToString("00") + ":" + secondsRemaining.ToString("00");
			}
		}

		//===========================================================
		//	Class initialization/termination
		//===========================================================
        public Downloader()
		{
			//set download progress tick to 1/2 second
            _DownloadProgress.Interval = 500;
            // The handler is wired once here, but the timer only runs while GetFileByFTP has a
            // known file size.
            _DownloadProgress.Elapsed += new ElapsedEventHandler(downloadProgressTimer_Tick);
		}

		public VersionInformation CurrentInfo
		{
			get { return _CurrentInfo; }
			set { _CurrentInfo = value; }
        }

		//===========================================================
		//	Public methods
		//===========================================================

        public ErrorCode DownloadUpdate(VersionInformation updateInfo)
		{
            // Only Product[0] and its Versions[0] are read; every other product or version in
            // updateInfo is ignored.
            _Status = "Downloading update...";
            _Progress = 0;

            // Lowers the priority only on pool threads, so the busy wait loop in GetFileByFTP
            // yields to other work.
            if (Thread.CurrentThread.IsThreadPoolThread)
            {
                Thread.CurrentThread.Priority = ThreadPriority.Lowest;
            }
            // First pass: the total lets the timer report one progress value across all files. For
            // example, files of 300 and 700 bytes give 1000, so finishing the first file shows
            // 30%.
            _TotalExpectedDownloadSize = 0;
            for (int NextComponent = 0; NextComponent < updateInfo.Product[0].Versions[0].Components.Length; NextComponent++)
            {
                for (int NextFile = 0; NextFile < updateInfo.Product[0].Versions[0].Components[NextComponent].Files.Length; NextFile++)
                {
                    _TotalExpectedDownloadSize = _TotalExpectedDownloadSize + Convert.ToInt64(updateInfo.Product[0].Versions[0].Components[NextComponent].Files[NextFile].Size);
                }
            }
            // Second pass builds each remote path as
            // /Product/Version/Component/[SpecialVersion/]File. For example, product "P", version
            // "2.1", component "Core" and file "a.dll" give "/P/2.1/Core/a.dll".
            for (int ComponentCounter = 0; ComponentCounter < updateInfo.Product[0].Versions[0].Components.Length; ComponentCounter++)
            {
                for (int FileCounter = 0; FileCounter < updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files.Length; FileCounter++)
                {
                    //assemble the file path
                    string FilePath;
                    FilePath = "/" + updateInfo.Product[0].Name + "/";
                    FilePath = FilePath + updateInfo.Product[0].Versions[0].Number + "/";
                    FilePath = FilePath + updateInfo.Product[0].Versions[0].Components[ComponentCounter].Name + "/";
                    if (!updateInfo.Product[0].Versions[0].Components[ComponentCounter].SpecialVersion.Equals(""))
                        FilePath = FilePath + updateInfo.Product[0].Versions[0].Components[ComponentCounter].SpecialVersion + "/";
                    FilePath = FilePath + updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].Name;
                    Int64 FileSize = Convert.ToInt64(updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].Size);

                    _ComponentCurrentlyDownloading = ComponentCounter;
                    // A FAILURE ends the whole update at once, and files already copied stay in
                    // place; exceptions thrown by GetFileByFTP propagate to the caller.
                    if (GetFileByFTP(FilePath, FTP_TIMEOUT_INFINITE, FileSize, true) == ErrorCode.FAILURE)
                        return ErrorCode.FAILURE;

                    // Files of components that need an installer stay in the downloads folder; the
                    // others are copied into place here.
                    if (!updateInfo.Product[0].Versions[0].Components[ComponentCounter].InstallerRequired)
                    {
                        try
                        {
                            //remove/replace target file (copy new then delete old)
                            if (!updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].RelativeInstallPath.Equals("") && !Directory.Exists(updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].RelativeInstallPath))
                                Directory.CreateDirectory(updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].RelativeInstallPath);

                            // Overwrites the target, then deletes the downloaded copy. A failure
                            // here is only shown to the user: the loop goes on and the method can
                            // still return SUCCESS.
                            File.Copy(DOWNLOADPATH + updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].Name, updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].RelativeInstallPath + updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].Name, true);
                            File.Delete(DOWNLOADPATH + updateInfo.Product[0].Versions[0].Components[ComponentCounter].Files[FileCounter].Name);
                        }
                        catch (Exception e)
                        {
                            Debug.WriteLine("--> Error replacing old file: " + e.Message);
                            MessageBox.Show("Error installing file: " + e.Message + Environment.NewLine + e.InnerException);
                        }
                    }
                }
            }
            // Restores single-file mode for later calls. This line is only reached on success; an
            // early FAILURE leaves the total in place.
            _TotalExpectedDownloadSize = -1;
            return ErrorCode.SUCCESS;
        }

		protected ErrorCode GetFileByFTP(string filePath, int timeout)
		{
            // A size of -1 disables timer monitoring and the size check, and the transfer uses
            // ASCII.
            return GetFileByFTP(filePath, timeout, -1, false);
		}

		protected ErrorCode GetFileByFTP(string filePath, int timeout, long fileSize, bool isBinaryFile)
		{
			// abortFlag and timedOut record why the wait loop ended, and either one makes the
			// result FAILURE even if the file exists.
			bool abortFlag = false;
			bool timedOut = false;
			string tempFile = "";

			//set the download file so that this
			//downloader knows where the downloaded file is
			if (filePath.IndexOf("/") != -1)
				_DownloadFile = DOWNLOADPATH + filePath.Substring(filePath.LastIndexOf("/"), filePath.Length - filePath.LastIndexOf("/")).Replace("/", "");
			else
				_DownloadFile = DOWNLOADPATH + filePath;

            // _DownloadFile keeps only the text after the last slash, so "/P/2.1/Core/a.dll"
            // becomes DOWNLOADPATH + "a.dll"; same-named files from different components share one
            // local path.
            tempFile = _DownloadFile;

			//store the expected download size for later size verification
			_ExpectedDownloadSize = fileSize;

			Debug.WriteLine("--> Retrieving file '" + _DownloadFile + "' by FTP command...");

			try
			{
				//create the download path (if necessary)
				if (!Directory.Exists(DOWNLOADPATH))
				{
					Directory.CreateDirectory(DOWNLOADPATH);
				}
			}
			catch (Exception e)
			{
				MessageBox.Show("2: " + e.ToString());
				Debug.WriteLine(e, "--> GetFileByFTP: Unable to create download path directory");
				_Status = "Error retrieving file: " + e.Message;
				// The status is set before the rethrow, so a caller can still read why the call
				// failed.
				throw e;
			}

			//start download progress monitoring on the target file
			if (fileSize > 0)
			{
				// Progress is reset only in single-file mode; during an update it keeps
				// accumulating across files.
				if (_TotalExpectedDownloadSize == -1)
					_Progress = 0;

                _DownloadProgress.Start();
			}
			else if (_TotalExpectedDownloadSize == -1)
				_Progress = 0;

            try
            {
                string tempFileName = "";
                OperatingSystem osInfo = Environment.OSVersion;
                Version ver = osInfo.Version;

                // Major plus minor/10; for example, version 6.1 gives 6.1 and 5.1 gives 5.1, so
                // only 5.2 or higher enables the temp-file scan.
                double dVersion = (double)ver.Major + ((double)ver.Minor / 10.0);

                // Serves both as the start time for the timeout and as the threshold for the
                // temp-file scan.
                DateTime tempFileCreationMarkerTime = DateTime.Now;

                // Set before BeginInvoke so the wait loop cannot exit before the download thread
                // has started.
                _DownloadInProgress = true;

                // Following code starts a new thread to run the FTP download
                BeginFTPDownloadDelegate beginDownloadEvent = new BeginFTPDownloadDelegate(BeginFTPDownload);
                // When BeginFTPDownload returns or throws, EndFTPDownload is called back.
                // EndInvoke is never called, so an exception on that thread surfaces here only as
                // a missing file.
                IAsyncResult result = beginDownloadEvent.BeginInvoke(filePath, isBinaryFile, new AsyncCallback(EndFTPDownload), beginDownloadEvent);

                Debug.WriteLine("--> GetFileByFTP(): ftp process was started=" + _DownloadInProgress.ToString());
                do
                {
                    // Sleep(0) gives up the rest of the time slice; the loop polls with no fixed
                    // delay.
                    System.Threading.Thread.Sleep(0);
                    //for Windows XP and later
                    if (dVersion >= 5.2)
                    {
                        //until the download file appears, log the first file created
                        //in the temporary directory since the download process began;
                        //the download keeps its own path
                        if (tempFileName.Equals("") && !_DownloadFile.Equals("") && !File.Exists(_DownloadFile))
                        {
                            // Records the first %TEMP% file created after the marker, for the
                            // debug log only; once found, tempFileName stops further scans.
                            string[] fileList = Directory.GetFiles(Environment.ExpandEnvironmentVariables("%TEMP%"));
                            for (int i = 0; i < fileList.Length; i++)
                            {
                                FileInfo tempFileInfo = new FileInfo(fileList[i]);
                                if (DateTime.Compare(tempFileInfo.CreationTime, tempFileCreationMarkerTime) > 0)
                                {
                                    tempFileName = tempFileInfo.FullName;
                                    Debug.WriteLine("--> GetFileByFTP(): temporary file detected: " + tempFileName);
                                    break;
                                }
                            }
                        }
                    }

                    if (AbortRequested == true)
                        break;

                    // Measured from the marker; for example, a timeout of 30000 ends the wait
                    // after 30 seconds.
                    if (timeout != FTP_TIMEOUT_INFINITE && DateTime.Now - tempFileCreationMarkerTime > TimeSpan.FromMilliseconds(timeout))
                    {
                        timedOut = true;
                        break;
                    }
                }
                while (_DownloadInProgress);

                if (AbortRequested == true)
                {
                    // Cleared so the next GetFileByFTP call is not aborted at once. AbortDownload
                    // runs asynchronously and is not awaited.
                    AbortRequested = false;
                        
                    Debug.WriteLine("--> Abort was requested. Shutting down FTP command...");
                    _Status = "Download has been aborted";

                    AbortDownload();

                    abortFlag = true;
                }
                else if (timedOut == true)
                {
                    Debug.WriteLine("--> Timeout has expired. Shutting down FTP command...");
                    _Status = "Error retrieving file: Timeout was exceeded";

                    AbortDownload();

                    timedOut = true;
                }
                else
                {
                    Debug.WriteLine("--> Download completed");
                    // _Transferred equals the total only when the last file of an update has been
                    // counted in full; otherwise the per-file message is used.
                    if (_Transferred == _TotalExpectedDownloadSize)
                    {
                        _Status = "Downloading update: Successfully completed";
                    }
                    else
                    {
                        _Status = "Retrieving file: Download completed";
                    }
                }

                System.Threading.Thread.Sleep(SECS);
            }
            catch (Win32Exception FTPCommandException)
            {
                // Only codes 2 and 5 are rethrown; any other Win32 error falls through to the
                // missing-file check below.
                MessageBox.Show("5: " + FTPCommandException.Message + Environment.NewLine + FTPCommandException.InnerException);

                if (_DownloadProgress.Enabled) _DownloadProgress.Stop();

                // Error 2 means the file could not be found
                if (FTPCommandException.NativeErrorCode == ERROR_FILE_NOT_FOUND)
                {
                    Debug.WriteLine(FTPCommandException, "--> Missing FTP command script");
                    _Status = "Error retrieving file: " + FTPCommandException.Message;
                    throw FTPCommandException;
                }
                // Error 5 is access denied
                else if (FTPCommandException.NativeErrorCode == ERROR_ACCESS_DENIED)
                {
                    Debug.WriteLine(FTPCommandException, "--> Access Denied");
                    _Status = "Error retrieving file: " + FTPCommandException.Message;
                    throw FTPCommandException;
                }
            }
            catch (InvalidOperationException FTPException)
            {
                // Always rethrown after the timer is stopped.
                MessageBox.Show("6: " + FTPException.Message + Environment.NewLine + FTPException.InnerException);

                if (_DownloadProgress.Enabled) _DownloadProgress.Stop();
                
                Debug.WriteLine(FTPException, "--> The process has already exited.");
                _Status = "Error retrieving file: " + FTPException.Message;
                throw FTPException;
            }

            // A missing file returns FAILURE. An aborted or timed-out download whose partial file
            // exists goes on to the checks below.
            if (!File.Exists(tempFile))
			{
				Debug.WriteLine("--> Unable to retrieve file '" + filePath + "'");
				_Status = "Error retrieving file: Downloaded file is missing";
				return ErrorCode.FAILURE;
			}

			//stop the download progress monitoring
			if (_DownloadProgress.Enabled) _DownloadProgress.Stop();

			//==================================================
			//	Verify the download size is correct
			//==================================================
			if (fileSize > 0)
			{
				//if a file was retrieved but the progress is not equal 100%,
				//then the estimated file sizes may have been incorrect
				if (Progress != 100 && !abortFlag && !timedOut)
				{
					//normalize the download progress value
					if (_TotalExpectedDownloadSize >= 0)
					{
						// Only in update mode, and only when progress is not 100 and the transfer
						// was not aborted or timed out. For example, expecting 1000 bytes and
						// finding 990 returns FAILURE as incomplete.
						long actualFileSize = new FileInfo(tempFile).Length;

						if (actualFileSize < fileSize)
						{
							Debug.WriteLine("--> Size of file '" + tempFile + "' (" + actualFileSize + " bytes) is less than expected size (" + fileSize + " bytes)");
							_Status = "Error retrieving file: Downloaded file is incomplete";
							return ErrorCode.FAILURE;
						}
						else if (actualFileSize > fileSize)
						{
							Debug.WriteLine("--> Size of file '" + tempFile + "' (" + actualFileSize + " bytes) is more than expected size (" + fileSize + " bytes)");
							_Status = "Error retrieving file: Downloaded file is larger than expected (may be corrupted)";
							return ErrorCode.FAILURE;
						}
					}
					else
					{
						Debug.WriteLine("--> GetFileByFTP(): File '" + filePath + "' was retrieved but progress == " + Progress + "%!" + Environment.NewLine + "\tNormalizing progress to 100%");
						// In single-file mode a size mismatch is not checked; progress is simply
						// forced to 100.
						_Progress = 100;
					}
				}
			}

			if (abortFlag || timedOut)
				return ErrorCode.FAILURE;
			else
				return ErrorCode.SUCCESS;
		}

		/// <summary>
		/// Begins downloading a file.  Call this method within a separate thread.
		/// </summary>
		/// <param name="fileToDownload">The path to the file that is being
		/// downloaded.  This must be a full path on the FTP server.</param>
		/// <param name="isBinaryFile">If true, command will use 'binary'; if false, 'ASCII'</param>
		private void BeginFTPDownload(string fileToDownload, bool isBinaryFile)
		{
			//log FTP connection events
            _FtpConnection = new FTPConnection();
			// Collects MessageList entries, which EndFTPDownload writes to the log file.
			_FtpConnection.LogMessages = true;

			// The connection always opens in binary mode; only the transfer type of GetFile
			// depends on isBinaryFile. The file is written to _DownloadFile, which the timer
			// watches.
			_FtpConnection.Open(FTP_DOWNLOAD_SITE, FTP_UPDATE_USER, FTP_PASSWORD, FTPMode.Binary);

			if (isBinaryFile)
				_FtpConnection.GetFile(fileToDownload, _DownloadFile, FTPFileTransferType.Binary);
			else
				_FtpConnection.GetFile(fileToDownload, _DownloadFile, FTPFileTransferType.ASCII);
		}

		/// <summary>
		/// Ends the file download process
		/// </summary>
		/// <param name="ar"></param>
		private void EndFTPDownload(System.IAsyncResult ar)
		{
			// Clearing the flag ends the wait loop in GetFileByFTP; this runs on the callback
			// thread.
			_DownloadInProgress = false;
			GenerateFTPLog(_FtpConnection.MessageList);
		}

		private static void GenerateFTPLog(ArrayList logMessages)
		{
			// Resolves against the current directory, and FileMode.Create overwrites it, so only
			// the log of the last file downloaded is kept.
			FileStream theFile = new FileStream("FTPLog.txt", FileMode.Create);
			StreamWriter writer = new StreamWriter(theFile);

			for (int k = 0; k < logMessages.Count; k++)
			{
				writer.WriteLine(logMessages[k].ToString());
			}

			writer.Flush();
			// Closing the writer also closes the underlying FileStream.
			writer.Close();
		}

		private void AbortDownload()
		{
            BeginAbortDownloadDelegate beginEvent = new BeginAbortDownloadDelegate(BeginAbortDownload);
            // The abort runs on a pool thread and is not awaited; clearing the flag first keeps
            // any remaining wait from continuing.
            _DownloadInProgress = false;
            IAsyncResult result = beginEvent.BeginInvoke(new AsyncCallback(EndAbortDownload), beginEvent);
		}

		private void BeginAbortDownload()
		{
			try
			{
				// Any exception thrown while aborting is discarded.
				_FtpConnection.AbortDownload();
			}
			catch(Exception)
			{
			}
		}

		private void EndAbortDownload(IAsyncResult ar)
		{
		}

		private string BpsToString(double bps)
		{
			string[] units = { "bytes", "KB", "MB", "GB", "TB", "PB", "EB", "ZB", "YB" };
            int index = 0;

            // Scales down while the value is at least 921.6. For example, 1000 gives "0.98 KB/sec"
            // and 500 gives "500.00 bytes/sec".
            while (bps >= 0.9 * 1024)
			{
				bps = bps / 1024.0;
				index++;
			}

			return String.Format("{0:0.00} {1}/sec", bps, units[index]);
		}

        private void downloadProgressTimer_Tick(object sender, ElapsedEventArgs e)
		{
			// Runs every 500 ms on a pool thread and does nothing until a file path and a known
			// size are set.
			if (_DownloadFile != "" && _ExpectedDownloadSize != -1)
			{
				if (File.Exists(_DownloadFile))
				{
					try
					{
						FileInfo temporaryDownloadFile;

						temporaryDownloadFile = new FileInfo(_DownloadFile);

						long fileSize = temporaryDownloadFile.Length;

						double downloadAmount = 0.0;

						//calculate BPS
                        if (e.SignalTime.Second % 5 == 0)
						{
							downloadAmount = (double)(fileSize - _PreviousFileSize);
							_BPS = downloadAmount;
						}

                        //if we know how big the file is to be, use it, otherwise, just sum it.
                        if (_TotalExpectedDownloadSize == -1)
                        {
                            _Transferred = fileSize;
                        }
                        else
                        {
                            // In update mode the previous reading is replaced by the new one. For
                            // example, with _Transferred at 300, a previous size of 50 and a
                            // current size of 200, the result is 450.
                            _Transferred = _Transferred - _PreviousFileSize;
                            _Transferred = _Transferred + fileSize;
                        }

                        _PreviousFileSize = fileSize;

						//set BPS label
						_BPSRate = BpsToString(_BPS);

						//calculate time remaining
						if (_BPS != 0)
						{
                            // Averages a fresh estimate with the current and previous values;
                            // since both equal the last result, the old value weighs two thirds.
                            // For example, (90 + 60 + 60) / 3 = 70.
                            if (e.SignalTime.Second % 3 == 0)
							{
                                //if we know how big the file is to be, use it, otherwise, just sum it.
                                if (_TotalExpectedDownloadSize == -1)
                                    _SecondsRemaining = ((int)((_ExpectedDownloadSize - fileSize) / _BPS) + _SecondsRemaining + _PreviousSecondsRemaining) / 3;
                                else
                                    _SecondsRemaining = ((int)((_TotalExpectedDownloadSize - _Transferred) / _BPS) + _SecondsRemaining + _PreviousSecondsRemaining) / 3;

								_PreviousSecondsRemaining = _SecondsRemaining;
							}
						}

                        //normalize the download progress value with received data to report
                        //if we know how big the file is to be, use it, otherwise, just sum it.
                        if (_TotalExpectedDownloadSize == -1)
                            _Progress = (Int32)((fileSize * 100) / _ExpectedDownloadSize);
                        else
                            _Progress = (Int32)((_Transferred*100) / _TotalExpectedDownloadSize);

                        // At 99% or more the remaining time shows zero, so the estimate does not
                        // linger at the end.
                        if (_Progress >= 99)
						{
							_SecondsRemaining = 0;
							_PreviousSecondsRemaining = 0;
						}
					}
					catch (Exception error)
					{
						// An error, such as a locked or vanished file, resets progress to 0 and
						// changes the status; the timer keeps running.
						Debug.WriteLine("--> Error calculating progress of file retrieval: " + error.Message);
						_Status = "Error calculating progress: " + error.Message;
						_Progress = 0;
					}
				}
				else
				{
					_PreviousFileSize = 0;
				}
			}
		}
	}
}
