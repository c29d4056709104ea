/*
 * Wraps two Ole32.dll functions, the running object table lookup and class moniker creation. Each
 * wrapper turns any nonzero HRESULT into a COMException and casts the returned object to its
 * managed interop interface.
 */
using System;
using System.Runtime.InteropServices;

namespace Win32Interop
{
    public class Ole32
    {
        /// <summary>
        /// These are bit flags for IRunningObjectTable.Register and can be OR-ed together, so both
        /// at once give 0x3.
        /// </summary>
        public const int ROTFLAGS_REGISTRATIONKEEPSALIVE = 0x00000001;
        public const int ROTFLAGS_ALLOWANYCLIENT = 0x00000002;

        [DllImport("Ole32.dll")]
        private static extern int GetRunningObjectTable(
            [In] uint reserved,
            [MarshalAs(UnmanagedType.IUnknown)] out object pprot);

        [DllImport("Ole32.dll")]
        private static extern int CreateClassMoniker(
            [In] ref Guid rclsid,
            [MarshalAs(UnmanagedType.IUnknown)] out object ppmk);

        public static System.Runtime.InteropServices.ComTypes.IRunningObjectTable
            GetRunningObjectTable()
        {
            int hr;
            object oRot;

            hr = GetRunningObjectTable(0, out oRot);
            if (hr != 0)
                throw new COMException("GetRunningObjectTable", hr);

            // The cast runs a COM QueryInterface, so an object without the interface throws
            // InvalidCastException.
            return (System.Runtime.InteropServices.ComTypes.IRunningObjectTable)oRot;
        }

        public static System.Runtime.InteropServices.ComTypes.IMoniker
            CreateClassMoniker(ref Guid rclsid)
        {
            int hr;
            object oMk;

            hr = CreateClassMoniker(ref rclsid, out oMk);
            if (hr != 0)
                throw new COMException("CreateClassMoniker", hr);

            return (System.Runtime.InteropServices.ComTypes.IMoniker)oMk;
        }
    }
}
