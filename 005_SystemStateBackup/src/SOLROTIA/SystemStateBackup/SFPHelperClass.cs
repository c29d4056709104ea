namespace SOLROTIA.SystemStateBackup
{
    using System;
	using System.Collections;
	using System.IO;

	/// <summary>
	/// Summary description for SFPHelperClass.
	/// </summary>
	public class SFPHelperClass : IComparer
	{
		private static int windowsMajorVersion = 0;
		private static int windowsMinorVersion = 0;
        
		private static string windowsDirectory;
		private static string systemRoot;
		private static string programFilesDirectory;
		private static string commonProgramFilesDirectory;

		private static ArrayList fileList;

        public SFPHelperClass()
		{
		}


		private static double GetOSVersion()
		{
			OperatingSystem os = Environment.OSVersion;
			Version version = os.Version;

			windowsMajorVersion = version.Major;
			windowsMinorVersion = version.Minor;

			return windowsMajorVersion + windowsMinorVersion/10d;
		}

		/// <summary>
		/// Reversed arguments give a descending, case-insensitive order; the sort below uses the
		/// default comparer, not this one.
		/// </summary>
		int IComparer.Compare(object x, object y)
		{
			CaseInsensitiveComparer ciCompare = new CaseInsensitiveComparer();
			return ciCompare.Compare(y, x);
		}

		/// <summary>
		/// Returns an arraylist of the files protected by System File Protection. This functionality requires that the sfcfiles.dll file be on the users disk.
		/// </summary>
		/// <returns>ArrayList of protected file paths.</returns>
        public static ArrayList GetProtectedFilesList()
        {
            int dataStart = 0;
            // Collapses 5.0 to 50 and 5.1 to 51; a 10.0 gives 100 and falls into the default,
            // which scans from offset 0.
            switch(Convert.ToInt32(GetOSVersion().ToString().Replace(".","")))
            {
				case 50:
					dataStart = 128612;
					systemRoot = Environment.GetEnvironmentVariable("WINDIR");
					break;
				case 51:
					dataStart = 128612;
					systemRoot = Environment.GetEnvironmentVariable("SystemRoot");
					break;
				default:
					dataStart = 0;
					systemRoot = Environment.GetEnvironmentVariable("WINDIR");
					break;
            }

			windowsDirectory = Environment.GetEnvironmentVariable("WINDIR");
			programFilesDirectory = Environment.GetEnvironmentVariable("ProgramFiles");
			commonProgramFilesDirectory = Environment.GetEnvironmentVariable("CommonProgramFiles");
            
			StreamReader sr = new StreamReader(windowsDirectory + @"\system32\sfcfiles.dll");

			byte [] sfcFiles = new byte[sr.BaseStream.Length];

            fileList = new ArrayList();
            string fString = "";

            sr.BaseStream.Read(sfcFiles, 0, sfcFiles.Length);

            // Collects runs of nonzero bytes; a run starts a new entry when the byte two back is
            // zero, which fits two-byte characters.
            for(int a = dataStart; a < sfcFiles.Length; a++)
            {
                if(sfcFiles[a] != 0)
                {
                    if(a != 0 && a != 1)
                    {
                        if(sfcFiles[a-2] == 0)
                        {
                            if(!fString.Equals(""))
                            {
                                // Duplicates are dropped, so each path appears once.
                                if(!fileList.Contains(fString))
                                    fileList.Add(fString);
                                fString = "";
                            }
                        }
                    }
                    fString += Convert.ToChar(sfcFiles[a]);
                }
                else
                {
                    for(bool cont = true; cont; )
                    {
						if((a+1) <= sfcFiles.Length-1)
						{
							// a+1 is never zero here, so this loop always exits on its first pass.
							if((a+1) == 0)
								a++;
							else
								cont = false;
						}
						else
							cont = false;
                    }
                }
			}

			// Fixes run before variable expansion and filtering, since entries without a drive
			// would be removed.
			FixIncompleteFileNames();
			ReplaceVariablesWithSystemPaths();
            RemoveErroneousEntries();

			fileList.Sort();
            // Drops the first sorted entry; this throws if the list is empty.
            fileList.RemoveAt(0);
			return fileList;
		}

		private static void FixIncompleteFileNames()
		{
			try
			{
				// The first missing name gives IndexOf -1, which throws and silently skips all
				// later fixes.
				fileList[fileList.IndexOf("fp40ext.inf")] = windowsDirectory + @"\inf\" + fileList[fileList.IndexOf("fp40ext.inf")].ToString();
				fileList[fileList.IndexOf("mpg2data.ax")] = windowsDirectory + @"\system32\dllcache\" + fileList[fileList.IndexOf("mpg2data.ax")].ToString();
				fileList[fileList.IndexOf("luna.mst")] = windowsDirectory + @"\system32\dllcache\" + fileList[fileList.IndexOf("luna.mst")].ToString();
				fileList[fileList.IndexOf("intl.inf")] = windowsDirectory + @"\system32\dllcache\" + fileList[fileList.IndexOf("intl.inf")].ToString();
				fileList[fileList.IndexOf("ims.inf")] = windowsDirectory + @"\inf\" + fileList[fileList.IndexOf("ims.inf")].ToString();
				fileList[fileList.IndexOf("EXCH_fcachdll.dll")] = windowsDirectory + @"\system32\dllcache\" + fileList[fileList.IndexOf("EXCH_fcachdll.dll")].ToString();
				fileList[fileList.IndexOf("EXCH_aqadmin.dll")] = windowsDirectory + @"\system32\dllcache\" + fileList[fileList.IndexOf("EXCH_aqadmin.dll")].ToString();
				fileList[fileList.IndexOf("EXCH_adsiisex.dll")] = windowsDirectory + @"\system32\dllcache\" + fileList[fileList.IndexOf("EXCH_adsiisex.dll")].ToString();
			}
			catch(Exception)
			{}
		}

		private static void ReplaceVariablesWithSystemPaths()
		{
			for(int a = 0; a < fileList.Count; a++)
			{
				if(fileList[a].ToString().IndexOf("%systemroot%") != -1)
					fileList[a] = fileList[a].ToString().Replace("%systemroot%", systemRoot);
				else if(fileList[a].ToString().IndexOf("%commonprogramfiles%") != -1)
					fileList[a] = fileList[a].ToString().Replace("%commonprogramfiles%", commonProgramFilesDirectory);
				else if(fileList[a].ToString().IndexOf("%ProgramFiles%") != -1)
					fileList[a] = fileList[a].ToString().Replace("%ProgramFiles%", programFilesDirectory);
			}
		}

		/// <summary>
		/// Removes any filepaths that do not contain C:\.
		/// </summary>
		private static void RemoveErroneousEntries()
		{
			// Walks backward so RemoveAt does not shift entries still to be checked; the match is
			// case sensitive.
			for(int a = fileList.Count - 1; a >= 0; a--)
			{
				if(fileList[a].ToString().IndexOf("C:\\") == -1)
					fileList.RemoveAt(a);
			}
			fileList.TrimToSize();
		}

	}
}
