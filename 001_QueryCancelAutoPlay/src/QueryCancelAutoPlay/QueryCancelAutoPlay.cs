/*
 * Exposes this object to the Windows shell through the Running Object Table, under a class moniker
 * built from a caller-supplied CLSID, and turns each AllowAutoPlay callback into a .NET event
 * whose handlers decide the answer. Register must run before the shell can reach the object.
 * Unregister or Dispose revokes the entry, and Dispose also releases the table and moniker COM
 * objects.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using Win32Interop;

namespace QueryCancelAutoPlay
{
	/// <summary>
	/// An implementation of IQueryCancelAutoPlay that provides an event that
	/// gets fired when the shell asks whether to allow autoplay.
	/// </summary>
	[ComVisible(true)]
	public class QueryCancelAutoPlay : IQueryCancelAutoPlay, IDisposable
	{
		private int _rotEntryId;
		private IRunningObjectTable _rot;
		private IMoniker _mk;
		private bool _disposed;

		public QueryCancelAutoPlay()
		{
			this._disposed = false;
		}

		~QueryCancelAutoPlay()
		{
			this.Dispose(false);
		}

		public void Register(ref Guid clsid)
		{
			// A nonzero entry id marks an existing registration, so repeated calls do nothing.
			if (this._rotEntryId != 0) { return; }

			this._mk = Ole32.CreateClassMoniker(ref clsid);
			this._rot = Ole32.GetRunningObjectTable();
			// Keep alive and allow any client.
			this._rotEntryId = this._rot.Register(Ole32.ROTFLAGS_REGISTRATIONKEEPSALIVE | Ole32.ROTFLAGS_ALLOWANYCLIENT, this, this._mk);
		}

		public void Unregister()
		{
			if (this._rotEntryId == 0) { return; }

			this._rot.Revoke(this._rotEntryId);
			this._rotEntryId = 0;
		}

        public event AllowAutoPlayEventHandler CanAllowAutoPlay;

		public int AllowAutoPlay(
			string lpszPath,
			uint dwContentType,
			string lpszLabel,
			uint dwSerialNumber)
		{
			var e = new AllowAutoPlayEventArgs(
				lpszPath, dwContentType, lpszLabel, dwSerialNumber);

		    var handler = this.CanAllowAutoPlay;
			if (handler != null)
			{
				handler(this, e);
			}

			// Returns 0 to allow autoplay and 1 to cancel it; with no handler attached, the value
			// the args were constructed with decides.
			return (e.AllowAutoPlay ? 0 : 1);
		}
        
        public void Dispose()
		{
			this.Dispose(true);
			GC.SuppressFinalize(this);
		}

		private void Dispose(bool disposing)
		{
			// Ensures revoking and releasing happen only once, whether reached from Dispose or the
			// finalizer.
			if (this._disposed) { return; }
            
			this._disposed = true;

			if (this._rotEntryId != 0)
			{
				this._rot.Revoke(this._rotEntryId);
				this._rotEntryId = 0;
			}

			if (this._rot != null)
			{
				Marshal.ReleaseComObject(this._rot);
				this._rot = null;
			}

			if (this._mk != null)
			{
				Marshal.ReleaseComObject(this._mk);
				this._mk = null;
			}
		}
	}
}
