/*
 * Wraps a COM download control for .NET code. DownloadXClass declares the control's methods,
 * properties and events, and the runtime sends each extern member to the COM object by its DispId.
 * Events travel the other way. When a handler is added through the event provider, the provider
 * looks up a connection point on the object, creates a _IDownloadXEvents_SinkHelper that holds
 * that one delegate, and advises it. The control then calls the sink's event method, and the sink
 * forwards the call to the handler. The provider's connection point and sink list are shared by
 * all seven events and guarded by a lock on the provider. A handler must be attached before the
 * events it should see, and removing it or disposing the provider unadvises its sink.
 */
namespace DownloadXFreeLib
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;
    using stdole;


    /// <summary>
    /// With no class interface, COM sees only the event interface this class implements.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IDownloadXEvents_SinkHelper : _IDownloadXEvents
    {
        /// <summary>
        /// These fields are public so the provider's remove methods can read them. Each remove
        /// scans every sink but checks only the field for its own event, so sinks built for other
        /// events never match.
        /// </summary>
        public _IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler m_OnGetFileSizeLastModifiedDelegate;

        public _IDownloadXEvents_OnDownloadCompleteEventHandler m_OnDownloadCompleteDelegate;

        public _IDownloadXEvents_OnFileDownloadCompleteEventHandler m_OnFileDownloadCompleteDelegate;

        public _IDownloadXEvents_OnFileDownloadProgressEventHandler m_OnFileDownloadProgressDelegate;

        public _IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler m_OnFileSegmentDownloadProgressDelegate;

        public _IDownloadXEvents_OnFileDownloadStartEventHandler m_OnFileDownloadStartDelegate;

        public _IDownloadXEvents_OnFileDownloadResumeEventHandler m_OnFileDownloadResumeDelegate;

        /// <summary>
        /// Holds the cookie the connection point returned from Advise for this sink. It identifies
        /// this one connection, and both the remove methods and Dispose pass it back to Unadvise.
        /// </summary>
        public int m_dwCookie;


        /// <summary>
        /// Each event method forwards its arguments unchanged, and only when its delegate is set. A
        /// call for an event this sink was not created for returns without effect.
        /// </summary>
        public void OnGetFileSizeLastModified(string url, int fileSize, string lastModified)
        {
            if (m_OnGetFileSizeLastModifiedDelegate != null)
            {
                // The handler runs on whatever thread the COM object uses to call this sink,
                // inside that COM call, so the caller waits until the handler returns.
                m_OnGetFileSizeLastModifiedDelegate(url, fileSize, lastModified);
                return;
            }
        }

        public void OnDownloadComplete(bool success)
        {
            if (m_OnDownloadCompleteDelegate != null)
            {
                m_OnDownloadCompleteDelegate(success);
                return;
            }
        }

        public void OnFileDownloadComplete(int fileId, bool success)
        {
            if (m_OnFileDownloadCompleteDelegate != null)
            {
                m_OnFileDownloadCompleteDelegate(fileId, success);
                return;
            }
        }

        /// <summary>
        /// The delegate call is positional. The six int arguments must stay in the same order as
        /// the delegate's parameters, because swapping two of them still compiles and hands the
        /// handler mixed-up values.
        /// </summary>
        public void OnFileDownloadProgress(int fileId, int fileSize, int downloadedSize, int downloadedTime, int remainSize, int remainTime, double rate)
        {
            if (m_OnFileDownloadProgressDelegate != null)
            {
                m_OnFileDownloadProgressDelegate(fileId, fileSize, downloadedSize, downloadedTime, remainSize, remainTime, rate);
                return;
            }
        }

        /// <summary>
        /// The same rule applies here: fileId and the four int segment values are tied to their
        /// parameters only by their order in this call.
        /// </summary>
        public void OnFileSegmentDownloadProgress(int fileId, int segmentIndex, int segmentSize, int segmentDownloadedSize, int segmentRemainSize)
        {
            if (m_OnFileSegmentDownloadProgressDelegate != null)
            {
                m_OnFileSegmentDownloadProgressDelegate(fileId, segmentIndex, segmentSize, segmentDownloadedSize, segmentRemainSize);
                return;
            }
        }

        public void OnFileDownloadStart(int fileId, int fileSize, int segmentCount)
        {
            if (m_OnFileDownloadStartDelegate != null)
            {
                m_OnFileDownloadStartDelegate(fileId, fileSize, segmentCount);
                return;
            }
        }

        /// <summary>
        /// url and tempDownloadFile are both strings, so exchanging them would also compile without
        /// any warning.
        /// </summary>
        public void OnFileDownloadResume(string url, int fileId, string tempDownloadFile)
        {
            if (m_OnFileDownloadResumeDelegate != null)
            {
                m_OnFileDownloadResumeDelegate(url, fileId, tempDownloadFile);
                return;
            }
        }

        /// <summary>
        /// Only the provider creates sinks. The cookie is filled in after Advise, and one delegate
        /// after that.
        /// </summary>
        internal _IDownloadXEvents_SinkHelper()
        {
            // These assignments restate the default values the fields already have. m_dwCookie
            // stays 0 until the provider copies in the cookie that Advise returned.
            m_dwCookie = 0;
            m_OnGetFileSizeLastModifiedDelegate = null;
            m_OnDownloadCompleteDelegate = null;
            m_OnFileDownloadCompleteDelegate = null;
            m_OnFileDownloadProgressDelegate = null;
            m_OnFileSegmentDownloadProgressDelegate = null;
            m_OnFileDownloadStartDelegate = null;
            m_OnFileDownloadResumeDelegate = null;
        }
    }

    /// <summary>
    /// Turns .NET event add and remove calls on DownloadXClass into Advise and Unadvise calls on
    /// the control's connection point. One connection point is shared by all handlers while at
    /// least one is attached.
    /// </summary>
    internal sealed class _IDownloadXEvents_EventProvider : _IDownloadXEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once in the constructor and never reassigned. Init asks it for a connection point at
        /// the start of every attach cycle.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds every advised sink for all seven events together, in the order they were added. It
        /// is null before the first add, after the last remove, and after Dispose.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Set and cleared together with m_aEventSinkHelpers. The add methods test this field and
        /// the remove methods test the list, which works because Init fills both and every release
        /// path sets both to null.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;


        /// <summary>
        /// Runs lazily from the first add, and again after the last remove has released the
        /// connection point. The byte array is turned into the interface ID handed to
        /// FindConnectionPoint. Changing any byte makes the lookup fail or attach to a different
        /// interface.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid guid;
            byte[] guidBytes = new byte[]
            {
                212,
                220,
                60,
                150,
                150,
                63,
                36,
                66,
                143,
                85,
                246,
                23,
                138,
                141,
                78,
                57
            }

            ;
            // Guid(byte[]) throws ArgumentException unless the array has exactly 16 elements.
            guid = new Guid(guidBytes);
            // FindConnectionPoint throws if the object reports no connection point for this
            // interface ID. m_ConnectionPoint then stays null and no list is created, so the next
            // add calls Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // Replaces any list left from an earlier cycle; remove sets the list to null once the
            // last handler is gone.
            m_aEventSinkHelpers = new ArrayList();
        }

        public void add_OnGetFileSizeLastModified(_IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler value)
        {
            _IDownloadXEvents_SinkHelper helper;
            // Every add and remove locks this provider instance, so list changes and their
            // matching Advise or Unadvise calls never interleave between threads.
            Monitor.Enter(this);
            try
            {
                // Only the connection point is tested. A non-null connection point means Init also
                // created the list, so the Add below never meets a null list.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                helper = new _IDownloadXEvents_SinkHelper();
                int dwCookie = 0;
                // Each added handler gets its own sink and its own Advise, so the control holds
                // one connection per handler and calls every sink on every event. If Advise
                // throws, the helper never joins the list, and the finally block still releases
                // the lock.
                m_ConnectionPoint.Advise(helper, out dwCookie);
                // The cookie is the only key Unadvise accepts, so it is stored on the helper
                // before the helper joins the list that remove searches.
                helper.m_dwCookie = dwCookie;
                // Only this one of the seven delegate fields is set, so this sink answers
                // OnGetFileSizeLastModified calls and ignores the other six.
                helper.m_OnGetFileSizeLastModifiedDelegate = value;
                // Appending keeps the order in which handlers were added, so the remove scan meets
                // the oldest matching sink first. For example, handler h added twice gives sinks
                // [h1, h2], and one remove detaches h1 and leaves h2 advised.
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void remove_OnGetFileSizeLastModified(_IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler value)
        {
            int count;
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                // The list is null before the first add and after the last remove. Removing a
                // handler then, or removing one that was never added, changes nothing.
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    // The list can exist and still be empty. If the first Advise after Init
                    // throws, Init has already run but nothing was added, so count is 0 and the
                    // loop body never runs.
                    if (0 < count)
                    {
                        do
                        {
                            // The cast holds because the add methods are the only code that puts
                            // items in the list, and they add only sink helpers.
                            helper = (_IDownloadXEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Only the first helper whose delegate equals value is removed. If the
                            // same handler was added twice, each remove call detaches one of its
                            // connections. Delegate equality compares target and method, so a new
                            // delegate built over the same instance and method still matches.
                            if (helper.m_OnGetFileSizeLastModifiedDelegate != null && helper.m_OnGetFileSizeLastModifiedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise uses the cookie saved by the add, so it detaches
                                // exactly this sink. Sinks for other handlers and other events
                                // stay connected.
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count was read before RemoveAt, so count <= 1 means the list is
                                // now empty. The connection point is then released and both fields
                                // are set to null, so the next add runs Init again and finds a
                                // fresh connection point.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                // Leaving straight after the removal keeps index from running past
                                // the shortened list, since count still holds the old length.
                                break;
                            }
                            // Trace with three sinks [A, B, C] and value matching C: index 0 and
                            // index 1 fail the test, index 2 matches, C is removed and unadvised,
                            // and the break ends the loop. With no match, index reaches count and
                            // nothing changes.
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_OnGetFileSizeLastModified. Only the delegate field stored
        /// on the new sink differs, and that field decides which event the sink forwards and which
        /// remove can find it.
        /// </summary>
        public void add_OnDownloadComplete(_IDownloadXEvents_OnDownloadCompleteEventHandler value)
        {
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                helper = new _IDownloadXEvents_SinkHelper();
                int dwCookie = 0;
                // The sink itself is passed to Advise. When the control raises OnDownloadComplete,
                // it calls this sink's method, which forwards through the field set below.
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnDownloadCompleteDelegate = value;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Mirrors remove_OnGetFileSizeLastModified but matches on m_OnDownloadCompleteDelegate
        /// only.
        /// </summary>
        public void remove_OnDownloadComplete(_IDownloadXEvents_OnDownloadCompleteEventHandler value)
        {
            int count;
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            helper = (_IDownloadXEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (helper.m_OnDownloadCompleteDelegate != null && helper.m_OnDownloadCompleteDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count is the size of the shared list, not the number of
                                // OnDownloadComplete handlers. Example: with one
                                // OnDownloadComplete sink and two progress sinks, count is 3, so
                                // removing this handler leaves the connection point in place for
                                // the other two.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as the other add methods, storing the handler in
        /// m_OnFileDownloadCompleteDelegate.
        /// </summary>
        public void add_OnFileDownloadComplete(_IDownloadXEvents_OnFileDownloadCompleteEventHandler value)
        {
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                helper = new _IDownloadXEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnFileDownloadCompleteDelegate = value;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// A handler attached to OnFileDownloadComplete can be detached only here, since no other
        /// remove reads m_OnFileDownloadCompleteDelegate.
        /// </summary>
        public void remove_OnFileDownloadComplete(_IDownloadXEvents_OnFileDownloadCompleteEventHandler value)
        {
            int count;
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            helper = (_IDownloadXEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Equals on a multicast delegate compares the whole invocation list.
                            // Removing a combined delegate therefore matches only a sink that was
                            // added with an equal combination.
                            if (helper.m_OnFileDownloadCompleteDelegate != null && helper.m_OnFileDownloadCompleteDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern. Attaching the same progress handler twice makes it run twice for each
        /// progress event, once through each of its two sinks.
        /// </summary>
        public void add_OnFileDownloadProgress(_IDownloadXEvents_OnFileDownloadProgressEventHandler value)
        {
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                helper = new _IDownloadXEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnFileDownloadProgressDelegate = value;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Mirrors the other remove methods for m_OnFileDownloadProgressDelegate.
        /// </summary>
        public void remove_OnFileDownloadProgress(_IDownloadXEvents_OnFileDownloadProgressEventHandler value)
        {
            int count;
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            helper = (_IDownloadXEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (helper.m_OnFileDownloadProgressDelegate != null && helper.m_OnFileDownloadProgressDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in m_OnFileSegmentDownloadProgressDelegate.
        /// </summary>
        public void add_OnFileSegmentDownloadProgress(_IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler value)
        {
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                helper = new _IDownloadXEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnFileSegmentDownloadProgressDelegate = value;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Mirrors the other remove methods for m_OnFileSegmentDownloadProgressDelegate.
        /// </summary>
        public void remove_OnFileSegmentDownloadProgress(_IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler value)
        {
            int count;
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            helper = (_IDownloadXEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (helper.m_OnFileSegmentDownloadProgressDelegate != null && helper.m_OnFileSegmentDownloadProgressDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in m_OnFileDownloadStartDelegate.
        /// </summary>
        public void add_OnFileDownloadStart(_IDownloadXEvents_OnFileDownloadStartEventHandler value)
        {
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                helper = new _IDownloadXEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnFileDownloadStartDelegate = value;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Mirrors the other remove methods for m_OnFileDownloadStartDelegate.
        /// </summary>
        public void remove_OnFileDownloadStart(_IDownloadXEvents_OnFileDownloadStartEventHandler value)
        {
            int count;
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            helper = (_IDownloadXEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (helper.m_OnFileDownloadStartDelegate != null && helper.m_OnFileDownloadStartDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                // The sink methods take no lock, so an event the control delivers
                                // on another thread is not held back by this provider's lock while
                                // Unadvise runs.
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in m_OnFileDownloadResumeDelegate.
        /// </summary>
        public void add_OnFileDownloadResume(_IDownloadXEvents_OnFileDownloadResumeEventHandler value)
        {
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                helper = new _IDownloadXEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_OnFileDownloadResumeDelegate = value;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Mirrors the other remove methods for m_OnFileDownloadResumeDelegate.
        /// </summary>
        public void remove_OnFileDownloadResume(_IDownloadXEvents_OnFileDownloadResumeEventHandler value)
        {
            int count;
            _IDownloadXEvents_SinkHelper helper;
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            helper = (_IDownloadXEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (helper.m_OnFileDownloadResumeDelegate != null && helper.m_OnFileDownloadResumeDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise is reached only after a match, so removing a handler
                                // that no sink holds makes no COM call at all.
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        // The interface's events, each through the add_ and remove_ methods above.
        event _IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler _IDownloadXEvents_Event.OnGetFileSizeLastModified
        {
            // These are explicit implementations, so a variable typed as the provider does not
            // show these events. Callers use the interface or the public add_ and remove_ methods,
            // and both routes take the same lock.
            add { add_OnGetFileSizeLastModified(value); }
            remove { remove_OnGetFileSizeLastModified(value); }
        }

        event _IDownloadXEvents_OnDownloadCompleteEventHandler _IDownloadXEvents_Event.OnDownloadComplete
        {
            add { add_OnDownloadComplete(value); }
            remove { remove_OnDownloadComplete(value); }
        }

        event _IDownloadXEvents_OnFileDownloadCompleteEventHandler _IDownloadXEvents_Event.OnFileDownloadComplete
        {
            add { add_OnFileDownloadComplete(value); }
            remove { remove_OnFileDownloadComplete(value); }
        }

        event _IDownloadXEvents_OnFileDownloadProgressEventHandler _IDownloadXEvents_Event.OnFileDownloadProgress
        {
            add { add_OnFileDownloadProgress(value); }
            remove { remove_OnFileDownloadProgress(value); }
        }

        event _IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler _IDownloadXEvents_Event.OnFileSegmentDownloadProgress
        {
            add { add_OnFileSegmentDownloadProgress(value); }
            remove { remove_OnFileSegmentDownloadProgress(value); }
        }

        event _IDownloadXEvents_OnFileDownloadStartEventHandler _IDownloadXEvents_Event.OnFileDownloadStart
        {
            add { add_OnFileDownloadStart(value); }
            remove { remove_OnFileDownloadStart(value); }
        }

        event _IDownloadXEvents_OnFileDownloadResumeEventHandler _IDownloadXEvents_Event.OnFileDownloadResume
        {
            add { add_OnFileDownloadResume(value); }
            remove { remove_OnFileDownloadResume(value); }
        }

        /// <summary>
        /// rcw must implement IConnectionPointContainer, or the cast throws InvalidCastException.
        /// No connection point is looked up until the first handler is added.
        /// </summary>
        public _IDownloadXEvents_EventProvider(object rcw)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)rcw;
        }

        /// <summary>
        /// Unadvises every sink that is still connected and releases the connection point, as the
        /// last remove does. A later add finds a fresh connection point.
        /// </summary>
        public void Dispose()
        {
            Monitor.Enter(this);
            try
            {
                // A provider that never had a handler, or whose last handler was removed, has no
                // connection point. In that case Dispose only suppresses finalization.
                if (m_ConnectionPoint != null)
                {
                    // m_aEventSinkHelpers is non-null here, since it is created and cleared
                    // together with m_ConnectionPoint. The loop reads the list without changing
                    // it, and the whole list is dropped afterwards.
                    foreach (_IDownloadXEvents_SinkHelper helper in m_aEventSinkHelpers)
                    {
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
            // Runs after the lock is released, and whether or not any connection existed.
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// A ComImport class: the runtime creates the COM object from this CLSID and routes each extern
    /// member through COM. None of these members has a .NET body.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [ComSourceInterfaces("DownloadXFreeLib._IDownloadXEvents\0\0")]
    [Guid("D0692779-6398-4409-A219-89318AD8F254")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DownloadXClass : IDownloadX, DownloadX, _IDownloadXEvents_Event
    {
        /// <summary>
        /// DISPID -512 is the standard OLE stock Font property. The let_ name with SpecialName
        /// marks the by-value property-put form, which takes an IFontDisp.
        /// </summary>
        [DispId(-512)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern void let_Font([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IFontDisp")]IFontDisp ppFont);

        /// <summary>
        /// The DispId values, not declaration order, decide which member of the control runs. They
        /// have to match the control's type library, or calls reach the wrong method or fail.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetColumn([In]short columnId, [In][MarshalAs(UnmanagedType.BStr)]string headerText, [In]int width);

        /// <summary>
        /// columnId and field are 16-bit shorts, so int variables need an explicit cast, and a
        /// value outside -32768 to 32767 cannot be passed unchanged.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetColumn([In]short columnId, [In]short field);

        /// <summary>
        /// This is reached through DISPID 7 on the control. It is not the Win32 GetLastError and
        /// not Marshal.GetLastWin32Error.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetLastError();

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetLastErrorDesc();

        /// <summary>
        /// String arguments are marshaled as BSTRs, and a null string arrives at the control as a
        /// null BSTR. The last argument is a short, so option values must fit in 16 bits.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern int AddFile([In][MarshalAs(UnmanagedType.BStr)]string url, [In]int fileSize, [In][MarshalAs(UnmanagedType.BStr)]string savePath, [In]int segmentCount, [In][MarshalAs(UnmanagedType.BStr)]string referer, [In][MarshalAs(UnmanagedType.BStr)]string userName, [In][MarshalAs(UnmanagedType.BStr)]string password, [In]short options);

        /// <summary>
        /// The extern declaration adds no .NET check of fileId. The control's answer comes back as
        /// a bool.
        /// </summary>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool RemoveFile([In]int fileId);

        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ClearFiles();

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ClearDownloadSessionTempSubfolder();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern bool Download();

        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StopDownload();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern bool ResumeDownload();

        /// <summary>
        /// Returned BSTRs are converted to .NET strings and freed by the marshaler. The caller gets
        /// a plain string and has nothing to release.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFileInfo([In]int fileId, [In]short field);

        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFileSegmentInfo([In]int fileId, [In]int segmentIndex, [In]short field);

        /// <summary>
        /// protocolId and method are shorts, and the three strings are marshaled as new BSTRs for
        /// each call and freed by the marshaler afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern bool SetProxy([In]short protocolId, [In][MarshalAs(UnmanagedType.BStr)]string proxyServer, [In][MarshalAs(UnmanagedType.BStr)]string proxyUserName, [In][MarshalAs(UnmanagedType.BStr)]string proxyPassword, [In]short method);

        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProxy([In]short protocolId, [In]short field);

        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetProgressBar([In]bool visible, [In]int topMargin, [In]int height);

        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetProgressBar([In]short field);

        /// <summary>
        /// DISPID -501 is the standard stock BackColor property. OLE_COLOR is a 32-bit unsigned
        /// value, so it maps to uint, and ComAliasName only records the alias without changing how
        /// the value is marshaled.
        /// </summary>
        [DispId(-501)]
        [ComAliasName("stdole.OLE_COLOR")]
        public virtual extern uint BackColor { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Uses the same DISPID as let_Font. This property's setter is the by-reference put,
        /// distinct from the by-value put that let_Font performs.
        /// </summary>
        [DispId(-512)]
        [ComAliasName("stdole.IFontDisp")]
        public virtual extern IFontDisp Font { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// DISPID -514 is the standard stock Enabled property.
        /// </summary>
        [DispId(-514)]
        public virtual extern bool Enabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// DISPID -515 is the standard stock window-handle property. It is read-only and, as an
        /// OLE_HANDLE, comes back as a 32-bit int rather than an IntPtr.
        /// </summary>
        [DispId(-515)]
        [ComAliasName("stdole.OLE_HANDLE")]
        public virtual extern int Window { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// String properties without MarshalAs still cross as BSTRs, the default for strings on COM
        /// interfaces.
        /// </summary>
        [DispId(30)]
        public virtual extern string Columns { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(28)]
        [ComAliasName("stdole.OLE_COLOR")]
        public virtual extern uint ColumnsForeColor { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(29)]
        [ComAliasName("stdole.OLE_COLOR")]
        public virtual extern uint ColumnsBackColor { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(6)]
        public virtual extern bool CommonSaveFolder { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(9)]
        public virtual extern string DownloadSessionTempSubfolder { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(31)]
        public virtual extern int ReceiveBufferSize { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// No .NET body checks these int and bool properties. Any range rule lives in the control,
        /// and a rejected value shows up only as whatever the COM call returns or throws.
        /// </summary>
        [DispId(10)]
        public virtual extern int MinFileSegmentSize { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(11)]
        public virtual extern int ConcurrentDownloadFileCount { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(12)]
        public virtual extern bool AutoRemoveCompletedFiles { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(13)]
        public virtual extern int ConnectionTimeout { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(14)]
        public virtual extern int RetryWait { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(15)]
        public virtual extern int RetryCount { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// These extern events have no .NET accessor bodies. The runtime supplies add and remove
        /// through the _IDownloadXEvents_Event interface this class implements.
        /// </summary>
        public virtual extern event _IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler OnGetFileSizeLastModified;

        public virtual extern event _IDownloadXEvents_OnDownloadCompleteEventHandler OnDownloadComplete;

        public virtual extern event _IDownloadXEvents_OnFileDownloadCompleteEventHandler OnFileDownloadComplete;

        public virtual extern event _IDownloadXEvents_OnFileDownloadProgressEventHandler OnFileDownloadProgress;

        public virtual extern event _IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler OnFileSegmentDownloadProgress;

        public virtual extern event _IDownloadXEvents_OnFileDownloadStartEventHandler OnFileDownloadStart;

        /// <summary>
        /// All seven events share one connection point, so a handler on any one of them keeps it
        /// open for handlers on the others.
        /// </summary>
        public virtual extern event _IDownloadXEvents_OnFileDownloadResumeEventHandler OnFileDownloadResume;
    }
}
