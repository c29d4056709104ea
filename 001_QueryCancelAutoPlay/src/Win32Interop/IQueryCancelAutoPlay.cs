/*
 * Declares the COM interface Windows calls to ask whether AutoPlay may run for a drive.
 */
using System.Runtime.InteropServices;

namespace Win32Interop
{
    [ComImport]
    [InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [GuidAttribute("DDEFE873-6997-4E68-BE26-39B633ADBE12")]
    public interface IQueryCancelAutoPlay
    {
        /// <summary>
        /// PreserveSig passes the int HRESULT back as-is instead of turning it into an exception.
        /// </summary>
        [PreserveSig]
        int AllowAutoPlay(
            [In, MarshalAs(UnmanagedType.LPWStr)]
            string path,
            [In]   uint contentType,
            [In, MarshalAs(UnmanagedType.LPWStr)]
            string label,
            [In]   uint serialNumber);
    }
}
