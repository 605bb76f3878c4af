using System.Windows.Forms;

namespace AxDownloadXFreeLib
{
	/// <summary>
	/// Handlers receive the sender and an event-args object carrying the event's data.
	/// </summary>
	public delegate void _IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler(object sender, _IDownloadXEvents_OnGetFileSizeLastModifiedEvent e);
}
