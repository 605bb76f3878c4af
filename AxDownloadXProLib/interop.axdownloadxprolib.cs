/*
 * Turns callbacks from the DownloadXFreeLib download component into .NET events on an AxDownloadX
 * control. The `DownloadXProLib` alias below points at DownloadXFreeLib, so the
 * `_IDownloadXEvents` interface implemented here comes from that library. Each callback packs its
 * arguments into a matching event object and hands it to a `RaiseOnOn...` method on the parent
 * control. No state is kept beyond the parent reference.
 */
using System.Runtime.InteropServices;
using AxDownloadXFreeLib;
using DownloadXProLib = DownloadXFreeLib;

namespace AxDownloadXProLib
{
	/// <summary>
	/// Each delegate takes a sender plus one event object that carries the arguments of the
	/// callback with the same name.
	/// </summary>
	public delegate void _IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler(object sender, _IDownloadXEvents_OnGetFileSizeLastModifiedEvent e);
	public delegate void _IDownloadXEvents_OnDownloadCompleteEventHandler(object sender, _IDownloadXEvents_OnDownloadCompleteEvent e);
	public delegate void _IDownloadXEvents_OnFileDownloadCompleteEventHandler(object sender, _IDownloadXEvents_OnFileDownloadCompleteEvent e);
	public delegate void _IDownloadXEvents_OnFileDownloadProgressEventHandler(object sender, _IDownloadXEvents_OnFileDownloadProgressEvent e);
	public delegate void _IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler(object sender, _IDownloadXEvents_OnFileSegmentDownloadProgressEvent e);
	public delegate void _IDownloadXEvents_OnFileDownloadStartEventHandler(object sender, _IDownloadXEvents_OnFileDownloadStartEvent e);
	public delegate void _IDownloadXEvents_OnFileDownloadResumeEventHandler(object sender, _IDownloadXEvents_OnFileDownloadResumeEvent e);

	/// <summary>
	/// With `ClassInterfaceType.None`, COM sees only the interfaces this class implements, so the
	/// component reaches it through `_IDownloadXEvents`.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxDownloadXEventMulticaster : DownloadXProLib._IDownloadXEvents
	{
		/// <summary>
		/// Set once in the constructor; every callback goes through this control, so a null parent
		/// would fail on the first event.
		/// </summary>
		private AxDownloadX parent;

		public AxDownloadXEventMulticaster(AxDownloadX parent)
		{
			this.parent = parent;
		}

		public virtual void OnGetFileSizeLastModified(string url, int fileSize, string lastModified)
		{
			_IDownloadXEvents_OnGetFileSizeLastModifiedEvent e = new _IDownloadXEvents_OnGetFileSizeLastModifiedEvent(url,fileSize,lastModified);
			// The parent control, not this multicaster, is passed as sender, so handlers see the
			// control that raised the event.
			parent.RaiseOnOnGetFileSizeLastModified(parent, e);
		}

		public virtual void OnDownloadComplete(bool result)
		{
			_IDownloadXEvents_OnDownloadCompleteEvent e = new _IDownloadXEvents_OnDownloadCompleteEvent(result);
			parent.RaiseOnOnDownloadComplete(parent, e);
		}

		public virtual void OnFileDownloadComplete(int fileId, bool result)
		{
			_IDownloadXEvents_OnFileDownloadCompleteEvent e = new _IDownloadXEvents_OnFileDownloadCompleteEvent(fileId,result);
			parent.RaiseOnOnFileDownloadComplete(parent, e);
		}

		/// <summary>
		/// All seven progress values go into the event in the same order, with no conversion or
		/// range check.
		/// </summary>
		public virtual void OnFileDownloadProgress(int fileId, int fileSize, int downloadedSize, int downloadedTime, int remainSize, int remainTime, double rate)
		{
			_IDownloadXEvents_OnFileDownloadProgressEvent e = new _IDownloadXEvents_OnFileDownloadProgressEvent(fileId,fileSize,downloadedSize,downloadedTime,remainSize,remainTime,rate);
			parent.RaiseOnOnFileDownloadProgress(parent, e);
		}

		public virtual void OnFileSegmentDownloadProgress(int fileId, int segmentIndex, int segmentSize, int segmentDownloadedSize, int segmentRemainSize)
		{
			_IDownloadXEvents_OnFileSegmentDownloadProgressEvent e = new _IDownloadXEvents_OnFileSegmentDownloadProgressEvent(fileId,segmentIndex,segmentSize,segmentDownloadedSize,segmentRemainSize);
			parent.RaiseOnOnFileSegmentDownloadProgress(parent, e);
		}

		public virtual void OnFileDownloadStart(int fileId, int fileSize, int segmentCount)
		{
			_IDownloadXEvents_OnFileDownloadStartEvent e = new _IDownloadXEvents_OnFileDownloadStartEvent(fileId,fileSize,segmentCount);
			parent.RaiseOnOnFileDownloadStart(parent, e);
		}

		/// <summary>
		/// The resume callback carries the URL and the temporary download file path as given.
		/// </summary>
		public virtual void OnFileDownloadResume(string url, int fileId, string tempDownloadFile)
		{
			_IDownloadXEvents_OnFileDownloadResumeEvent e = new _IDownloadXEvents_OnFileDownloadResumeEvent(url,fileId,tempDownloadFile);
			parent.RaiseOnOnFileDownloadResume(parent, e);
		}
	}
}
