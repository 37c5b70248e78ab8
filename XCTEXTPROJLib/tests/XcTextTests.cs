/*
 * Checks the event provider against a fake connection point container, and the multicaster against
 * AxxcText. For the provider, each added handler is advised as its own sink under a fresh cookie.
 * Removing a handler unadvises only that sink, and Dispose unadvises whatever is still advised.
 * The multicaster tests check that each sink call raises the matching AxxcText event with the
 * control as sender and passes the changed key back through ref. The last test checks that members
 * of a control whose native part was never created throw InvalidActiveXStateException.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxXCTEXTPROJLib;
using XCTEXTPROJLib;
using Xunit;

#pragma warning disable 618 // the provider works on the UCOM connection point interfaces

public class XcTextTests
{
    /// <summary>A connection point container with one connection point, as the control has.</summary>
    class Connections : UCOMIConnectionPointContainer, UCOMIConnectionPoint
    {
        /// <summary>
        /// Keyed by advise cookie, so tests can call each advised sink directly and check which
        /// cookies remain.
        /// </summary>
        public readonly Dictionary<int, _IxcTextEvents> Sinks = new Dictionary<int, _IxcTextEvents>();
        /// <summary>
        /// Cookies in the order they were unadvised, for comparing against the expected sequence.
        /// </summary>
        public readonly List<int> Unadvised = new List<int>();
        /// <summary>
        /// Counts connection point lookups; a count of two shows the provider dropped the
        /// connection point and looked it up again.
        /// </summary>
        public int Found;
        int next;

        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
        {
            // Fails the test if the provider asks for any interface other than the events
            // interface.
            Assert.Equal(typeof(_IxcTextEvents).GUID, riid);
            Found++;
            ppCP = this;
        }
        public void Advise(object pUnkSink, out int pdwCookie)
        {
            // Pre-increment makes cookies 1, 2, 3 in advise order, which the later assertions rely
            // on.
            pdwCookie = ++next;
            Sinks.Add(pdwCookie, (_IxcTextEvents)pUnkSink);
        }
        public void Unadvise(int dwCookie)
        {
            // Remove returns false for an unknown or already unadvised cookie, so a double
            // Unadvise fails the test.
            Assert.True(Sinks.Remove(dwCookie));
            Unadvised.Add(dwCookie);
        }
        /// <summary>
        /// Left unimplemented; any call to these would fail the test.
        /// </summary>
        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotImplementedException(); }
        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC) { throw new NotImplementedException(); }
        public void EnumConnections(out UCOMIEnumConnections ppEnum) { throw new NotImplementedException(); }
    }

    [Fact]
    public void ProviderAdvisesEachHandlerAndItsEventReachesIt()
    {
        var cp = new Connections();
        _IxcTextEvents_Event events = new _IxcTextEvents_EventProvider(cp);
        var seen = new List<string>();
        events.Change += () => seen.Add("Change");
        events.KeyPress += (ref int key) => { seen.Add("KeyPress " + key); key = 66; };
        events.KeyUp += (code, shift) => seen.Add("KeyUp " + code + " " + shift);
        events.KeyDown += (code, shift) => seen.Add("KeyDown " + code + " " + shift);
        events.NotifyComposition += text => seen.Add("NotifyComposition " + text);

        // Five handlers cause one lookup, so the connection point is kept after the first add.
        Assert.Equal(1, cp.Found);
        Assert.Equal(5, cp.Sinks.Count);
        int k = 65;
        // Every sink gets all five calls, yet seen ends with five entries, so each sink forwards
        // only its own handler's event.
        foreach (_IxcTextEvents sink in cp.Sinks.Values)
        {
            sink.Change();
            sink.KeyPress(ref k);
            sink.KeyUp(1, 2);
            sink.KeyDown(3, 4);
            sink.NotifyComposition("かな");
        }
        Assert.Equal(new[] { "Change", "KeyPress 65", "KeyUp 1 2", "KeyDown 3 4", "NotifyComposition かな" }, seen);
        // The handler's write to key comes back through the ref parameter of the sink call.
        Assert.Equal(66, k);
    }

    [Fact]
    public void RemovingUnadvisesOnlyThatHandlerAndTheLastDropsTheConnectionPoint()
    {
        var cp = new Connections();
        _IxcTextEvents_Event events = new _IxcTextEvents_EventProvider(cp);
        _IxcTextEvents_ChangeEventHandler first = () => { };
        _IxcTextEvents_ChangeEventHandler second = () => { };
        events.Change += first;
        events.Change += second;

        events.Change -= first;
        // Cookie 1 belongs to first; second's cookie 2 stays advised.
        Assert.Equal(new[] { 1 }, cp.Unadvised);
        Assert.Equal(new[] { 2 }, cp.Sinks.Keys);

        events.Change -= second;
        // Removing a handler after the last one is gone, or before any was added, changes nothing.
        events.Change -= second;
        // A provider with no handlers: these removes look nothing up, since Found ends at 2.
        _IxcTextEvents_Event fresh = new _IxcTextEvents_EventProvider(cp);
        fresh.KeyPress -= (ref int key) => { };
        fresh.KeyUp -= (code, shift) => { };
        fresh.KeyDown -= (code, shift) => { };
        fresh.NotifyComposition -= text => { };
        events.Change += first;
        // The re-add after the last removal made the second lookup and got a new cookie 3.
        Assert.Equal(2, cp.Found);
        Assert.Equal(new[] { 3 }, cp.Sinks.Keys);
    }

    [Fact]
    public void DisposeUnadvisesWhatIsLeft()
    {
        var cp = new Connections();
        var provider = new _IxcTextEvents_EventProvider(cp);
        ((_IxcTextEvents_Event)provider).KeyUp += (code, shift) => { };
        ((_IxcTextEvents_Event)provider).NotifyComposition += text => { };

        // Both sinks are unadvised in the order they were added.
        provider.Dispose();
        Assert.Empty(cp.Sinks);
        Assert.Equal(new[] { 1, 2 }, cp.Unadvised);
    }

    [Fact]
    public void MulticasterRaisesEachEventOnTheControlAndHandsBackTheKey()
    {
        var text = new AxxcText();
        var seen = new List<string>();
        text.Change += (sender, e) => { Assert.Same(text, sender); seen.Add("Change"); };
        text.KeyPressEvent += (sender, e) => { Assert.Same(text, sender); seen.Add("KeyPress " + e.keyAscii); e.keyAscii = 66; };
        text.KeyUpEvent += (sender, e) => { Assert.Same(text, sender); seen.Add("KeyUp " + e.keyCode + " " + e.shift); };
        text.KeyDownEvent += (sender, e) => { Assert.Same(text, sender); seen.Add("KeyDown " + e.keyCode + " " + e.shift); };
        text.NotifyComposition += (sender, e) => { Assert.Same(text, sender); seen.Add("NotifyComposition " + e.composition); };

        _IxcTextEvents sink = new AxxcTextEventMulticaster(text);
        int k = 65;
        sink.Change();
        sink.KeyPress(ref k);
        sink.KeyUp(1, 2);
        sink.KeyDown(3, 4);
        sink.NotifyComposition("かな");
        Assert.Equal(new[] { "Change", "KeyPress 65", "KeyUp 1 2", "KeyDown 3 4", "NotifyComposition かな" }, seen);
        // Setting e.keyAscii in the handler changes k, which holds 66 after the call.
        Assert.Equal(66, k);
    }

    [Fact]
    public void MembersBeforeTheControlExistsAreRefused()
    {
        var text = new AxxcText();
        // Getters, setters and methods all throw while the native control has not been created.
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => text.CtlText);
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => text.CtlBackColor = System.Drawing.Color.Red);
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => text.SetMoveKeyEx(38, 40));
    }
}
