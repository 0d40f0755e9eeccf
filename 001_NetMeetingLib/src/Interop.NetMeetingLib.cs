/*
 * Wraps a COM automation object with a dual control interface and a dispatch event source, so
 * managed code can call its methods and subscribe to its two events with ordinary C# delegates.
 * Subscribing through the events of NetMeetingClass reaches _INetMeetingEvents_EventProvider. On
 * first use, the provider finds the container's connection point for the event interface, then
 * advises a new _INetMeetingEvents_SinkHelper for each added handler and records its cookie. When
 * the COM source fires an event it calls the sink, which invokes its stored delegate. Removing a
 * handler unadvises its sink, and removing the last one releases the connection point; Dispose or
 * the finalizer unadvises whatever sinks remain.
 */
namespace NetMeetingLib
{
  using System;
  using System.Runtime.InteropServices;
  using System.Runtime.InteropServices.ComTypes;
  
  /// <summary>
  /// Sink object handed to the connection point; the COM source calls its interface methods, and
  /// each call is forwarded to the delegate the provider stored, so one sink serves one subscribed
  /// handler.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class _INetMeetingEvents_SinkHelper : _INetMeetingEvents
  {
    
    /// <summary>
    /// Set only by add_ConferenceStarted; it stays null on sinks created for the other event, which
    /// makes ConferenceStarted a no-op on those sinks.
    /// </summary>
    public _INetMeetingEvents_ConferenceStartedEventHandler m_ConferenceStartedDelegate;
    
    public _INetMeetingEvents_ConferenceEndedEventHandler m_ConferenceEndedDelegate;
    
    /// <summary>
    /// Advise cookie; Unadvise needs it to detach this particular sink, and it stays 0 until Advise
    /// returns.
    /// </summary>
    public int m_dwCookie;
    
    public void ConferenceStarted()
    {
      if ((this.m_ConferenceStartedDelegate != null))
      {
        this.m_ConferenceStartedDelegate();
      }
    }
    
    public void ConferenceEnded()
    {
      if ((this.m_ConferenceEndedDelegate != null))
      {
        this.m_ConferenceEndedDelegate();
      }
    }

    /// <summary>
    /// Internal, so only code in this assembly, here the provider, creates sinks.
    /// </summary>
    internal _INetMeetingEvents_SinkHelper()
    {
      this.m_dwCookie = 0;
      this.m_ConferenceStartedDelegate = null;
      this.m_ConferenceEndedDelegate = null;
    }
  }
  
  /// <summary>
  /// Provider named by the ComEventInterface attribute below; it keeps one sink per subscribed
  /// handler, all advised on a single shared connection point, and it locks on itself so adds,
  /// removes and cleanup do not interleave.
  /// </summary>
  internal sealed class _INetMeetingEvents_EventProvider : _INetMeetingEvents_Event, IDisposable
  {
    
    /// <summary>
    /// Sinks in subscription order; null until Init runs, and null again after the last handler is
    /// removed.
    /// </summary>
    private System.Collections.ArrayList m_aEventSinkHelpers;
    
    /// <summary>
    /// Null means not connected; the add methods test it to decide whether Init must run first.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;
    
    private IConnectionPointContainer m_ConnectionPointContainer;
    
    private void Init()
    {
      System.Guid IID_INetMeetingEvents = typeof(_INetMeetingEvents).GUID;
      // The event interface is identified by the GUID declared on _INetMeetingEvents; the list is
      // recreated each time, so the list and the connection point are rebuilt together.
      m_ConnectionPointContainer.FindConnectionPoint(ref IID_INetMeetingEvents, out m_ConnectionPoint);
      m_aEventSinkHelpers = new System.Collections.ArrayList();
    }
    
    public void add_ConferenceStarted(_INetMeetingEvents_ConferenceStartedEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Lazy connect: the first subscription, or the first one after the last was removed, looks
        // up the connection point.
        if ((m_ConnectionPoint == null))
        {
          Init();
        }
        _INetMeetingEvents_SinkHelper handlerwithCookie = new _INetMeetingEvents_SinkHelper();
        int cookie = 0;
        // Every handler gets its own Advise, so adding the same delegate twice registers two sinks
        // and the handler runs twice per event.
        m_ConnectionPoint.Advise(handlerwithCookie, out cookie);
        handlerwithCookie.m_dwCookie = cookie;
        handlerwithCookie.m_ConferenceStartedDelegate = handler;
        // The sink is listed only after Advise succeeds; if Advise throws, the finally still
        // releases the lock and nothing is recorded.
        m_aEventSinkHelpers.Add(handlerwithCookie);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    
    public void remove_ConferenceStarted(_INetMeetingEvents_ConferenceStartedEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int n = m_aEventSinkHelpers.Count;
          for (int i = 0; (i < n); i = (i + 1))
          {
            _INetMeetingEvents_SinkHelper handlerwithCookie = ((_INetMeetingEvents_SinkHelper)(m_aEventSinkHelpers[i]));
            // Delegate Equals compares target and method, so a separately built delegate for the
            // same method matches; only the first match is removed because of the break.
            if (((handlerwithCookie.m_ConferenceStartedDelegate != null) 
                        && handlerwithCookie.m_ConferenceStartedDelegate.Equals(handler)))
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(handlerwithCookie.m_dwCookie);
              // n is the count before RemoveAt, so n == 1 means the list is now empty. With two
              // handlers, removing one keeps the connection point; removing the second releases it
              // and nulls both fields, so the next add calls Init again.
              if ((n == 1))
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }
              // The break also keeps the loop from indexing past the shortened list, since n is
              // not updated.
              break;
            }
          }
        }
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    
    /// <summary>
    /// Same steps as add_ConferenceStarted, but the sink stores only the ConferenceEnded delegate.
    /// </summary>
    public void add_ConferenceEnded(_INetMeetingEvents_ConferenceEndedEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_ConnectionPoint == null))
        {
          Init();
        }
        _INetMeetingEvents_SinkHelper handlerwithCookie = new _INetMeetingEvents_SinkHelper();
        int cookie = 0;
        m_ConnectionPoint.Advise(handlerwithCookie, out cookie);
        handlerwithCookie.m_dwCookie = cookie;
        handlerwithCookie.m_ConferenceEndedDelegate = handler;
        m_aEventSinkHelpers.Add(handlerwithCookie);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    
    /// <summary>
    /// Mirror of remove_ConferenceStarted; it matches only sinks that carry a ConferenceEnded
    /// delegate, yet sinks of either event count toward n.
    /// </summary>
    public void remove_ConferenceEnded(_INetMeetingEvents_ConferenceEndedEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int n = m_aEventSinkHelpers.Count;
          for (int i = 0; (i < n); i = (i + 1))
          {
            _INetMeetingEvents_SinkHelper handlerwithCookie = ((_INetMeetingEvents_SinkHelper)(m_aEventSinkHelpers[i]));
            if (((handlerwithCookie.m_ConferenceEndedDelegate != null) 
                        && handlerwithCookie.m_ConferenceEndedDelegate.Equals(handler)))
            {
              m_aEventSinkHelpers.RemoveAt(i);
              m_ConnectionPoint.Unadvise(handlerwithCookie.m_dwCookie);
              if ((n == 1))
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }
              break;
            }
          }
        }
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    
    /// <summary>
    /// Explicit implementation of the event interface routes C# += and -= to the add and remove
    /// methods.
    /// </summary>
    event _INetMeetingEvents_ConferenceStartedEventHandler _INetMeetingEvents_Event.ConferenceStarted
    {
      add { add_ConferenceStarted(value); }
      remove { remove_ConferenceStarted(value); }
    }
    
    event _INetMeetingEvents_ConferenceEndedEventHandler _INetMeetingEvents_Event.ConferenceEnded
    {
      add { add_ConferenceEnded(value); }
      remove { remove_ConferenceEnded(value); }
    }
    
    /// <summary>
    /// The container is cast up front, so an object without IConnectionPointContainer throws
    /// InvalidCastException here; no connection is made until the first add.
    /// </summary>
    public _INetMeetingEvents_EventProvider(object container)
    {
      m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
    }
    
    /// <summary>
    /// Fallback for when Dispose is never called.
    /// </summary>
    ~_INetMeetingEvents_EventProvider()
    {
      this.Cleanup();
    }
    
    private void Cleanup()
    {
      // Unadvises every sink still listed, then releases the connection point; nothing is thrown.
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_ConnectionPoint != null))
        {
          int n = m_aEventSinkHelpers.Count;
          for (int i = 0; (i < n); i = (i + 1))
          {
            _INetMeetingEvents_SinkHelper handlerwithCookie = ((_INetMeetingEvents_SinkHelper)(m_aEventSinkHelpers[i]));
            m_ConnectionPoint.Unadvise(handlerwithCookie.m_dwCookie);
          }
          System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
        }
      }
      catch (System.Exception)
      {
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    
    public void Dispose()
    {
      this.Cleanup();
      // SuppressFinalize after Cleanup keeps the finalizer from running Cleanup a second time.
      System.GC.SuppressFinalize(this);
    }
  }
  
  /// <summary>
  /// Dispatch event interface the sink implements; the COM source invokes its methods by DispId.
  /// </summary>
  [ComImport()]
  [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  [Guid("3E9BAF2C-7A79-11D2-9334-0000F875AE17")]
  [TypeLibType(TypeLibTypeFlags.FDispatchable)]
  public interface _INetMeetingEvents
  {
    
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(202)]
    void ConferenceStarted();
    
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(203)]
    void ConferenceEnded();
  }
  
  /// <summary>
  /// ComEventInterface tells the runtime which provider type handles the events declared on this
  /// interface.
  /// </summary>
  [ComEventInterface(typeof(_INetMeetingEvents), typeof(_INetMeetingEvents_EventProvider))]
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  [ComVisible(false)]
  public interface _INetMeetingEvents_Event
  {
    event _INetMeetingEvents_ConferenceStartedEventHandler ConferenceStarted;
    
    event _INetMeetingEvents_ConferenceEndedEventHandler ConferenceEnded;
  }
  
  /// <summary>
  /// CoClass lets new NetMeeting() in C# create a NetMeetingClass, while this interface exposes
  /// both the methods and the events.
  /// </summary>
  [ComImport()]
  [Guid("5572984E-7A76-11D2-9334-0000F875AE17")]
  [CoClass(typeof(NetMeetingClass))]
  public interface NetMeeting : INetMeeting, _INetMeetingEvents_Event
  {
  }
  
  /// <summary>
  /// ComSourceInterfaces names the event interface the object raises; the runtime backs the extern
  /// events with the provider named on _INetMeetingEvents_Event.
  /// </summary>
  [ComImport()]
  [ComSourceInterfaces("NetMeetingLib._INetMeetingEvents\0\0")]
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("3E9BAF2D-7A79-11D2-9334-0000F875AE17")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public class NetMeetingClass : INetMeeting, NetMeeting, _INetMeetingEvents_Event
  {

    /// <summary>
    /// Each extern member is implemented by the runtime as a call into the COM object with the
    /// matching DispId from INetMeeting.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(100)]
    public virtual extern int Version();

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(101)]
    public virtual extern void UnDock();

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(102)]
    public virtual extern int IsInConference();

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(103)]
    public virtual extern void CallTo([MarshalAs(UnmanagedType.BStr)][In()] string strCallToString);

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(104)]
    public virtual extern void LeaveConference();

    /// <summary>
    /// Subscribing here ends up in the provider's add methods, which create the connection on the
    /// first handler.
    /// </summary>
    public virtual extern event _INetMeetingEvents_ConferenceStartedEventHandler ConferenceStarted;

    public virtual extern event _INetMeetingEvents_ConferenceEndedEventHandler ConferenceEnded;
  }
  
  /// <summary>
  /// The FDual flag marks this interface as callable through its vtable or by DispId.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
  [GuidAttribute("5572984E-7A76-11D2-9334-0000F875AE17")]
  [ComImport()]
  public interface INetMeeting
  {
        
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(100)]
    int Version();

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(101)]
    void UnDock();

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(102)]
    int IsInConference();

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(103)]
    void CallTo([MarshalAs(UnmanagedType.BStr)][In()] string strCallToString);

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [DispId(104)]
    void LeaveConference();
  }
  
  /// <summary>
  /// Parameterless, matching the parameterless event methods; the sink invokes them with no
  /// arguments.
  /// </summary>
  [ComVisible(false)]
  public delegate void _INetMeetingEvents_ConferenceStartedEventHandler();
  
  [ComVisible(false)]
  public delegate void _INetMeetingEvents_ConferenceEndedEventHandler();
}
