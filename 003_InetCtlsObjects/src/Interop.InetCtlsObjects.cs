/*
 * Binds a COM Internet transfer control for managed callers and routes its state notifications to
 * .NET delegates. IInet lists the control's methods by dispatch ID, and InetClass is the creatable
 * class whose extern members forward calls to the COM object. Adding a StateChanged handler goes
 * through DInetEvents_Event to DInetEvents_EventProvider, which builds its connection point only
 * on the first add. Each handler gets its own DInetEvents_SinkHelper, registered with Advise and
 * identified by a cookie until it is unadvised. The control calls StateChanged on the sink, and
 * the sink passes the short state code to the handler. The enums give names to the numeric codes
 * that go with the control's properties, events and errors.
 */
#pragma warning disable 114
#pragma warning disable 108
#pragma warning disable 1591
namespace InetCtlsObjects {
    
    
    /// <summary>
    /// The managed sink object that the provider passes to IConnectionPoint.Advise. The control
    /// calls DInetEvents.StateChanged on it, and the sink forwards each call to its one delegate.
    /// ClassInterfaceType.None makes COM see only the interfaces the class implements, so no class
    /// interface is generated.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class DInetEvents_SinkHelper : DInetEvents {
        
        /// <summary>
        /// Set by add_StateChanged only after Advise has returned. Until then it is null, and
        /// StateChanged drops any call that arrives.
        /// </summary>
        public DInetEvents_StateChangedEventHandler m_StateChangedDelegate;
        
        /// <summary>
        /// The cookie that Advise returns. remove_StateChanged and Cleanup pass it to Unadvise to
        /// detach exactly this sink. It stays 0 until Advise succeeds.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Entry point for the control's event. `a` is the state code. The StateConstants summary
        /// ties its values to this event. The null check covers the gap in add_StateChanged between
        /// Advise and the delegate assignment.
        /// </summary>
        public void StateChanged(short a) {
            if ((this.m_StateChangedDelegate != null)) {
                this.m_StateChangedDelegate(a);
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create sinks. The provider sets both fields
        /// after construction.
        /// </summary>
        internal DInetEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_StateChangedDelegate = null;
        }
    }
    
    /// <summary>Event Provider class for DInetEvents</summary>
    internal sealed class DInetEvents_EventProvider : global::InetCtlsObjects.DInetEvents_Event, System.IDisposable {
        /// <summary>
        /// The control object that was cast in the constructor. FindConnectionPoint is called on it
        /// only from Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// The sinks in the order they were advised. It is null before the first add and after the
        /// last remove. Init creates it together with the connection point, and Cleanup relies on
        /// that when it reads Count.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// The DInetEvents connection point. It is null until the first handler is added and is set
        /// back to null when the last one is removed. A null value makes the next add run Init
        /// again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        private void Init() {
            // The IID comes from the GuidAttribute on DInetEvents, so the container is asked for
            // the connection point of that dispatch interface.
            System.Guid iid = typeof(global::InetCtlsObjects.DInetEvents).GUID;
            // If the container has no connection point for DInetEvents, the call fails and no
            // handler is registered.
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, out this.m_ConnectionPoint);
            // A new empty list each time Init runs, so a provider that was emptied and is used
            // again starts with no stale sinks.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>Adds a StateChanged event handler.</summary>
        public void add_StateChanged(global::InetCtlsObjects.DInetEvents_StateChangedEventHandler value) {
            // Locking on the provider serializes add, remove and Cleanup, so the list, the cookies
            // and the connection point change together.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Each add creates a new sink. Adding the same delegate twice gives two sinks and
                // two cookies, and the handler then runs twice for each event.
                global::InetCtlsObjects.DInetEvents_SinkHelper sinkHelper = new global::InetCtlsObjects.DInetEvents_SinkHelper();
                int cookie = 0;
                // Advise can throw a COMException. If it does, nothing is added to the list and
                // the sink is not kept.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_StateChangedDelegate = value;
                // The sink joins the list only after a successful Advise, so every listed sink has
                // a valid cookie.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>Removes a StateChanged event handler.</summary>
        public void remove_StateChanged(global::InetCtlsObjects.DInetEvents_StateChangedEventHandler value) {
            lock (this) {
                // The list is null when no handler was ever added or the last one has been
                // removed. Removing in that state does nothing.
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                // count is read before the loop. This is safe because the loop breaks right after
                // RemoveAt, so the shortened list is never indexed with the old count.
                int count = this.m_aEventSinkHelpers.Count;
                int index = 0;
                for (
                    ; (index < count); 
                    index = (index + 1)) {
                    global::InetCtlsObjects.DInetEvents_SinkHelper sinkHelper = ((global::InetCtlsObjects.DInetEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                    // The static Equals compares delegates by target and method, so a different
                    // delegate instance for the same method and target still matches. Only the
                    // first match from the front is removed.
                    if (((sinkHelper.m_StateChangedDelegate != null) 
                                && Equals(sinkHelper.m_StateChangedDelegate, value))) {
                        // The sink leaves the list before Unadvise. If Unadvise throws, the
                        // exception propagates and the sink stays off the list.
                        this.m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // count is the length before removal, so 1 means the list is now empty.
                        // Example: add A, add B, then remove A with count 2, and the connection
                        // point stays. Removing B next sees count 1, so the connection point is
                        // released and both fields become null.
                        if ((count == 1)) {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Explicit implementation of the interface event. Subscribing and unsubscribing through
        /// DInetEvents_Event reach add_StateChanged and remove_StateChanged.
        /// </summary>
        event global::InetCtlsObjects.DInetEvents_StateChangedEventHandler global::InetCtlsObjects.DInetEvents_Event.StateChanged {
            add {
                this.add_StateChanged(value);
            }
            remove {
                this.remove_StateChanged(value);
            }
        }
        
        /// <summary>
        /// Only stores the container, so no COM call happens until a handler is added. The cast
        /// throws InvalidCastException if the object does not implement IConnectionPointContainer.
        /// </summary>
        public DInetEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Runs Cleanup when Dispose was not called, so the cookies that are still advised get
        /// unadvised at finalization.
        /// </summary>
        ~DInetEvents_EventProvider() {
            this.Cleanup();
        }
        
        /// <summary>Unadvises every sink still listed and releases the connection point; throws nothing.</summary>
        private void Cleanup() {
            lock (this) {
                try {
                    // The connection point is non-null only between the first add and the last
                    // remove. Outside that span there is nothing to unadvise or release.
                    if ((this.m_ConnectionPoint != null)) {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1)) {
                            global::InetCtlsObjects.DInetEvents_SinkHelper sinkHelper = ((global::InetCtlsObjects.DInetEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Unadvises in list order. If any step throws, the catch below ends
                            // the work at that point: later sinks stay advised and the release
                            // does not happen.
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        }
                        // The list and the field keep their values after the release. Only the
                        // catch keeps a later failure from leaving this method.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    }
                }
                catch (System.Exception) {
                }
            }
        }
        
        /// <summary>
        /// Cleans up at once, then suppresses finalization so the finalizer does not run Cleanup a
        /// second time.
        /// </summary>
        public void Dispose() {
            this.Cleanup();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>表示要与 Access 属性一起使用的常量。</summary>
    [System.Runtime.InteropServices.GuidAttribute("FB04EF96-988C-11CF-9754-00AA00C00908")]
    public enum AccessConstants {
        
        /// <summary>Access 属性的默认设置值为 icUseDefault，它告知控件使用下列正常范围值：icUseDefault、icDirect、icNamedProxy。</summary>
        icUseDefault = 0,
        
        /// <summary>Access 属性的 icDirect 设置告知控件在同 Internet 建立连接时使用直接研究。</summary>
        icDirect = 1,
        
        /// <summary>Access 属性的 icNamedProxy 设置告知控件在同 Internet 建立连接时使用代理服务器。 使用此访问类型的 proxy 和 proxybypass 属性时，该控件允许进一步配置。</summary>
        icNamedProxy = 2,
    }
    
    
    /// <summary>
    /// Dual, dispatchable interface of the control. Each DispId must match the control's own
    /// dispatch IDs, because late-bound calls go by these numbers and not by name. The parameters
    /// marked Optional may arrive at the control as missing values.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("48E59291-9880-11CF-9754-00AA00C00908")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Reflection.DefaultMember("_URL")]
    public interface IInet {
        
        /// <summary>
        /// URL and DataType are marshaled as VARIANTs. The result comes back as a VARIANT and
        /// arrives as object, so the caller casts it to whatever type the control returned.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object OpenURL(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object URL, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object DataType);
        
        /// <summary>
        /// All four arguments are optional VARIANTs. The method returns nothing, so results have to
        /// be read through other members, such as GetChunk and GetHeader.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        void Execute(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object URL, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Operation, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object InputData, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object InputHdrs);
        
        /// <summary>
        /// DispId 18. Takes no arguments and returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        void Cancel();
        
        /// <summary>
        /// Size is passed by reference in both directions, so the control can change the caller's
        /// variable. The chunk comes back as a VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetChunk(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int Size, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object DataType);
        
        /// <summary>
        /// The header value comes back as a BSTR, which the marshaler turns into a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetHeader(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object HdrName);
        
        /// <summary>
        /// -552 is the standard OLE dispatch ID for an about box. With PreserveSig on a void
        /// method, a failure HRESULT is not turned into an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void AboutBox();
    }
    
    
    /// <summary>
    /// The COM class behind Inet. The type library marks it creatable, licensed and a control.
    /// ComSourceInterfaces names DInetEvents as its event source in a list ended by two null
    /// characters. Every member is extern, so the runtime routes each call to the COM object.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("48E59293-9880-11CF-9754-00AA00C00908")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Reflection.DefaultMember("_URL")]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("InetCtlsObjects.DInetEvents\0\0")]
    public class InetClass : global::InetCtlsObjects.IInet, Inet, global::InetCtlsObjects.DInetEvents_Event {
        /// <summary>
        /// Same DispId and marshaling as IInet.OpenURL. The two declarations have to agree for
        /// calls through either type to reach the same member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object OpenURL(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object URL, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object DataType);
        
        /// <summary>
        /// Mirrors IInet.Execute: the same dispatch ID and four optional VARIANT arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        public virtual extern void Execute(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object URL, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Operation, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object InputData, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object InputHdrs);
        
        /// <summary>
        /// Mirrors IInet.Cancel with dispatch ID 18.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        public virtual extern void Cancel();
        
        /// <summary>
        /// Mirrors IInet.GetChunk. Size stays an in/out reference, so the caller's variable can
        /// change after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetChunk(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int Size, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object DataType);
        
        /// <summary>
        /// Mirrors IInet.GetHeader. The BSTR result is marshaled to string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetHeader(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object HdrName);
        
        /// <summary>
        /// PreserveSig in MethodImplOptions matches the PreserveSigAttribute on IInet.AboutBox, so
        /// a failure HRESULT is not thrown here either.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern void AboutBox();
        
        /// <summary>
        /// An extern event. Subscribing goes through the DInetEvents_Event mapping to
        /// DInetEvents_EventProvider and not to code in this class.
        /// </summary>
        public virtual extern event global::InetCtlsObjects.DInetEvents_StateChangedEventHandler StateChanged;
    }
    
    /// <summary>
    /// Shares its GUID with IInet. CoClassAttribute makes `new Inet()` in C# create an InetClass
    /// instance, which gives callers one type for both the methods and the StateChanged event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("48E59291-9880-11CF-9754-00AA00C00908")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(global::InetCtlsObjects.InetClass))]
    public interface Inet : global::InetCtlsObjects.IInet, global::InetCtlsObjects.DInetEvents_Event {
    }

    /// <summary>表示要与 Protocol 属性一起使用的常量。</summary>
    [System.Runtime.InteropServices.GuidAttribute("65303421-9FB8-11CF-9756-00AA00C00908")]
    public enum ProtocolConstants {
        
        /// <summary>Protocol 属性属性的 icUnknown 设置是以前读取 Protocol 属性的结果，但是读取不能再提供与此连接效果一样的服务。</summary>
        icUnknown = 0,
        
        /// <summary>Protocol 属性的 icDefault 设置告知控件将所有 Internet 连接视为 HTTP 类型连接。</summary>
        icDefault = 1,
        
        /// <summary>Protocol 属性属性的 icFTP 设置告知控件将远程站点视为 FTP 服务器；这样将能传送与 FTP 联机指令集，使用 File Transfer Protocol (FTP) 来进行 Internet 文件的检索和检索存储。</summary>
        icFTP = 2,
        
        /// <summary>Protocol 属性属性的 icGopher 设置告知控件将远程站点视为 Gopher 服务器；这样将能引导传送与 Gopher 联机指令集，使用 Gopher 在 Internet 中搜索，并从数据库进行查询。</summary>
        icGopher = 3,
        
        /// <summary>Protocol 属性属性的 icHTTP 设置告知控件将远程站点视为 HTTP 服务器；这样将能引导传送 HTTP 链接命令集，使用 File Transfer Protocol HTTP 来进行 World Wide Web 的文档传输。</summary>
        icHTTP = 4,
        
        /// <summary>Protocol 属性属性的 icHTTPS 设置告知控件将远程站点视为 HTTPS 服务器；这样将能引导传送 HTTPS 链接命令集并使用安全端口 443 来对 World Wide Web 通过 HTTP 进行安全数据传输。</summary>
        icHTTPS = 5,
    }

    /// <summary>表示要与 DataType 属性一起使用的常量。</summary>
    [System.Runtime.InteropServices.GuidAttribute("37A465F0-C80F-11CF-95F1-0020AFC28C3B")]
    public enum DataTypeConstants {
        
        /// <summary>DataType 属性的 icString 设置告知控件以字符串的形式返回数据。</summary>
        icString = 0,
        
        /// <summary>DataType 属性的 icByteArray 设置告知控件以 Byte 数组的形式返回数据。</summary>
        icByteArray = 1,
    }
    
    /// <summary>表示要与 DInetEvents.StateChanged 事件一起使用的常量。</summary>
    [System.Runtime.InteropServices.GuidAttribute("FB04EF92-988C-11CF-9754-00AA00C00908")]
    public enum StateConstants {
        
        /// <summary>StateChanged 事件属性的 icNone 设置指示控件当前未连接；这是初始化时控件的状态，在触发 icDisconnected 常量之后，控件也会转为此状态。</summary>
        icNone = 0,
        
        /// <summary>StateChanged 事件的 icResolvingHost 设置指示控件正在决定主机名称是否有效并尝试确定其 IP 地址。</summary>
        icResolvingHost = 1,
        
        /// <summary>StateChanged 事件的 icHostResolved 设置指示控件成功地解决了远程主机名称问题，已找到与该名称关联的 IP 地址。</summary>
        icHostResolved = 2,
        
        /// <summary>StateChanged 事件的 icConnecting 设置指示控件正试图通过给定的协议来连接远程站点。</summary>
        icConnecting = 3,
        
        /// <summary>StateChanged 事件的 icConnected 设置指示控件成功地连接了远程站点。</summary>
        icConnected = 4,
        
        /// <summary>StateChanged 事件的 icRequesting 设置指示控件正在通过协定连接发送请求。</summary>
        icRequesting = 5,
        
        /// <summary>StateChanged 事件的 icRequestSent 设置指示控件已成功地向被连接的远程站点发送了请求。</summary>
        icRequestSent = 6,
        
        /// <summary>StateChanged 事件的 icReceivingResponse 设置指示控件正从远程站点接收响应。</summary>
        icReceivingResponse = 7,
        
        /// <summary>StateChanged 事件的 icResponseReceived 设置指示控件已成功地从远程站点接收响应。</summary>
        icResponseReceived = 8,
        
        /// <summary>StateChanged 事件的 icDisconnecting 设置指示控件正干净地终止连接，但远程站点尚未去连接。</summary>
        icDisconnecting = 9,
        
        /// <summary>StateChanged 事件的 icDisconnected 设置指示控件已通过通用协议去连接远程站点。 这意味着不能使用 Cancel 方法。</summary>
        icDisconnected = 10,
        
        /// <summary>StateChanged 事件的 icError 设置指示控件处于误差状态。 错误状态在这里具有广义含义，可以指任一受支持的协议中的任何类型错误；已发生的确切错误可以在 Error 事件内部确定。</summary>
        icError = 11,
        
        /// <summary>StateChanged 事件的 icResponseCompleted 设置指示控件已成功地从远程站点接收完整响应。</summary>
        icResponseCompleted = 12,
    }
    
    /// <summary>
    /// Error numbers the control can report. The values are not contiguous: 35766, 35801 and 35817
    /// have no member, so casting one of those numbers gives an unnamed value for which
    /// Enum.IsDefined returns false.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("2B1CA200-E585-11CF-A493-0020AFC28C3B")]
    public enum ErrorConstants {
        /// <summary>
        /// The three lowest codes, 7, 13 and 380, stand apart from the block that starts at 35750.
        /// </summary>
        icOutOfMemory = 7,
        icTypeMismatch = 13,
        icInvalidPropertyValue = 380,
        icInetOpenFailed = 35750,
        icUrlOpenFailed = 35751,
        icBadUrl = 35752,
        icProtMismatch = 35753,
        icConnectFailed = 35754,
        icNoRemoteHost = 35755,
        icRequestFailed = 35756,
        icNoExecute = 35757,
        icBlewChunk = 35758,
        icFtpCommandFailed = 35759,
        icUnsupportedType = 35760,
        icTimeout = 35761,
        icUnsupportedCommand = 35762,
        icInvalidOperation = 35763,
        icExecuting = 35764,
        icInvalidForFtp = 35765,
        icOutOfHandles = 35767,
        icInetTimeout = 35768,
        icExtendedError = 35769,
        icIntervalError = 35770,
        icInvalidURL = 35771,
        icUnrecognizedScheme = 35772,
        icNameNotResolved = 35773,
        icProtocolNotFound = 35774,
        icInvalidOption = 35775,
        icBadOptionLength = 35776,
        icOptionNotSettable = 35777,
        icShutDown = 35778,
        icIncorrectUserName = 35779,
        icIncorrectPassword = 35780,
        icLoginFailure = 35781,
        icInetInvalidOperation = 35782,
        icOperationCancelled = 35783,
        icIncorrectHandleType = 35784,
        icIncorrectHandleState = 35785,
        icNotProxyRequest = 35786,
        icRegistryValueNotFound = 35787,
        icBadRegistryParameter = 35788,
        icNoDirectAccess = 35789,
        icNoContext = 35790,
        icNoCallback = 35791,
        icRequestPending = 35792,
        icIncorrectFormat = 35793,
        icItemNotFound = 35794,
        icCannotConnect = 35795,
        icConnectionAborted = 35796,
        icConnectionReset = 35797,
        icForceRetry = 35798,
        icInvalidProxyRequest = 35799,
        icWouldBlock = 35800,
        icHandleExists = 35802,
        icSecCertDateInvalid = 35803,
        icSecCertCnInvalid = 35804,
        icHttpToHttpsOnRedir = 35805,
        icHttpsToHttpOnRedir = 35806,
        icMixedSecurity = 35807,
        icChgPostIsNonSecure = 35808,
        icPostIsNonSecure = 35809,
        icClientAuthCertNeeded = 35810,
        icInvalidCa = 35811,
        icClientAuthNotSetup = 35812,
        icAsyncThreadFailed = 35813,
        icRedirectSchemeChange = 35814,
        icDialogPending = 35815,
        icRetryDialog = 35816,
        icHttpsHttpSubmitRedir = 35818,
        icInsertCdrom = 35819,
        /// <summary>
        /// After 35819 the numbers jump to 35876, so the FTP, Gopher and HTTP codes form separate
        /// blocks.
        /// </summary>
        icFtpTransferInProgress = 35876,
        icFtpDropped = 35877,
        icFtpNoPassiveMode = 35878,
        icGopherProtocolError = 35896,
        icGopherNotFile = 35897,
        icGopherDataError = 35898,
        icGopherEndOfData = 35899,
        icGopherInvalidLocator = 35900,
        icGopherIncorrectLocatorType = 35901,
        icGopherNotGopherPlus = 35902,
        icGopherAttributeNotFound = 35903,
        icGopherUnknownLocator = 35904,
        icHttpHeaderNotFound = 35916,
        icHttpDownlevelServer = 35917,
        icHttpInvalidServerResponse = 35918,
        icHttpInvalidHeader = 35919,
        icHttpInvalidQueryRequest = 35920,
        icHttpHeaderAlreadyExists = 35921,
        icHttpRedirectFailed = 35922,
        /// <summary>
        /// Declaration order is not numeric order here: 35927, 35928 and 35934 come before 35923
        /// and 35924. Lookup by value does not depend on the order.
        /// </summary>
        icHttpCookieNeedsConfirmation = 35927,
        icHttpCookieDeclined = 35928,
        icHttpRedirectNeedsConfirmation = 35934,
        icSecurityChannelError = 35923,
        icUnableToCacheFile = 35924,
        icInternetDisconnected = 35929,
        icServerUnreachable = 35930,
        icProxyServerUnreachable = 35931,
        icBadAutoProxyScript = 35932,
        icUnableToDownloadScript = 35933,
        icSecInvalidCert = 35935,
        icSecCertRevoked = 35936,
        icFailedDueToSecurityCheck = 35937,
    }

    /// <summary>DInetEvents_StateChangedEventHandler delegate</summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void DInetEvents_StateChangedEventHandler(short State);

    /// <summary>
    ///   Maps source interface DInetEvents to its event interface DInetEvents_Event and its event provider DInetEvents_EventProvider
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("48E59292-9880-11CF-9754-00AA00C00908")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface DInetEvents {
        
        /// <summary>
        /// The dispatch ID the control invokes to fire the event. DInetEvents_SinkHelper implements
        /// this method, and PreserveSig keeps the HRESULT as the call's own result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void StateChanged(short State);
    }
    
    /// <summary>
    /// Pairs the source interface DInetEvents with DInetEvents_EventProvider. The runtime creates
    /// that provider, passing the COM object as its container, when handlers are added through this
    /// interface.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(global::InetCtlsObjects.DInetEvents), typeof(global::InetCtlsObjects.DInetEvents_EventProvider))]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public interface DInetEvents_Event {
        
        /// <summary>
        /// The managed form of DInetEvents.StateChanged. Each handler receives the short state code
        /// that the control passes to the sink.
        /// </summary>
        event global::InetCtlsObjects.DInetEvents_StateChangedEventHandler StateChanged;
    }
}
#pragma warning restore 1591
