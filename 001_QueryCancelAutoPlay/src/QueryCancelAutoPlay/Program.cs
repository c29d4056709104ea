/*
 * Sets up a handler that cancels AutoPlay, and adds or removes a machine-wide registry value that
 * names a COM class as an AutoPlay cancel handler. Program holds one class ID that every path
 * uses. Initilization builds a QueryCancelAutoPlay object, subscribes a handler that always denies
 * AutoPlay, and then passes that ID to the object's Register. The command-line and helper paths
 * pass the same ID to QueryCancelAutoPlayHandler, which reads, adds or deletes the value under
 * HKLM. The event arguments carry the drive details and start out allowing AutoPlay, so a handler
 * must clear the flag to cancel it.
 */
using System;
using System.Runtime.InteropServices;
using Win32Interop;

namespace QueryCancelAutoPlay
{
    /// <summary>
    /// Carries the path, label, content type and serial number of one AutoPlay request to
    /// AllowAutoPlayEventHandler subscribers, along with a writable flag that they set to give
    /// their answer.
    /// </summary>
    public class AllowAutoPlayEventArgs : EventArgs
    {
        /// <summary>
        /// This is the only mutable field; every other value is fixed at construction.
        /// </summary>
        bool _allowAutoPlay;
        readonly string _path;
        readonly string _label;
        readonly uint _contentType;
        readonly uint _serialNumber;

        /// <summary>
        /// The parameters follow the order of IQueryCancelAutoPlay.AllowAutoPlay: path, content
        /// type, label, serial number.
        /// </summary>
        public AllowAutoPlayEventArgs(
            string lpszPath,
            uint dwContentType,
            string lpszLabel,
            uint dwSerialNumber
            )
        {
            // Starts by allowing, so AutoPlay goes ahead unless a subscriber sets AllowAutoPlay to
            // false.
            _allowAutoPlay = true;
            _path = lpszPath;
            _label = lpszLabel;
            _contentType = dwContentType;
            _serialNumber = dwSerialNumber;
        }

        public bool AllowAutoPlay
        {
            get { return _allowAutoPlay; }
            set { _allowAutoPlay = value; }
        }
        public string Path { get { return _path; } }
        public string Label { get { return _label; } }
        public uint ContentType { get { return _contentType; } }
        public uint SerialNumber { get { return _serialNumber; } }
        /// <summary>
        /// Content type and serial number print as plain decimal numbers, so a serial of 0x1234
        /// shows as 4660.
        /// </summary>
        public override string ToString()
        {
            return
                string.Format(
                    "Path: {0}  Drive Label: {1}  Content Type: {2}  SerialNumber: {3}",
                    Path,
                    Label,
                    ContentType,
                    SerialNumber
                    );
        }
    }

    //
    // To disallow AutoPlay, you need administrative privileges.
    //
    // command line switches:
    // /register to disallow all AutoPlay
    // /unregister to restore AutoPlay settings
    //
    public class Program
    {
        /// <summary>
        /// Every register and unregister path below uses this ID; Register stores it as
        /// EC3AE4C4-C99D-4D16-BF2C-4F9DA30929D2, in upper case with no braces.
        /// </summary>
        public static Guid clsidQueryCancelAutoPlay = new Guid("{EC3AE4C4-C99D-4D16-BF2C-4F9DA30929D2}");

        public static void Initilization()
        {
            QueryCancelAutoPlay queryCancelAutoPlay =
                new QueryCancelAutoPlay();
            if (queryCancelAutoPlay != null)
            {
                // Subscribing first puts the deny handler in place before the object is
                // registered.
                queryCancelAutoPlay.CanAllowAutoPlay +=
                    new AllowAutoPlayEventHandler(
                      queryCancelAutoPlay_CanAllowAutoPlay);

                //Register the COM object for disabling autorun capability.
                queryCancelAutoPlay.Register(ref clsidQueryCancelAutoPlay);
            }
        }

        public static void DisAllowAutoPlay()
        {
            // A SecurityException is swallowed, so without enough rights the registry is left as
            // it was.
            QueryCancelAutoPlayHandler.RegisterWithRetry(clsidQueryCancelAutoPlay);
        }

        public static void AllowAutoPlay()
        {
            QueryCancelAutoPlayHandler.UnregisterWithRetry(clsidQueryCancelAutoPlay);
        }

        // Handler for the CanAllowAutoPlay event.
        private static void queryCancelAutoPlay_CanAllowAutoPlay(
            object sender,
            AllowAutoPlayEventArgs e
            )
        {
            // Cancels AutoPlay for every drive and content type and ignores the rest of the event
            // data.
            e.AllowAutoPlay = false;
        }

        private static void ProcessCommandLineArgs(string[] args)
        {
            foreach (string arg in args)
            {
                // A switch may start with '/', '\' or '-', so /register, -register and \register
                // all match; other arguments are skipped.
                if ((arg[0] == '/' || arg[0] == '\\' || arg[0] == '-'))
                {
                    string switchStr = arg.Substring(1);
                        // Matching is exact and case-sensitive, so /Register matches no case and
                        // is ignored; unlike the WithRetry helpers, these calls let a
                        // SecurityException escape.
                        switch (switchStr)
                        {
                            case "register":
                                QueryCancelAutoPlayHandler.Register(clsidQueryCancelAutoPlay);
                                break;
                            case "unregister":
                                QueryCancelAutoPlayHandler.Unregister(clsidQueryCancelAutoPlay);
                                break;
                        }
                    }
                }
            }
        }

    class QueryCancelAutoPlayHandler
    {
        /// <summary>
        /// Adds the class ID as a value with empty string data; the IsRegistered check makes a
        /// repeated registration do nothing.
        /// </summary>
        public static void Register(Guid clsid)
        {
            if (!IsRegistered(clsid))
            {
                // If we're here, the CLSID value we're looking for doesn't exist
                Microsoft.Win32.RegistryKey cancelAutoplayKey;
                cancelAutoplayKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(
					@"SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\AutoplayHandlers\CancelAutoplay\CLSID",
					Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree);

                cancelAutoplayKey.SetValue(clsid.ToString().ToUpper(), "");
            }
        }

        public static void Unregister(Guid clsid)
        {
            // The check keeps DeleteValue from throwing when the value is absent, so a repeated
            // unregister does nothing.
            if (IsRegistered(clsid))
            {
                Microsoft.Win32.RegistryKey cancelAutoplayKey;

                cancelAutoplayKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(
					@"SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\AutoplayHandlers\CancelAutoplay\CLSID",
					Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree);

                cancelAutoplayKey.DeleteValue(clsid.ToString().ToUpper());
            }
        }

        /// <summary>
        /// Opens the key read-only and reports whether the named value exists; an empty-data value,
        /// as Register writes it, still counts, because GetValue returns an empty string rather
        /// than null.
        /// </summary>
        public static bool IsRegistered(Guid clsid)
        {
            Microsoft.Win32.RegistryKey cancelAutoplayKey;

            cancelAutoplayKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(
				@"SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\AutoplayHandlers\CancelAutoplay\CLSID",
				Microsoft.Win32.RegistryKeyPermissionCheck.ReadSubTree);

            object result;
            // The lookup uses the upper-case name that Register writes (Mono's registry is case-sensitive).
            result = cancelAutoplayKey.GetValue(clsid.ToString().ToUpper());

            if (result != null)
                return true;

            return false;
        }

        public static void RegisterWithRetry(Guid clsid)
        {
            // Only SecurityException is caught; any other registry failure still propagates to the
            // caller.
            try
            {
                Register(clsid);
            }
            catch (System.Security.SecurityException) {
                // ignore security exception
            }
        }

        public static void UnregisterWithRetry(Guid clsid)
        {
            try
            {
                Unregister(clsid);
            }
            catch (System.Security.SecurityException) {
                // ignore security exception
            }
        }
    }

    /// <summary>
    /// Signature for CanAllowAutoPlay subscribers, which answer by setting e.AllowAutoPlay.
    /// </summary>
    public delegate void AllowAutoPlayEventHandler(
        object sender,
        AllowAutoPlayEventArgs e
        );
}
