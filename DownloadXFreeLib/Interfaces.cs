#pragma warning disable 1591

namespace DownloadXFreeLib
{
    /// <summary>
    /// TypeLibType combines the FDual and FDispatchable flags. With no InterfaceType attribute,
    /// the runtime treats this interface as dual and calls members through the vtable.
    /// So the declaration order must match the registered interface slot for slot. The DispIds are
    /// deliberately not in numeric order; sorting by them, or inserting, removing or moving a
    /// member, shifts every later slot and sends calls to the wrong method.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("3AA6EB5C-26F1-4B7F-A6FD-8CF4CBC60E1D")]
    public interface IDownloadX
    {
        
        /// <summary>
        /// Shares DispId -512, the standard stock Font id, with the Font property further down, yet
        /// it takes its own vtable slot ahead of SetColumn. Early-bound calls to it and to the
        /// property's accessors therefore land in different slots, even though late-bound callers
        /// name both by the same DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        void let_Font([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);
        
        /// <summary>
        /// The column id is a 16-bit short and the header text is passed as a BSTR. Because none of
        /// these methods sets PreserveSig, a failing HRESULT from the control surfaces as a
        /// COMException rather than as a return value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetColumn([System.Runtime.InteropServices.In()] short columnId, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string headerText, [System.Runtime.InteropServices.In()] int width);
        
        /// <summary>
        /// Whatever field is asked for, the result always comes back as a BSTR, so callers must
        /// convert any non-text value themselves.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetColumn([System.Runtime.InteropServices.In()] short columnId, [System.Runtime.InteropServices.In()] short field);
        
        /// <summary>
        /// Sits in the slot after GetColumn even though its DispId of 7 is higher than AddFile's 4,
        /// which shows that slot order and DispId order do not agree.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetLastError();
        
        /// <summary>
        /// This call is the text companion of GetLastError, with DispId 8 next to its 7.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetLastErrorDesc();
        
        /// <summary>
        /// The eight arguments go through in this exact order, and five of them are BSTRs. Swapping
        /// two of the string arguments still compiles, but the control then gets the values in the
        /// wrong places. fileSize is a 32-bit int, so no size above 2,147,483,647 can be passed.
        /// The int result has the same type as the fileId that RemoveFile, GetFileInfo and the
        /// events use.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int AddFile([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string url, [System.Runtime.InteropServices.In()] int fileSize, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string savePath, [System.Runtime.InteropServices.In()] int segmentCount, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string referer, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string userName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string password, [System.Runtime.InteropServices.In()] short options);
        
        /// <summary>
        /// Takes the same kind of int fileId that AddFile returns. A false result is a return
        /// value, not a failure: failures surface as exceptions, as noted for SetColumn.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool RemoveFile([System.Runtime.InteropServices.In()] int fileId);
        
        /// <summary>
        /// Takes no arguments and reports its outcome only through the bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ClearFiles();
        
        /// <summary>
        /// Pairs by name with the DownloadSessionTempSubfolder property, DispId 9, whose get and
        /// set slots come much later.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ClearDownloadSessionTempSubfolder();
        
        /// <summary>
        /// DispId 5 here falls between AddFile's 4 and the error methods' 7 and 8, yet in slot
        /// order this method comes after ClearDownloadSessionTempSubfolder.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Download();
        
        /// <summary>
        /// Returns void, unlike Download and ResumeDownload on either side of it, so the caller
        /// gets no success flag from it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void StopDownload();
        
        /// <summary>
        /// Its slot comes right after StopDownload, while its DispId of 24 lies between
        /// RemoveFile's 22 and ClearDownloadSessionTempSubfolder's 25.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ResumeDownload();
        
        /// <summary>
        /// The field selector is a short, as in GetColumn and GetProxy, and every answer is
        /// returned as text.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetFileInfo([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] short field);
        
        /// <summary>
        /// Adds a segment index between the file id and the field. The segment index is an int,
        /// while the field stays a short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetFileSegmentInfo([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] int segmentIndex, [System.Runtime.InteropServices.In()] short field);
        
        /// <summary>
        /// The protocolId and method values are 16-bit shorts. The three strings are server, user
        /// name and password, in that order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool SetProxy([System.Runtime.InteropServices.In()] short protocolId, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string proxyServer, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string proxyUserName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string proxyPassword, [System.Runtime.InteropServices.In()] short method);
        
        /// <summary>
        /// Reads back per protocolId what SetProxy stores, one field at a time, as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetProxy([System.Runtime.InteropServices.In()] short protocolId, [System.Runtime.InteropServices.In()] short field);
        
        /// <summary>
        /// The visible flag is the first argument, ahead of the two int sizes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetProgressBar([System.Runtime.InteropServices.In()] bool visible, [System.Runtime.InteropServices.In()] int topMargin, [System.Runtime.InteropServices.In()] int height);
        
        /// <summary>
        /// Unlike the other getters, which return strings, this one returns an int for the field it
        /// is given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetProgressBar([System.Runtime.InteropServices.In()] short field);
        
        /// <summary>
        /// The properties follow the methods, in the slots after GetProgressBar.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-501)]
        [System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")]
        uint BackColor { get; set; }
        
        /// <summary>
        /// Each get-and-set property takes two slots, getter first. So this property's accessors
        /// follow BackColor's two slots, and they are separate from the let_Font slot even though
        /// all three share DispId -512.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp Font { get; set; }
        
        /// <summary>
        /// Uses DispId -514, the standard stock Enabled id, next to the stock ids -501 and -512
        /// above it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-514)]
        bool Enabled { get; set; }
        
        /// <summary>
        /// Has only a getter, so it takes a single slot, not two. Adding a setter would shift every
        /// later property. DispId -515 is the standard stock window-handle id, typed here as an int
        /// OLE_HANDLE.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-515)]
        [System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
        int Window { get; }
        
        /// <summary>
        /// Has no MarshalAs attribute, so the string uses the default marshalling for COM
        /// interfaces, which is a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        string Columns { get; set; }
        
        /// <summary>
        /// OLE_COLOR is carried as a 32-bit uint, the same form used for BackColor.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        [System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")]
        uint ColumnsForeColor { get; set; }
        
        /// <summary>
        /// DispId 29 here comes after ColumnsForeColor's 28 but before Columns' 30, although
        /// Columns is declared first.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        [System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")]
        uint ColumnsBackColor { get; set; }
        
        /// <summary>
        /// Its DispId of 6 is one of the lowest on the interface, but its slots fall deep among the
        /// properties.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        bool CommonSaveFolder { get; set; }
        
        /// <summary>
        /// This is the folder value that ClearDownloadSessionTempSubfolder works with by name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        string DownloadSessionTempSubfolder { get; set; }
        
        /// <summary>
        /// Carries the highest DispId, 31, yet sits ahead of properties with DispIds 10 through 15.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        int ReceiveBufferSize { get; set; }
        
        /// <summary>
        /// The number is a 32-bit int. The shown code gives no unit or range for it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        int MinFileSegmentSize { get; set; }
        
        /// <summary>
        /// DispIds 10 through 15 run in order from here to RetryCount, which is the one stretch
        /// where slot order and DispId order agree.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        int ConcurrentDownloadFileCount { get; set; }
        
        /// <summary>
        /// The bool is marshalled in both directions through the get and set slots.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        bool AutoRemoveCompletedFiles { get; set; }
        
        /// <summary>
        /// Its getter and setter sit in the two slots after AutoRemoveCompletedFiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        int ConnectionTimeout { get; set; }
        
        /// <summary>
        /// This value and RetryCount together fill DispIds 14 and 15.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        int RetryWait { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        int RetryCount { get; set; }
    }
    
    /// <summary>
    /// InterfaceIsIDispatch means that the control raises these events through
    /// IDispatch::Invoke, and the DispId alone picks the method. Declaration order does not matter
    /// here. Each DispId and each parameter list must still match exactly what the control sends,
    /// or the event is never delivered.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.Guid("963CDCD4-3F96-4224-8F55-F6178A8D4E39")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _IDownloadXEvents
    {
        
        /// <summary>
        /// The control raises DispId 1 with a BSTR, an int and a BSTR. Any change to the DispId or
        /// to the order of these parameter types stops the event from reaching this method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnGetFileSizeLastModified([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string url, [System.Runtime.InteropServices.In()] int fileSize, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string lastModified);
        
        /// <summary>
        /// Carries only one bool result and no file id, unlike OnFileDownloadComplete.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnDownloadComplete([System.Runtime.InteropServices.In()] bool result);
        
        /// <summary>
        /// The fileId here is the same kind of int that AddFile returns, followed by a bool result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnFileDownloadComplete([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] bool result);
        
        /// <summary>
        /// Six ints followed by a double. Here rate is the only floating-point value in any of the
        /// events, and the sizes are capped at the 32-bit int range.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnFileDownloadProgress([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] int fileSize, [System.Runtime.InteropServices.In()] int downloadedSize, [System.Runtime.InteropServices.In()] int downloadedTime, [System.Runtime.InteropServices.In()] int remainSize, [System.Runtime.InteropServices.In()] int remainTime, [System.Runtime.InteropServices.In()] double rate);
        
        /// <summary>
        /// Passes fileId and segmentIndex first, then three int sizes for that segment.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnFileSegmentDownloadProgress([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] int segmentIndex, [System.Runtime.InteropServices.In()] int segmentSize, [System.Runtime.InteropServices.In()] int segmentDownloadedSize, [System.Runtime.InteropServices.In()] int segmentRemainSize);
        
        /// <summary>
        /// The segmentCount reported here is an int, the same type as AddFile's segmentCount
        /// parameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnFileDownloadStart([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] int fileSize, [System.Runtime.InteropServices.In()] int segmentCount);
        
        /// <summary>
        /// Puts url before fileId, an order unlike the other file events, so handlers must not
        /// assume fileId comes first.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnFileDownloadResume([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string url, [System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tempDownloadFile);
    }
    
    /// <summary>
    /// The delegate's parameters mirror DispId 1's method in order and type, which lets the event's
    /// arguments pass straight to a handler.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string url, [System.Runtime.InteropServices.In()] int fileSize, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string lastModified);
    
    /// <summary>
    /// Mirrors OnDownloadComplete's single bool parameter.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IDownloadXEvents_OnDownloadCompleteEventHandler([System.Runtime.InteropServices.In()] bool result);
    
    /// <summary>
    /// Mirrors OnFileDownloadComplete, with fileId before result.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IDownloadXEvents_OnFileDownloadCompleteEventHandler([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] bool result);
    
    /// <summary>
    /// Keeps the seven parameters in the source interface's order, with the double rate last.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IDownloadXEvents_OnFileDownloadProgressEventHandler([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] int fileSize, [System.Runtime.InteropServices.In()] int downloadedSize, [System.Runtime.InteropServices.In()] int downloadedTime, [System.Runtime.InteropServices.In()] int remainSize, [System.Runtime.InteropServices.In()] int remainTime, [System.Runtime.InteropServices.In()] double rate);
    
    /// <summary>
    /// Mirrors the five int parameters of the segment progress event.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] int segmentIndex, [System.Runtime.InteropServices.In()] int segmentSize, [System.Runtime.InteropServices.In()] int segmentDownloadedSize, [System.Runtime.InteropServices.In()] int segmentRemainSize);
    
    /// <summary>
    /// Mirrors OnFileDownloadStart's three ints.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IDownloadXEvents_OnFileDownloadStartEventHandler([System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] int fileSize, [System.Runtime.InteropServices.In()] int segmentCount);
    
    /// <summary>
    /// Keeps url first and tempDownloadFile last, as in OnFileDownloadResume.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IDownloadXEvents_OnFileDownloadResumeEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string url, [System.Runtime.InteropServices.In()] int fileId, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tempDownloadFile);
    
    /// <summary>
    /// The events of _IDownloadXEvents as .NET events; the event provider turns each add and remove
    /// into Advise and Unadvise on the control's connection point.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterface(typeof(_IDownloadXEvents), typeof(_IDownloadXEvents_EventProvider))]
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface _IDownloadXEvents_Event
    {
        /// <summary>
        /// The event's name and delegate pair it with DispId 1 of _IDownloadXEvents.
        /// </summary>
        event _IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler OnGetFileSizeLastModified;
        
        /// <summary>
        /// Fires with the bool result that the control passes for DispId 2.
        /// </summary>
        event _IDownloadXEvents_OnDownloadCompleteEventHandler OnDownloadComplete;
        
        /// <summary>
        /// Handlers get the fileId and bool result from DispId 3.
        /// </summary>
        event _IDownloadXEvents_OnFileDownloadCompleteEventHandler OnFileDownloadComplete;
        
        /// <summary>
        /// Handlers get all seven progress values from DispId 4.
        /// </summary>
        event _IDownloadXEvents_OnFileDownloadProgressEventHandler OnFileDownloadProgress;
        
        /// <summary>
        /// Handlers get per-segment values from DispId 5.
        /// </summary>
        event _IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler OnFileSegmentDownloadProgress;
        
        /// <summary>
        /// Handlers get the fileId, size and segment count from DispId 6.
        /// </summary>
        event _IDownloadXEvents_OnFileDownloadStartEventHandler OnFileDownloadStart;
        
        /// <summary>
        /// Handlers get the url, fileId and temp file path from DispId 7, in that order.
        /// </summary>
        event _IDownloadXEvents_OnFileDownloadResumeEventHandler OnFileDownloadResume;
    }
    
    /// <summary>
    /// The coclass interface: creating it creates DownloadXClass.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("3AA6EB5C-26F1-4B7F-A6FD-8CF4CBC60E1D")]
    [System.Runtime.InteropServices.CoClass(typeof(DownloadXClass))]
    public interface DownloadX : IDownloadX, _IDownloadXEvents_Event
    {
    }
}


#pragma warning restore 1591
