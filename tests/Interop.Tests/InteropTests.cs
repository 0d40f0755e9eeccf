/*
 * Tests the event providers for two COM events interfaces and the AxNetMeeting ActiveX wrapper.
 * For the providers, ConnectionPoints plays the COM object: a test subscribes through the event
 * interface, calls the recorded sinks as COM would, and checks which handlers ran and which
 * cookies were released on handler removal, Dispose and finalization. For the control, the tests
 * check that methods fail while no control is attached. They also check that the event multicaster
 * raises the control's events with the control as sender.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using AxNetMeetingLib;
using InetCtlsObjects;
using NetMeetingLib;
using Xunit;

namespace Interop.Tests
{
    public class NetMeetingEventsTests
    {
        [Fact]
        public void EachHandlerGetsItsOwnSinkAndHearsOnlyItsEvent()
        {
            ConnectionPoints points = new ConnectionPoints(typeof(_INetMeetingEvents));
            _INetMeetingEvents_Event provider = new _INetMeetingEvents_EventProvider(points);
            List<string> heard = new List<string>();
            provider.ConferenceStarted += () => heard.Add("started");
            provider.ConferenceEnded += () => heard.Add("ended");
            // Each handler added gets its own sink advised, so two handlers give cookies 1 and 2
            // rather than one shared sink.
            Assert.Equal(2, points.Sinks.Count);
            foreach (_INetMeetingEvents sink in points.Sinks.Values)
            {
                sink.ConferenceStarted();
                sink.ConferenceEnded();
            }
            // Both sinks receive both calls, but each forwards only its own event: sink 1 yields
            // "started" and sink 2 yields "ended", each exactly once.
            Assert.Equal(new[] { "started", "ended" }, heard);
        }

        [Fact]
        public void RemovingAHandlerUnadvisesOnlyItsOwnSink()
        {
            ConnectionPoints points = new ConnectionPoints(typeof(_INetMeetingEvents));
            _INetMeetingEvents_Event provider = new _INetMeetingEvents_EventProvider(points);
            int first = 0, second = 0;
            _INetMeetingEvents_ConferenceEndedEventHandler firstHandler = () => first++;
            provider.ConferenceEnded += firstHandler;
            provider.ConferenceEnded += () => second++;
            // A fresh lambda equals neither handler added, so removing it must find no sink and
            // release nothing.
            provider.ConferenceEnded -= () => { };
            Assert.Empty(points.Unadvised);
            provider.ConferenceEnded -= firstHandler;
            // Only the first handler's cookie, 1, is released; the second handler's sink stays
            // advised.
            Assert.Equal(new[] { 1 }, points.Unadvised);
            foreach (_INetMeetingEvents sink in points.Sinks.Values)
                sink.ConferenceEnded();
            // The one sink left calls only the second handler, so first stays 0 and second reaches
            // 1.
            Assert.Equal(0, first);
            Assert.Equal(1, second);
        }

        [Fact]
        public void DisposeUnadvisesEverySink()
        {
            ConnectionPoints points = new ConnectionPoints(typeof(_INetMeetingEvents));
            _INetMeetingEvents_EventProvider provider = new _INetMeetingEvents_EventProvider(points);
            ((_INetMeetingEvents_Event)provider).ConferenceStarted += () => { };
            ((_INetMeetingEvents_Event)provider).ConferenceEnded += () => { };
            provider.Dispose();
            Assert.Empty(points.Sinks);
            // Dispose releases the sinks in the order they were advised.
            Assert.Equal(new[] { 1, 2 }, points.Unadvised);
        }

        [Fact]
        public void AProviderLeftUndisposedUnadvisesItsSinksWhenCollected()
        {
            ConnectionPoints points = new ConnectionPoints(typeof(_INetMeetingEvents));
            // Subscribed on a thread of its own, so that no stack still points at the provider when it is collected.
            Thread thread = new Thread(() => ((_INetMeetingEvents_Event)new _INetMeetingEvents_EventProvider(points)).ConferenceEnded += () => { });
            thread.Start();
            thread.Join();
            // The provider is unreachable once the thread ends. After a collection and the wait
            // for finalizers, its finalizer must already have released cookie 1.
            GC.Collect();
            GC.WaitForPendingFinalizers();
            Assert.Equal(new[] { 1 }, points.Unadvised);
        }
    }

    public class InetEventsTests
    {
        [Fact]
        public void StateChangedReachesEachHandlerUntilItIsRemoved()
        {
            ConnectionPoints points = new ConnectionPoints(typeof(DInetEvents));
            DInetEvents_Event provider = new DInetEvents_EventProvider(points);
            List<short> first = new List<short>(), second = new List<short>();
            DInetEvents_StateChangedEventHandler firstHandler = state => first.Add(state);
            provider.StateChanged += firstHandler;
            provider.StateChanged += state => second.Add(state);
            Assert.Equal(2, points.Sinks.Count);
            foreach (DInetEvents sink in points.Sinks.Values)
                sink.StateChanged((short)StateConstants.icConnected);
            provider.StateChanged -= state => { };
            // As in the NetMeeting test, a non-matching removal releases nothing and only the
            // first handler's cookie 1 goes.
            provider.StateChanged -= firstHandler;
            Assert.Equal(new[] { 1 }, points.Unadvised);
            foreach (DInetEvents sink in points.Sinks.Values)
                sink.StateChanged((short)StateConstants.icResponseCompleted);
            // first holds only the value from before its removal; second holds both, in call
            // order.
            Assert.Equal(new short[] { 4 }, first);
            Assert.Equal(new short[] { 4, 12 }, second);
        }

        [Fact]
        public void DisposeUnadvisesEverySink()
        {
            ConnectionPoints points = new ConnectionPoints(typeof(DInetEvents));
            DInetEvents_EventProvider provider = new DInetEvents_EventProvider(points);
            ((DInetEvents_Event)provider).StateChanged += state => { };
            ((DInetEvents_Event)provider).StateChanged += state => { };
            provider.Dispose();
            Assert.Empty(points.Sinks);
            Assert.Equal(new[] { 1, 2 }, points.Unadvised);
        }

        [Fact]
        public void AProviderLeftUndisposedUnadvisesItsSinksWhenCollected()
        {
            ConnectionPoints points = new ConnectionPoints(typeof(DInetEvents));
            // Subscribed on a thread of its own, so that no stack still points at the provider when it is collected.
            Thread thread = new Thread(() => ((DInetEvents_Event)new DInetEvents_EventProvider(points)).StateChanged += state => { });
            thread.Start();
            thread.Join();
            GC.Collect();
            GC.WaitForPendingFinalizers();
            Assert.Equal(new[] { 1 }, points.Unadvised);
        }
    }

    public class AxNetMeetingTests
    {
        [Fact]
        public void EachMethodThrowsBeforeTheControlIsAttached()
        {
            AxNetMeeting control = new AxNetMeeting();
            // UnDock and LeaveConference fit Action as method groups; the other calls are wrapped
            // in lambdas.
            Action[] calls = { () => control.Version(), control.UnDock, () => control.IsInConference(), () => control.CallTo("callto:x"), control.LeaveConference };
            string[] names = { "Version", "UnDock", "IsInConference", "CallTo", "LeaveConference" };
            for (int i = 0; i < calls.Length; i++)
                Assert.Equal("Invoke:" + names[i], Assert.Throws<AxHost.InvalidActiveXStateException>(calls[i]).ToString());
        }

        [Fact]
        public void EventsReachSubscribersWithTheControlAsSender()
        {
            AxNetMeeting control = new AxNetMeeting();
            // The multicaster plays the COM side here: calling its methods directly stands in for
            // the control firing its events.
            AxNetMeetingEventMulticaster multicaster = new AxNetMeetingEventMulticaster(control);
            List<string> heard = new List<string>();
            EventHandler started = (sender, e) => heard.Add("started " + (sender == control));
            control.ConferenceStarted += started;
            control.ConferenceEnded += (sender, e) => heard.Add("ended " + (sender == control));
            multicaster.ConferenceStarted();
            multicaster.ConferenceEnded();
            control.ConferenceStarted -= started;
            multicaster.ConferenceStarted();
            // Trace: "started True", then "ended True"; the third call finds no ConferenceStarted
            // handler left, so only two entries.
            Assert.Equal(new[] { "started True", "ended True" }, heard);
        }
    }
}
