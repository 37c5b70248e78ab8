/*
 * Wraps a COM control for .NET. IxcText and xcTextClass reach the control's properties and methods
 * by dispatch id, and _IxcTextEvents lists the callbacks the control raises. Subscribing to an
 * event goes to _IxcTextEvents_EventProvider. On first use it finds the control's connection point
 * for _IxcTextEvents, then advises one new _IxcTextEvents_SinkHelper per handler and keeps the
 * returned cookie in that helper. When the control fires an event, COM calls the matching method
 * on every advised helper, and each helper forwards only to the one delegate it holds. Removing
 * the last handler unadvises it and drops the connection point, and every add and remove runs
 * under a lock on the provider.
 */
namespace XCTEXTPROJLib
{
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// With ClassInterfaceType.None, COM sees the helper only through the interface it implements,
    /// _IxcTextEvents, so the control reaches it as an event sink and finds no class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    internal sealed class _IxcTextEvents_SinkHelper : _IxcTextEvents
    {
        
        /// <summary>
        /// Only one of the five delegate fields is ever set on a helper, by the add_ method that
        /// created it. The other four stay null, so the helper ignores events it was not made for.
        /// </summary>
        public _IxcTextEvents_ChangeEventHandler m_ChangeDelegate;
        
        public _IxcTextEvents_KeyPressEventHandler m_KeyPressDelegate;
        
        public _IxcTextEvents_KeyUpEventHandler m_KeyUpDelegate;
        
        public _IxcTextEvents_KeyDownEventHandler m_KeyDownDelegate;

        public _IxcTextEvents_NotifyCompositionEventHandler m_NotifyCompositionDelegate;
        
        /// <summary>
        /// Cookie that Advise returned for this helper; a remove_ method hands it back to Unadvise.
        /// Zero until Advise fills it.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The control calls this on every advised helper when it raises Change. Example: with one
        /// Change handler and one KeyDown handler there are two helpers, so a Change event reaches
        /// both, but only the first has a Change delegate and the handler runs once.
        /// </summary>
        public void Change()
        {
            // The null check also covers the moment between Advise and the delegate assignment in
            // add_, when the helper is already connected but has no handler yet.
            if ((this.m_ChangeDelegate != null))
            {
                this.m_ChangeDelegate();
            }
        }
        
        /// <summary>
        /// KeyAscii is passed by reference to the handler, so whatever value the handler writes is
        /// what the caller sees when this returns.
        /// </summary>
        public void KeyPress(ref int KeyAscii)
        {
            if ((this.m_KeyPressDelegate != null))
            {
                this.m_KeyPressDelegate(ref KeyAscii);
            }
        }
        
        /// <summary>
        /// KeyUp and KeyDown pass the key code and shift state to the handler unchanged.
        /// </summary>
        public void KeyUp(int KeyCode, int Shift)
        {
            if ((this.m_KeyUpDelegate != null))
            {
                this.m_KeyUpDelegate(KeyCode, Shift);
            }
        }
        
        public void KeyDown(int KeyCode, int Shift)
        {
            if ((this.m_KeyDownDelegate != null))
            {
                this.m_KeyDownDelegate(KeyCode, Shift);
            }
        }
        
        /// <summary>
        /// Composition arrives as a BSTR and is marshaled to a .NET string before the handler sees
        /// it.
        /// </summary>
        public void NotifyComposition(string Composition)
        {
            if ((this.m_NotifyCompositionDelegate != null))
            {
                this.m_NotifyCompositionDelegate(Composition);
            }
        }
        
        /// <summary>
        /// Starts with no cookie and no delegates; the add_ method fills both right after
        /// construction.
        /// </summary>
        internal _IxcTextEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ChangeDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_NotifyCompositionDelegate = null;
        }
    }
    
    internal sealed partial class _IxcTextEvents_EventProvider : _IxcTextEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Cast from the object given to the constructor; only Init uses it, to find the connection
        /// point.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds every advised helper for all five events together, in the order added. It is null
        /// before the first subscription and again after the last one is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means not connected. Each add_ checks it and calls Init lazily, and a remove_ that
        /// takes out the last helper resets it.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs only under the lock taken by an add_ method, so two first subscriptions cannot both
        /// look up the connection point.
        /// </summary>
        private void Init()
        {
            System.Guid g;
            g = typeof(_IxcTextEvents).GUID;
            // The connection point is chosen by the event interface id; the container has to
            // expose that outgoing interface or no connection point is returned.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out this.m_ConnectionPoint);
            // Created together with the connection point, so the two fields are non-null together
            // and are cleared together by the remove_ methods.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each subscription gets its own helper and its own Advise call, even for a handler
        /// already added, so adding the same handler twice makes it run twice per event. A null
        /// handler is still advised, and its helper ignores every call.
        /// </summary>
        public void add_Change(_IxcTextEvents_ChangeEventHandler handler)
        {
            // Locks on the provider itself, the same lock all ten add and remove methods take, so
            // the list and the connection point are never changed by two threads at once.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IxcTextEvents_SinkHelper helper;
                helper = new _IxcTextEvents_SinkHelper();
                // If Advise throws, the helper is never added to the list, and the finally block
                // still releases the lock.
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_ChangeDelegate = handler;
                // Kept so a later remove_Change can find the helper and its cookie.
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes only the first helper whose Change delegate equals handler, comparing target and
        /// method. Helpers for other events never match because their Change field is null. A
        /// handler that was never added, or a null one, removes nothing.
        /// </summary>
        public void remove_Change(_IxcTextEvents_ChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int count;
                // If no handler was ever added, or the last one was already removed, the list is
                // null here and there is nothing to remove.
                count = ((this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count);
                int index;
                index = 0;
                if ((0 < count))
                {
                    for (
                    ; (index < count); 
                    index = (index + 1))
                    {
                        _IxcTextEvents_SinkHelper helper;
                        helper = ((_IxcTextEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_ChangeDelegate != null) 
                                    && helper.m_ChangeDelegate.Equals(handler)))
                        {
                            // Removing inside the loop skips no entries, because both paths after
                            // this break at once and index is never used on the shorter list.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            // Unadvise tells the control to stop calling this helper, using the
                            // cookie from the matching Advise.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size before removal. With 3 helpers, 2 remain and the
                            // connection stays; with 1 helper, none remain and both fields are
                            // cleared below.
                            if ((count > 1))
                            {
                                break;
                            }
                            // Clearing the connection point makes the next add_ for any event call
                            // Init again, which also builds a new list.
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Same steps as add_Change, but fills the KeyPress delegate of the new helper.
        /// </summary>
        public void add_KeyPress(_IxcTextEvents_KeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IxcTextEvents_SinkHelper helper;
                helper = new _IxcTextEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_KeyPressDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same search as remove_Change, matching on the KeyPress delegate. The connection stays
        /// open while a helper for any event remains.
        /// </summary>
        public void remove_KeyPress(_IxcTextEvents_KeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int count;
                count = ((this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count);
                int index;
                index = 0;
                if ((0 < count))
                {
                    for (
                    ; (index < count); 
                    index = (index + 1))
                    {
                        _IxcTextEvents_SinkHelper helper;
                        helper = ((_IxcTextEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_KeyPressDelegate != null) 
                                    && helper.m_KeyPressDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1))
                            {
                                break;
                            }
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Same steps as add_Change, for KeyUp handlers.
        /// </summary>
        public void add_KeyUp(_IxcTextEvents_KeyUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IxcTextEvents_SinkHelper helper;
                helper = new _IxcTextEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_KeyUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on the KeyUp delegate only, so a delegate that is also subscribed to another
        /// event stays subscribed there.
        /// </summary>
        public void remove_KeyUp(_IxcTextEvents_KeyUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int count;
                count = ((this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count);
                int index;
                index = 0;
                if ((0 < count))
                {
                    for (
                    ; (index < count); 
                    index = (index + 1))
                    {
                        _IxcTextEvents_SinkHelper helper;
                        helper = ((_IxcTextEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_KeyUpDelegate != null) 
                                    && helper.m_KeyUpDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1))
                            {
                                break;
                            }
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Same steps as add_Change, for KeyDown handlers.
        /// </summary>
        public void add_KeyDown(_IxcTextEvents_KeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IxcTextEvents_SinkHelper helper;
                helper = new _IxcTextEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_KeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on the KeyDown delegate and removes only the first match, so a handler added
        /// twice needs two removals.
        /// </summary>
        public void remove_KeyDown(_IxcTextEvents_KeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int count;
                count = ((this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count);
                int index;
                index = 0;
                if ((0 < count))
                {
                    for (
                    ; (index < count); 
                    index = (index + 1))
                    {
                        _IxcTextEvents_SinkHelper helper;
                        helper = ((_IxcTextEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_KeyDownDelegate != null) 
                                    && helper.m_KeyDownDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1))
                            {
                                break;
                            }
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// Same steps as add_Change, for NotifyComposition handlers.
        /// </summary>
        public void add_NotifyComposition(_IxcTextEvents_NotifyCompositionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IxcTextEvents_SinkHelper helper;
                helper = new _IxcTextEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_NotifyCompositionDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on the NotifyComposition delegate. When it removes the last helper of any kind,
        /// the connection point and the list go back to null.
        /// </summary>
        public void remove_NotifyComposition(_IxcTextEvents_NotifyCompositionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int count;
                count = ((this.m_aEventSinkHelpers == null) ? 0 : this.m_aEventSinkHelpers.Count);
                int index;
                index = 0;
                if ((0 < count))
                {
                    for (
                    ; (index < count); 
                    index = (index + 1))
                    {
                        _IxcTextEvents_SinkHelper helper;
                        helper = ((_IxcTextEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((helper.m_NotifyCompositionDelegate != null) 
                                    && helper.m_NotifyCompositionDelegate.Equals(handler)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1))
                            {
                                break;
                            }
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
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
        /// The cast throws InvalidCastException if container is not a connection point container.
        /// No connection is made until the first add_ call.
        /// </summary>
        public _IxcTextEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(container));
        }
        
        public void Dispose()
        {
            this.Finalize();
            // Keeps the runtime from running the finalizer for this object once Dispose has run.
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// Dual interface, so callers can bind through the vtable or through the dispatch id on each
    /// member.
    /// </summary>
    [ComImport()]
    [Guid("28C5848C-AA38-11D3-9801-08001F06689C")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IxcText
    {
        
        /// <summary>
        /// The control's stock Font property, read and written through an IFontDisp.
        /// </summary>
        [DispId(-512)]
        stdole.IFontDisp Font { get; set; }
        
        /// <summary>
        /// Uses the same dispatch id as Font, so it reaches the same control property through a
        /// separate setter method that takes an IFontDisp.
        /// </summary>
        [DispId(-512)]
        void let_Font([In()] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);
        
        /// <summary>
        /// The only property on this interface with a getter and no setter.
        /// </summary>
        [DispId(1)]
        int HWND { get; }
        
        [DispId(2)]
        string Text { get; set; }
        
        [DispId(3)]
        int Length { get; set; }
        
        [DispId(4)]
        int Appearance { get; set; }
        
        [DispId(5)]
        int AlignmentV { get; set; }
        
        /// <summary>
        /// Color-named properties are typed uint, while most other settings are int; values pass to
        /// and from the control as these types.
        /// </summary>
        [DispId(6)]
        uint BackColor { get; set; }
        
        [DispId(7)]
        uint ForeColor { get; set; }
        
        [DispId(8)]
        uint FocusBackColor { get; set; }
        
        [DispId(9)]
        int BorderStyle { get; set; }
        
        [DispId(10)]
        int BorderWidth { get; set; }
        
        [DispId(11)]
        uint BorderColor { get; set; }
        
        [DispId(12)]
        int AllSelectWithFocus { get; set; }
        
        [DispId(13)]
        int IMEMode { get; set; }
        
        [DispId(14)]
        int UseComposition { get; set; }
        
        [DispId(15)]
        uint CaretBackColor { get; set; }
        
        [DispId(16)]
        uint CaretForeColor { get; set; }
        
        [DispId(17)]
        uint SelectBackColor { get; set; }
        
        [DispId(18)]
        uint SelectForeColor { get; set; }
        
        [DispId(19)]
        int Enabled { get; set; }
        
        /// <summary>
        /// SetMoveKeyEx, SetEnterKey and SetAutoFocus only take values and return nothing, and no
        /// getter here reads these settings back.
        /// </summary>
        [DispId(20)]
        void SetMoveKeyEx([In()] int UpKey, [In()] int DownKey);
        
        [DispId(21)]
        int InputModeWithFocus { get; set; }
        
        [DispId(22)]
        void SetEnterKey([In()] int EnterKey);
        
        /// <summary>
        /// SelStart, SelLength and SelText are separate dispatch calls, so reading all three takes
        /// three calls to the control.
        /// </summary>
        [DispId(23)]
        int SelStart { get; set; }
        
        [DispId(24)]
        int SelLength { get; set; }
        
        [DispId(25)]
        string SelText { get; set; }
        
        [DispId(26)]
        string UserTag { get; set; }
        
        [DispId(27)]
        void SetAutoFocus([In()] int AutoFucus);
        
        [DispId(28)]
        int IMESentence { get; set; }
        
        [DispId(29)]
        int IMESubMode { get; set; }
        
        [DispId(30)]
        int UseAnsiLength { get; set; }
    }
    
    /// <summary>
    /// Dispatch-only, so the control invokes these methods by DispId. The declaration order does
    /// not have to match the ids, and the sink helper lists them in a different order without
    /// effect.
    /// </summary>
    [ComImport()]
    [Guid("28C5848E-AA38-11D3-9801-08001F06689C")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IxcTextEvents
    {
        
        [PreserveSig()]
        [DispId(1)]
        void NotifyComposition([MarshalAs(UnmanagedType.BStr)] string Composition);
        
        [PreserveSig()]
        [DispId(2)]
        void KeyDown([In()] int KeyCode, [In()] int Shift);
        
        [PreserveSig()]
        [DispId(3)]
        void KeyUp([In()] int KeyCode, [In()] int Shift);
        
        /// <summary>
        /// The ref parameter lets a sink change KeyAscii, and the changed value goes back to the
        /// caller.
        /// </summary>
        [PreserveSig()]
        [DispId(4)]
        void KeyPress([In()] ref int KeyAscii);
        
        [PreserveSig()]
        [DispId(5)]
        void Change();
    }
    
    /// <summary>
    /// The events of _IxcTextEvents as .NET events; the runtime serves them through
    /// _IxcTextEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(_IxcTextEvents), typeof(_IxcTextEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IxcTextEvents_Event
    {
        
        /// <summary>
        /// The runtime routes each add or remove on these events to the matching add_ or remove_
        /// method of _IxcTextEvents_EventProvider.
        /// </summary>
        event _IxcTextEvents_NotifyCompositionEventHandler NotifyComposition;
        
        event _IxcTextEvents_KeyDownEventHandler KeyDown;
        
        event _IxcTextEvents_KeyUpEventHandler KeyUp;
        
        event _IxcTextEvents_KeyPressEventHandler KeyPress;
        
        event _IxcTextEvents_ChangeEventHandler Change;
    }
    
    /// <summary>
    /// The coclass interface: the control's members and its events, created as xcTextClass.
    /// </summary>
    [ComImport()]
    [Guid("28C5848C-AA38-11D3-9801-08001F06689C")]
    [CoClass(typeof(xcTextClass))]
    public interface xcText : IxcText, _IxcTextEvents_Event
    {
    }
    
    /// <summary>
    /// These delegates are hidden from COM and used only by .NET handlers. Each one's parameters
    /// match the method of the same name on _IxcTextEvents.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IxcTextEvents_ChangeEventHandler();
    
    [ComVisible(false)]
    public delegate void _IxcTextEvents_KeyDownEventHandler([In()] int KeyCode, [In()] int Shift);
    
    /// <summary>
    /// Passing KeyAscii by ref is what lets a KeyPress handler's change reach the sink helper's
    /// caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IxcTextEvents_KeyPressEventHandler([In()] ref int KeyAscii);
    
    [ComVisible(false)]
    public delegate void _IxcTextEvents_KeyUpEventHandler([In()] int KeyCode, [In()] int Shift);
    
    [ComVisible(false)]
    public delegate void _IxcTextEvents_NotifyCompositionEventHandler([MarshalAs(UnmanagedType.BStr)] string Composition);
    
    /// <summary>
    /// The control's class, created through COM. Its extern members have no .NET body, so every
    /// call goes to the COM object.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("XCTEXTPROJLib._IxcTextEvents\0\0")]
    [Guid("28C5848D-AA38-11D3-9801-08001F06689C")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class xcTextClass : IxcText, xcText, _IxcTextEvents_Event
    {
        /// <summary>
        /// Each member repeats the dispatch id from IxcText, so calls through the class and through
        /// the interface reach the same control member.
        /// </summary>
        [DispId(-512)]
        public virtual extern stdole.IFontDisp Font { get; set; }
        
        [DispId(-512)]
        public virtual extern void let_Font([In()] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);
        
        [DispId(1)]
        public virtual extern int HWND { get; }
        
        [DispId(2)]
        public virtual extern string Text { get; set; }
        
        [DispId(3)]
        public virtual extern int Length { get; set; }
        
        [DispId(4)]
        public virtual extern int Appearance { get; set; }
        
        [DispId(5)]
        public virtual extern int AlignmentV { get; set; }
        
        [DispId(6)]
        public virtual extern uint BackColor { get; set; }
        
        [DispId(7)]
        public virtual extern uint ForeColor { get; set; }
        
        [DispId(8)]
        public virtual extern uint FocusBackColor { get; set; }
        
        [DispId(9)]
        public virtual extern int BorderStyle { get; set; }
        
        [DispId(10)]
        public virtual extern int BorderWidth { get; set; }
        
        [DispId(11)]
        public virtual extern uint BorderColor { get; set; }
        
        [DispId(12)]
        public virtual extern int AllSelectWithFocus { get; set; }
        
        [DispId(13)]
        public virtual extern int IMEMode { get; set; }
        
        [DispId(14)]
        public virtual extern int UseComposition { get; set; }
        
        [DispId(15)]
        public virtual extern uint CaretBackColor { get; set; }
        
        [DispId(16)]
        public virtual extern uint CaretForeColor { get; set; }
        
        [DispId(17)]
        public virtual extern uint SelectBackColor { get; set; }
        
        [DispId(18)]
        public virtual extern uint SelectForeColor { get; set; }
        
        [DispId(19)]
        public virtual extern int Enabled { get; set; }
        
        [DispId(20)]
        public virtual extern void SetMoveKeyEx([In()] int UpKey, [In()] int DownKey);
        
        [DispId(21)]
        public virtual extern int InputModeWithFocus { get; set; }
        
        [DispId(22)]
        public virtual extern void SetEnterKey([In()] int EnterKey);
        
        [DispId(23)]
        public virtual extern int SelStart { get; set; }
        
        [DispId(24)]
        public virtual extern int SelLength { get; set; }
        
        [DispId(25)]
        public virtual extern string SelText { get; set; }
        
        [DispId(26)]
        public virtual extern string UserTag { get; set; }
        
        [DispId(27)]
        public virtual extern void SetAutoFocus([In()] int AutoFucus);
        
        [DispId(28)]
        public virtual extern int IMESentence { get; set; }
        
        [DispId(29)]
        public virtual extern int IMESubMode { get; set; }
        
        [DispId(30)]
        public virtual extern int UseAnsiLength { get; set; }
        
        /// <summary>
        /// These extern events are served through _IxcTextEvents_Event, so subscribing here passes
        /// through the event provider and its sink helpers.
        /// </summary>
        public virtual extern event _IxcTextEvents_ChangeEventHandler Change;
        
        public virtual extern event _IxcTextEvents_KeyPressEventHandler KeyPress;
        
        public virtual extern event _IxcTextEvents_KeyUpEventHandler KeyUp;
        
        public virtual extern event _IxcTextEvents_KeyDownEventHandler KeyDown;
        
        public virtual extern event _IxcTextEvents_NotifyCompositionEventHandler NotifyComposition;
    }
}
