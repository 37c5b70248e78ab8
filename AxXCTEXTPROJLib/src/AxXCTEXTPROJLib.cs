/*
 * Wraps a COM text-box ActiveX control so that Windows Forms can host it, by deriving from AxHost.
 * AxHost creates the COM instance from the class id. AttachInterfaces then stores its IxcText
 * interface in the ocx field. Every property and method forwards to that field and throws
 * InvalidActiveXStateException while it is null. CreateSink connects an AxxcTextEventMulticaster
 * to the control's _IxcTextEvents connection point; that sink turns each COM callback into an args
 * object and calls the wrapper's Raise methods, which fire the .NET events. Colors and fonts are
 * converted between OLE and System.Drawing forms on every get and set.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxXCTEXTPROJLib
{
	/// <summary>
	/// DefaultEvent makes NotifyComposition the event the designer wires by default. The Clsid
	/// attribute and the base constructor string name the same COM class, written with and without
	/// braces.
	/// </summary>
	[DefaultEvent("NotifyComposition")]
	[DesignTimeVisible(true)]
	[AxHost.ClsidAttribute("{28C5848D-AA38-11d3-9801-08001F06689C}")]
	public class AxxcText : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Typed interface of the running COM control. It is null until AttachInterfaces succeeds,
		/// and each forwarding member checks it before use.
		/// </summary>
		private XCTEXTPROJLib.IxcText  ocx;
		/// <summary>
		/// Sink that receives the control's COM events; it is created in CreateSink together with
		/// the cookie below.
		/// </summary>
		private AxxcTextEventMulticaster eventMulticaster;
		/// <summary>
		/// Connection-point handle returned when the sink is advised; DetachSink uses it to
		/// disconnect. It stays null if CreateSink fails.
		/// </summary>
		private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// Passes the class id to AxHost, which creates the COM instance from it when the control
		/// is created.
		/// </summary>
		public AxxcText() : base("28C5848D-AA38-11d3-9801-08001F06689C")
		{
		}
		/// <summary>
		/// Font works differently from the other properties. Instead of throwing when ocx is null,
		/// it falls back to the inherited Control font, so it can be read before the COM control
		/// exists.
		/// </summary>
		[BrowsableAttribute(true)]
            [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            [DispId(-512)]
            [ComAliasNameAttribute("stdole.IFontDisp")]
            public override System.Drawing.Font Font
    {
              get
              {
                    // Reads the COM font only when ocx is set and PropsValid() reports the
                    // properties usable; otherwise base.Font is returned.
                    if (ocx != null && PropsValid()) return AxHost.GetFontFromIFont(ocx.Font);     else return base.Font; 
              }
              set
              {
                    // Stored on the base control first, so the value is kept even while ocx is
                    // null. It is then pushed to the COM control as an IFontDisp once one exists.
                    base.Font = value; 
                    if (ocx != null) ocx.Font = (stdole.IFontDisp)AxHost.GetIFontFromFont(value);
              }
    }
	/// <summary>
	/// Read-only window handle, reported by the COM control as a 32-bit integer and hidden from the
	/// property grid and from designer serialization.
	/// </summary>
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(1)]
            [ComAliasNameAttribute("System.Int32")]
            [Browsable(false)]
            public virtual System.Int32 HWND
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("HWND", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.HWND;
              }
    }
	/// <summary>
	/// The COM Text property is exposed as CtlText. Control.Text inherited by this wrapper is a
	/// separate value that this property neither reads nor writes.
	/// </summary>
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(2)]
            public virtual System.String CtlText
    {
              get
              {
                    // Throws InvalidActiveXStateException with PropertyGet when ocx is null, that
                    // is, before AttachInterfaces has stored the interface or when its cast
                    // failed. The same guard, with PropertySet for setters, appears in every
                    // forwarding member below.
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlText", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.Text;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlText", AxHost.ActiveXInvokeKind.PropertySet); 
                    // The value, including null, goes straight to the COM setter with no
                    // conversion here.
                    ocx.Text = value; 
              }
    }
	/// <summary>
	/// The length is passed to and from the COM control unchanged; this wrapper applies no range
	/// check of its own.
	/// </summary>
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(3)]
            public virtual System.Int32 Length
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("Length", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.Length;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("Length", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.Length = value; 
              }
    }
	/// <summary>
	/// Appearance, AlignmentV, BorderStyle and the other Int32 settings are raw integers with no
	/// enum mapping, so callers must supply values the COM control accepts.
	/// </summary>
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(4)]
            public virtual System.Int32 Appearance
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.Appearance;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.Appearance = value; 
              }
    }
	[DispId(5)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Int32 AlignmentV
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("AlignmentV", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.AlignmentV;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("AlignmentV", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.AlignmentV = value; 
              }
    }
	/// <summary>
	/// Color properties convert on every access. GetColorFromOleColor turns the unsigned OLE color
	/// into a System.Drawing.Color, and GetOleColorFromColor does the reverse on set.
	/// </summary>
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(6)]
            [ComAliasNameAttribute("System.UInt32")]
            public virtual System.Drawing.Color CtlBackColor
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlBackColor", AxHost.ActiveXInvokeKind.PropertyGet);  return AxHost.GetColorFromOleColor(ocx.BackColor);
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlBackColor", AxHost.ActiveXInvokeKind.PropertySet); 
                    // For example, Color.FromArgb(255, 0, 0) becomes 0x000000FF, because OLE
                    // colors keep red in the low byte.
                    ocx.BackColor = AxHost.GetOleColorFromColor(value); 
              }
    }
	/// <summary>
	/// Named like CtlBackColor, this maps to ocx.ForeColor and not to Control.ForeColor.
	/// </summary>
	[DispId(7)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [ComAliasNameAttribute("System.UInt32")]
            public virtual System.Drawing.Color CtlForeColor
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlForeColor", AxHost.ActiveXInvokeKind.PropertyGet);  return AxHost.GetColorFromOleColor(ocx.ForeColor);
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlForeColor", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.ForeColor = AxHost.GetOleColorFromColor(value); 
              }
    }
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(8)]
            [ComAliasNameAttribute("System.UInt32")]
            public virtual System.Drawing.Color FocusBackColor
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("FocusBackColor", AxHost.ActiveXInvokeKind.PropertyGet);  return AxHost.GetColorFromOleColor(ocx.FocusBackColor);
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("FocusBackColor", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.FocusBackColor = AxHost.GetOleColorFromColor(value); 
              }
    }
	[DispId(9)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Int32 BorderStyle
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.BorderStyle;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.BorderStyle = value; 
              }
    }
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(10)]
            public virtual System.Int32 BorderWidth
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("BorderWidth", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.BorderWidth;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("BorderWidth", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.BorderWidth = value; 
              }
    }
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [ComAliasNameAttribute("System.UInt32")]
            [DispId(11)]
            public virtual System.Drawing.Color BorderColor
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("BorderColor", AxHost.ActiveXInvokeKind.PropertyGet);  return AxHost.GetColorFromOleColor(ocx.BorderColor);
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("BorderColor", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.BorderColor = AxHost.GetOleColorFromColor(value); 
              }
    }
	/// <summary>
	/// An Int32 rather than a bool; whatever integer is set is passed through as it stands.
	/// </summary>
	[DispId(12)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Int32 AllSelectWithFocus
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("AllSelectWithFocus", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.AllSelectWithFocus;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("AllSelectWithFocus", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.AllSelectWithFocus = value; 
              }
    }
	[DispId(13)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Int32 IMEMode
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("IMEMode", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.IMEMode;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("IMEMode", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.IMEMode = value; 
              }
    }
	[DispId(14)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Int32 UseComposition
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("UseComposition", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.UseComposition;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("UseComposition", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.UseComposition = value; 
              }
    }
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [ComAliasNameAttribute("System.UInt32")]
            [DispId(15)]
            public virtual System.Drawing.Color CaretBackColor
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CaretBackColor", AxHost.ActiveXInvokeKind.PropertyGet);  return AxHost.GetColorFromOleColor(ocx.CaretBackColor);
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CaretBackColor", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.CaretBackColor = AxHost.GetOleColorFromColor(value); 
              }
    }
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(16)]
            [ComAliasNameAttribute("System.UInt32")]
            public virtual System.Drawing.Color CaretForeColor
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CaretForeColor", AxHost.ActiveXInvokeKind.PropertyGet);  return AxHost.GetColorFromOleColor(ocx.CaretForeColor);
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CaretForeColor", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.CaretForeColor = AxHost.GetOleColorFromColor(value); 
              }
    }
	[DispId(17)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [ComAliasNameAttribute("System.UInt32")]
            public virtual System.Drawing.Color SelectBackColor
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelectBackColor", AxHost.ActiveXInvokeKind.PropertyGet);  return AxHost.GetColorFromOleColor(ocx.SelectBackColor);
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelectBackColor", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.SelectBackColor = AxHost.GetOleColorFromColor(value); 
              }
    }
	[DispId(18)]
            [ComAliasNameAttribute("System.UInt32")]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Drawing.Color SelectForeColor
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelectForeColor", AxHost.ActiveXInvokeKind.PropertyGet);  return AxHost.GetColorFromOleColor(ocx.SelectForeColor);
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelectForeColor", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.SelectForeColor = AxHost.GetOleColorFromColor(value); 
              }
    }
	/// <summary>
	/// Maps to the COM Enabled property as an Int32. Control.Enabled on the wrapper is separate,
	/// and this setter does not change it.
	/// </summary>
	[DispId(19)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Int32 CtlEnabled
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlEnabled", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.Enabled;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("CtlEnabled", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.Enabled = value; 
              }
    }
	[DispId(21)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Int32 InputModeWithFocus
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("InputModeWithFocus", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.InputModeWithFocus;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("InputModeWithFocus", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.InputModeWithFocus = value; 
              }
    }
	/// <summary>
	/// SelStart, SelLength and SelText are forwarded one at a time with no validation. Setting
	/// SelStart and then SelLength makes two separate COM calls, and SelText acts on whatever
	/// selection the control holds at that moment.
	/// </summary>
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(23)]
            public virtual System.Int32 SelStart
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelStart", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.SelStart;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelStart", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.SelStart = value; 
              }
    }
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(24)]
            public virtual System.Int32 SelLength
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelLength", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.SelLength;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelLength", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.SelLength = value; 
              }
    }
	[DispId(25)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.String SelText
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelText", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.SelText;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("SelText", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.SelText = value; 
              }
    }
	/// <summary>
	/// Stored in the COM control, not in Control.Tag.
	/// </summary>
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(26)]
            public virtual System.String UserTag
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("UserTag", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.UserTag;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("UserTag", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.UserTag = value; 
              }
    }
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(28)]
            public virtual System.Int32 IMESentence
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("IMESentence", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.IMESentence;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("IMESentence", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.IMESentence = value; 
              }
    }
	[DispId(29)]
            [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            public virtual System.Int32 IMESubMode
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("IMESubMode", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.IMESubMode;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("IMESubMode", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.IMESubMode = value; 
              }
    }
	[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
            [DispId(30)]
            public virtual System.Int32 UseAnsiLength
    {
              get
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("UseAnsiLength", AxHost.ActiveXInvokeKind.PropertyGet);  return  ocx.UseAnsiLength;
              }
              set
              {
                    if (ocx == null) throw new AxHost.InvalidActiveXStateException("UseAnsiLength", AxHost.ActiveXInvokeKind.PropertySet); 
                    ocx.UseAnsiLength = value; 
              }
    }

     /// <summary>
     /// These events are raised by the Raise methods below on behalf of the COM sink. Each has its
     /// own args class except Change, which uses plain EventArgs.
     /// </summary>
     public event System.EventHandler Change;
	public event _IxcTextEvents_KeyPressEventHandler KeyPressEvent;
	public event _IxcTextEvents_KeyUpEventHandler KeyUpEvent;
	public event _IxcTextEvents_KeyDownEventHandler KeyDownEvent;
	public event _IxcTextEvents_NotifyCompositionEventHandler NotifyComposition;
	 /// <summary>
	 /// Method guards use ActiveXInvokeKind.MethodInvoke, and arguments go to the COM control
	 /// unchanged.
	 /// </summary>
	 public virtual void SetAutoFocus(int autoFucus)
            {
              if (ocx == null) throw new AxHost.InvalidActiveXStateException("SetAutoFocus", AxHost.ActiveXInvokeKind.MethodInvoke); 
              ocx.SetAutoFocus( autoFucus);
            }
	 public virtual void SetEnterKey(int enterKey)
            {
              if (ocx == null) throw new AxHost.InvalidActiveXStateException("SetEnterKey", AxHost.ActiveXInvokeKind.MethodInvoke); 
              ocx.SetEnterKey( enterKey);
            }
	 /// <summary>
	 /// Both key codes travel in one COM call, in the order upKey then downKey.
	 /// </summary>
	 public virtual void SetMoveKeyEx(int upKey, int downKey)
            {
              if (ocx == null) throw new AxHost.InvalidActiveXStateException("SetMoveKeyEx", AxHost.ActiveXInvokeKind.MethodInvoke); 
              ocx.SetMoveKeyEx( upKey,  downKey);
            }

		/// <summary>
		/// Builds the event sink and advises it on the _IxcTextEvents connection point of ocx, so
		/// it relies on AttachInterfaces having set ocx first. Any exception is swallowed: the
		/// wrapper still forwards properties, but none of its events fire and cookie stays null.
		/// </summary>
		protected override void CreateSink()
		{
			try  
			{
				eventMulticaster = new AxxcTextEventMulticaster( this );
                    cookie = new AxHost.ConnectionPointCookie( this.ocx, eventMulticaster,  typeof(XCTEXTPROJLib._IxcTextEvents));
                } 	catch ( System.Exception )     {     }
		}

		protected override void DetachSink()
		{
			// Disconnects the sink from the connection point. If CreateSink failed, cookie is null
			// and the call throws; the catch absorbs that, so teardown carries on.
			try {               cookie.Disconnect(); } catch ( System.Exception){ }
		}

		protected override void AttachInterfaces()
		{
	          // Casts the object from GetOcx to IxcText and stores it. If the cast throws, the
	          // exception is swallowed and ocx stays null, so every property and method then
	          // throws InvalidActiveXStateException.
	          try {this.ocx = (XCTEXTPROJLib.IxcText)this.GetOcx(); } catch ( System.Exception){ }
		}

	/// <summary>
	/// The sink calls this with the wrapper as sender. The null check skips the call when nobody
	/// has subscribed, so such notifications are dropped.
	/// </summary>
	internal void RaiseOnChange(object sender, System.EventArgs e)
	{
	    if( Change != null) Change(sender,e);
	}


	/// <summary>
	/// Handlers receive the same args object that the sink reads back afterwards, so changing
	/// e.keyAscii here changes the value returned to the COM control.
	/// </summary>
	internal void RaiseOnKeyPressEvent(object sender, _IxcTextEvents_KeyPressEvent e)
	{
	    if( KeyPressEvent != null) KeyPressEvent(sender, e);
	}


	/// <summary>
	/// Handlers may change the args, but the sink does not read key-up values back.
	/// </summary>
	internal void RaiseOnKeyUpEvent(object sender, _IxcTextEvents_KeyUpEvent e)
	{
	    if( KeyUpEvent != null) KeyUpEvent(sender, e);
	}


	internal void RaiseOnKeyDownEvent(object sender, _IxcTextEvents_KeyDownEvent e)
	{
	    if( KeyDownEvent != null) KeyDownEvent(sender, e);
	}


	internal void RaiseOnNotifyComposition(object sender, _IxcTextEvents_NotifyCompositionEvent e)
	{
	    if( NotifyComposition != null) NotifyComposition(sender, e);
	}

	}

/// <summary>
/// Argument for KeyPress. The field is public and writable, and the sink copies its final value
/// back into the COM ref parameter after handlers return.
/// </summary>
public class _IxcTextEvents_KeyPressEvent { public int keyAscii ; 
	public _IxcTextEvents_KeyPressEvent(int keyAscii )
	{ this.keyAscii = keyAscii ; }
 }


/// <summary>
/// Carries the key code and shift value exactly as the COM control reported them; both are copied
/// in and never read back.
/// </summary>
public class _IxcTextEvents_KeyUpEvent { public int keyCode ; public int shift ; 
	public _IxcTextEvents_KeyUpEvent(int keyCode, int shift )
	{ this.keyCode = keyCode ; this.shift = shift ; }
 }
/// <summary>
/// Same shape as the key-up args, used only for KeyDown.
/// </summary>
public class _IxcTextEvents_KeyDownEvent { public int keyCode ; public int shift ; 
	public _IxcTextEvents_KeyDownEvent(int keyCode, int shift )
	{ this.keyCode = keyCode ; this.shift = shift ; }
 }

/// <summary>
/// Holds the string passed by the COM NotifyComposition callback, unchanged.
/// </summary>
public class _IxcTextEvents_NotifyCompositionEvent { public string composition ; 
	public _IxcTextEvents_NotifyCompositionEvent(string composition )
	{ this.composition = composition ; }
 }
/// <summary>
/// Implements the COM event interface. Each callback wraps its arguments in an args object and
/// forwards it to the owning AxxcText, which is also passed as sender, so subscribers see the
/// wrapper rather than the COM object.
/// </summary>
public class AxxcTextEventMulticaster : XCTEXTPROJLib._IxcTextEvents {
	private AxxcText parent;
	public AxxcTextEventMulticaster( AxxcText parent)
	{
	    this.parent = parent;
	}

	/// <summary>
	/// Change carries no COM arguments, so a fresh empty EventArgs is made for each notification.
	/// </summary>
	public virtual void Change() {
	    System.EventArgs e = new System.EventArgs();
	    parent.RaiseOnChange(parent, e);
	}
	public virtual void KeyPress(ref int keyAscii) {
		_IxcTextEvents_KeyPressEvent e = new _IxcTextEvents_KeyPressEvent(keyAscii );
		parent.RaiseOnKeyPressEvent(parent, e);
		// keyAscii is a ref parameter, so the value left in e.keyAscii after handlers run goes
		// back to COM. A handler that sets it to 0 returns 0; with no handlers the original value
		// is returned unchanged.
		keyAscii = e.keyAscii;
	}
	/// <summary>
	/// KeyUp and KeyDown receive their values by value, so anything handlers change stays on the
	/// .NET side.
	/// </summary>
	public virtual void KeyUp(int keyCode , int shift) {
		_IxcTextEvents_KeyUpEvent e = new _IxcTextEvents_KeyUpEvent(keyCode,shift );
		parent.RaiseOnKeyUpEvent(parent, e);
	}
	public virtual void KeyDown(int keyCode , int shift) {
		_IxcTextEvents_KeyDownEvent e = new _IxcTextEvents_KeyDownEvent(keyCode,shift );
		parent.RaiseOnKeyDownEvent(parent, e);
	}
	/// <summary>
	/// The composition string is passed through without copying or checking for null.
	/// </summary>
	public virtual void NotifyComposition(string composition) {
		_IxcTextEvents_NotifyCompositionEvent e = new _IxcTextEvents_NotifyCompositionEvent(composition );
		parent.RaiseOnNotifyComposition(parent, e);
	}
}
/// <summary>
/// Handler delegates for the custom events; each takes the wrapper as sender and the matching args
/// class.
/// </summary>
public delegate void _IxcTextEvents_KeyDownEventHandler(object sender, _IxcTextEvents_KeyDownEvent e);
public delegate void _IxcTextEvents_KeyPressEventHandler(object sender, _IxcTextEvents_KeyPressEvent e);
public delegate void _IxcTextEvents_KeyUpEventHandler(object sender, _IxcTextEvents_KeyUpEvent e);
public delegate void _IxcTextEvents_NotifyCompositionEventHandler(object sender, _IxcTextEvents_NotifyCompositionEvent e);
}
