/*
 * Hosts a COM ActiveX control in a Windows Forms AxHost so it can sit on a form, exposing its
 * methods and two events to .NET code. AttachInterfaces casts the created COM object into the ocx
 * field. CreateSink then connects an event multicaster to that object, and DetachSink disconnects
 * it. Events from the control reach the multicaster, which calls the host's internal raise
 * methods, and those invoke subscribed handlers with the host as sender. Each wrapper method
 * throws InvalidActiveXStateException while ocx is null.
 */
namespace AxNetMeetingLib
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// With ClassInterfaceType.None, COM sees only the implemented event interface and no generated
    /// class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxNetMeetingEventMulticaster : NetMeetingLib._INetMeetingEvents
    {
        /// <summary>
        /// Host whose raise methods receive every forwarded event.
        /// </summary>
        private AxNetMeeting parent;        

        public AxNetMeetingEventMulticaster(AxNetMeeting parent)
        {
            this.parent = parent;
        }

        public virtual void ConferenceStarted()
        {
            // The parent, not the multicaster, is passed as sender, so handlers see the control
            // they subscribed to.
            parent.RaiseOnConferenceStarted(parent, new EventArgs());
        }

        public virtual void ConferenceEnded()
        {
            parent.RaiseOnConferenceEnded(parent, new EventArgs());
        }
    }

    [AxHost.ClsidAttribute("{3e9baf2d-7a79-11d2-9334-0000f875ae17}")]
    [DesignTimeVisible(true)]
    public class AxNetMeeting : AxHost
    {        
        /// <summary>
        /// Null until AttachInterfaces succeeds; every wrapper method checks it before calling
        /// through.
        /// </summary>
        private NetMeetingLib.INetMeeting ocx;
        private AxNetMeetingEventMulticaster eventMulticaster;
        /// <summary>
        /// Link to the control's connection point, kept so DetachSink can disconnect it; it stays
        /// null if CreateSink failed.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        public AxNetMeeting() : base("3e9baf2d-7a79-11d2-9334-0000f875ae17")
        {
        }

        #region Event Declarations

        private EventHandler onConferenceStarted;
        public event System.EventHandler ConferenceStarted
        {
            // Synchronized locks on the instance, so concurrent add and remove calls cannot lose a
            // handler.
            [MethodImpl(MethodImplOptions.Synchronized)]
                add
            {
                this.onConferenceStarted += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
                remove
            {
                this.onConferenceStarted -= value;
            }
        }
        
        private EventHandler onConferenceEnded;
        public event System.EventHandler ConferenceEnded
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
                add
            {
                this.onConferenceEnded += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
                remove
            {
                this.onConferenceEnded -= value;
            }
        }        

        #endregion Event Declarations

        #region Methods

        public virtual int Version()
        {
            if (ocx == null)
            {
                // Reached before the control is created or after a failed cast in
                // AttachInterfaces.
                throw new AxHost.InvalidActiveXStateException("Version", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Version();
        }

        public virtual void UnDock()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("UnDock", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.UnDock();
        }

        public virtual int IsInConference()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("IsInConference", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.IsInConference();
        }

        public virtual void CallTo(string strCallToString)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("CallTo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.CallTo(strCallToString);
        }

        public virtual void LeaveConference()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("LeaveConference", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.LeaveConference();
        }

        #endregion Methods

        #region AxHost Overrides

        protected override void CreateSink()
        {
            try
            {
                // Create an event sink to sink events from the ocx.
                eventMulticaster = new AxNetMeetingEventMulticaster(this);
                // Uses ocx, so it relies on AttachInterfaces having already set it; on success the
                // control starts calling the multicaster.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(NetMeetingLib._INetMeetingEvents));
            }
            catch (Exception)
            {
                // Debug.Fail only acts in debug builds; otherwise the failure is silent and the
                // events never fire.
                Debug.Fail("Unable to create event sink from the ocx.");
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // Detach the event sink.
                cookie.Disconnect();
            }
            catch (Exception)
            {
                Debug.Fail("Unable to detach event sink from the ocx.");
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // Create the Ocx.
                ocx = (NetMeetingLib.INetMeeting) GetOcx();
            }
            catch (Exception) 
            {
                Debug.Fail("Unable to cast object of Type 'System.__ComObject' to interface type 'NetMeetingLib.INetMeeting'.");
            }
        }

        #endregion AxHost Overrides

        internal void RaiseOnConferenceStarted(object sender, System.EventArgs e)
        {
            // The delegate is null when nothing is subscribed. Handlers run synchronously on the
            // thread that delivered the COM event.
            if (onConferenceStarted != null)
            {
                onConferenceStarted(sender, e);
            }
        }
        
        internal void RaiseOnConferenceEnded(object sender, System.EventArgs e)
        {
            if (onConferenceEnded != null)
            {
                onConferenceEnded(sender, e);
            }
        }        
    }
}
