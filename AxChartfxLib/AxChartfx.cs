/*
 * Hosts an ActiveX charting control, identified by the class ID in its attributes, as a Windows
 * Forms control on the ActiveXHost.AxHost base class, and gives .NET code typed properties,
 * methods and events for it. AttachInterfaces casts the object from GetOcx to ChartfxLib._DChartfx
 * and stores it in ocx. CreateSink then connects an AxChartfxEventMulticaster to the control's
 * _DChartfxEvents connection point, so it depends on ocx already being set. COM events pass from
 * the control to the multicaster, then to the internal RaiseOn* methods, and from there to the
 * public events. Every property and method except Enabled checks ocx, throws
 * InvalidActiveXStateException when it is null, and otherwise forwards to the control, converting
 * OLE colours and IFontDisp fonts where the types differ. Indexed members of the control appear as
 * get_/set_ method pairs that take an Int16 index.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using Microsoft.Win32;
using AxHost = ActiveXHost.AxHost;


namespace AxChartfxLib
{
	/// <summary>
	/// Summary description for AxChartfx..
	/// </summary>
	[AxHost.ClsidAttribute("{8996b0a1-d7be-101b-8650-00aa003a5593}")]
	[System.ComponentModel.DesignTimeVisibleAttribute(true)]
	[System.ComponentModel.DefaultEventAttribute("LButtonDblClk")]
	public class AxChartfx : AxHost
	{
		/// <summary>
		/// Typed view of the hosted control. It stays null until AttachInterfaces succeeds, so
		/// every member below checks it first and throws InvalidActiveXStateException if it is
		/// still null.
		/// </summary>
		private ChartfxLib._DChartfx ocx;
		
		/// <summary>
		/// Receives the control's COM events and forwards them to the RaiseOn* methods, which fire
		/// the public events of this class.
		/// </summary>
		private AxChartfxLib.AxChartfxEventMulticaster eventMulticaster;
		/// <summary>
		/// Holds the connection-point link between the control and the multicaster. DetachSink
		/// disconnects it.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// Create a new AxChartfx..
		/// </summary>
		public AxChartfx() : 
			base("8996b0a1-d7be-101b-8650-00aa003a5593")
		{
			// AboutBox throws InvalidActiveXStateException if ocx is null, so the About box
			// delegate only works once the control has been created.
			SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
		}
		
		
		/// <summary>
		/// CreateSink
		/// </summary>
		protected override void CreateSink()
		{
			// Any failure here is swallowed. If the connection cannot be made, none of the public
			// events below will ever fire, and no exception is reported.
			try
			{
				// The multicaster must exist before the cookie is created, because the cookie
				// connects this exact instance as the event sink.
				eventMulticaster = new AxChartfxLib.AxChartfxEventMulticaster(this);
				// This uses ocx, so it depends on AttachInterfaces having already run. If ocx is
				// still null at this point, the catch below absorbs the failure.
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(ChartfxLib._DChartfxEvents));
			}
			catch(System.Exception)
			{
			}
		}

		/// <summary>
		/// DetachSink
		/// </summary>
		protected override void DetachSink()
		{
			// If CreateSink failed, cookie is null. The resulting exception is absorbed by the
			// catch, so detaching never throws.
			try
			{
				// Neither cookie nor eventMulticaster is cleared after the disconnect. A repeated
				// DetachSink therefore calls Disconnect again on the same cookie object, and any
				// exception from that is absorbed in the same way as the first.
				cookie.Disconnect();
			}
			catch(System.Exception)
			{
			}
		}
		
		
		/// <summary>
		/// AttachInterfaces
		/// </summary>
		protected override void AttachInterfaces()
		{
			// If GetOcx returns an object that does not implement _DChartfx, the cast fails and is
			// swallowed. ocx then stays null, and later member calls throw
			// InvalidActiveXStateException instead.
			try
			{
				// The explicit cast is what asks the COM object for the _DChartfx interface. When
				// it succeeds, ocx becomes the one reference that CreateSink and every property
				// and method in this class use from then on.
				this.ocx = (ChartfxLib._DChartfx) GetOcx();
			}
			catch(System.Exception)
			{
			}
		}
		
		
		/// <summary>
		/// Called by the event multicaster when the control raises the event. If no handler is
		/// subscribed, nothing happens. The sender is passed through unchanged. The other RaiseOn*
		/// methods below follow the same pattern.
		/// </summary>
		internal void RaiseOnLButtonDblClk(object sender, AxChartfxLib._DChartfxEvents_LButtonDblClkEvent e)
		{
			// Testing the event field for null means an event with no subscribers does nothing.
			// Invoking the multicast delegate calls each subscribed handler in the order it was
			// added, synchronously, on the thread that called this method.
			if (LButtonDblClk != null)
				LButtonDblClk(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds RButtonDown. The e argument is handed on exactly as the multicaster built it, and
		/// this class neither reads nor alters any of its fields.
		/// </summary>
		internal void RaiseOnRButtonDown(object sender, AxChartfxLib._DChartfxEvents_RButtonDownEvent e)
		{
			if (RButtonDown != null)
				RButtonDown(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ChangeValue. The data it carries is defined entirely by
		/// _DChartfxEvents_ChangeValueEvent and by whatever the multicaster put into it, because
		/// this method only relays it.
		/// </summary>
		internal void RaiseOnChangeValue(object sender, AxChartfxLib._DChartfxEvents_ChangeValueEvent e)
		{
			if (ChangeValue != null)
				ChangeValue(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ChangeString. An exception thrown by a handler is not caught here, so it
		/// propagates back into the multicaster's call.
		/// </summary>
		internal void RaiseOnChangeString(object sender, AxChartfxLib._DChartfxEvents_ChangeStringEvent e)
		{
			if (ChangeString != null)
				ChangeString(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ChangeColor. If several handlers are subscribed and one of them throws, the
		/// handlers after it in the invocation list are not called.
		/// </summary>
		internal void RaiseOnChangeColor(object sender, AxChartfxLib._DChartfxEvents_ChangeColorEvent e)
		{
			if (ChangeColor != null)
				ChangeColor(sender, e);
			return;
		}
		
		/// <summary>
		/// Destroy, ReadFile and ReadTemplateEvent carry no event data, so they use the plain
		/// EventHandler with EventArgs.
		/// </summary>
		internal void RaiseOnDestroy(object sender, System.EventArgs e)
		{
			// Feeds Destroy. It uses the standard EventHandler, so one handler method can serve
			// this event and any other EventHandler-typed event on the form.
			if (Destroy != null)
				Destroy(sender, e);
			return;
		}
		
		internal void RaiseOnReadFile(object sender, System.EventArgs e)
		{
			// Feeds ReadFile. The EventArgs from the multicaster are passed on unchanged, and no
			// EventArgs.Empty is substituted if e is null.
			if (ReadFile != null)
				ReadFile(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ChangePalette. A handler removed before the field is read here is not called, and
		/// a handler added later only sees later events.
		/// </summary>
		internal void RaiseOnChangePalette(object sender, AxChartfxLib._DChartfxEvents_ChangePaletteEvent e)
		{
			if (ChangePalette != null)
				ChangePalette(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ChangeFont. This method converts nothing, unlike the LeftFont-style properties,
		/// which turn IFontDisp into System.Drawing.Font.
		/// </summary>
		internal void RaiseOnChangeFont(object sender, AxChartfxLib._DChartfxEvents_ChangeFontEvent e)
		{
			if (ChangeFont != null)
				ChangeFont(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ReadTemplateEvent. An event named ReadTemplate would clash with the ReadTemplate
		/// method, because C# does not allow an event and a method in the same class to share a
		/// name.
		/// </summary>
		internal void RaiseOnReadTemplateEvent(object sender, System.EventArgs e)
		{
			if (ReadTemplateEvent != null)
				ReadTemplateEvent(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ChangePattern. Like every RaiseOn* method it is internal, so only code in the same
		/// assembly, such as the multicaster, can fire the public event.
		/// </summary>
		internal void RaiseOnChangePattern(object sender, AxChartfxLib._DChartfxEvents_ChangePatternEvent e)
		{
			if (ChangePattern != null)
				ChangePattern(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ChangePattPal. Each RaiseOn* method fires only its own public event, so
		/// subscribers to ChangePattern do not see these calls.
		/// </summary>
		internal void RaiseOnChangePattPal(object sender, AxChartfxLib._DChartfxEvents_ChangePattPalEvent e)
		{
			if (ChangePattPal != null)
				ChangePattPal(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds Menu. Handlers run inside the call that arrives from the multicaster, so long work
		/// in a handler delays that call's return.
		/// </summary>
		internal void RaiseOnMenu(object sender, AxChartfxLib._DChartfxEvents_MenuEvent e)
		{
			if (Menu != null)
				Menu(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds ChangeType. The ChartType and Type properties are neither read nor changed here;
		/// this method only relays the event.
		/// </summary>
		internal void RaiseOnChangeType(object sender, AxChartfxLib._DChartfxEvents_ChangeTypeEvent e)
		{
			if (ChangeType != null)
				ChangeType(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds UserScroll. Like the other relays, it runs on whatever thread the multicaster
		/// calls it on, and nothing here marshals the call to the UI thread.
		/// </summary>
		internal void RaiseOnUserScroll(object sender, AxChartfxLib._DChartfxEvents_UserScrollEvent e)
		{
			if (UserScroll != null)
				UserScroll(sender, e);
			return;
		}
		
		/// <summary>
		/// Feeds GetLegend. With no subscriber the method returns at once, and e is left exactly as
		/// the multicaster passed it.
		/// </summary>
		internal void RaiseOnGetLegend(object sender, AxChartfxLib._DChartfxEvents_GetLegendEvent e)
		{
			if (GetLegend != null)
				GetLegend(sender, e);
			return;
		}
		
		/// <summary>
		/// LButtonDblClk 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_LButtonDblClkEventHandler LButtonDblClk;
		
		/// <summary>
		/// RButtonDown 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_RButtonDownEventHandler RButtonDown;
		
		/// <summary>
		/// ChangeValue 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_ChangeValueEventHandler ChangeValue;
		
		/// <summary>
		/// ChangeString 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_ChangeStringEventHandler ChangeString;
		
		/// <summary>
		/// ChangeColor 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_ChangeColorEventHandler ChangeColor;
		
		/// <summary>
		/// Destroy 
		/// </summary>
		public event System.EventHandler Destroy;
		
		/// <summary>
		/// ReadFile 
		/// </summary>
		public event System.EventHandler ReadFile;
		
		/// <summary>
		/// ChangePalette 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_ChangePaletteEventHandler ChangePalette;
		
		/// <summary>
		/// ChangeFont 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_ChangeFontEventHandler ChangeFont;
		
		/// <summary>
		/// ReadTemplateEvent 
		/// </summary>
		public event System.EventHandler ReadTemplateEvent;
		
		/// <summary>
		/// ChangePattern 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_ChangePatternEventHandler ChangePattern;
		
		/// <summary>
		/// ChangePattPal 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_ChangePattPalEventHandler ChangePattPal;
		
		/// <summary>
		/// Menu 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_MenuEventHandler Menu;
		
		/// <summary>
		/// ChangeType 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_ChangeTypeEventHandler ChangeType;
		
		/// <summary>
		/// UserScroll 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_UserScrollEventHandler UserScroll;
		
		/// <summary>
		/// GetLegend 
		/// </summary>
		public event AxChartfxLib._DChartfxEvents_GetLegendEventHandler GetLegend;
		
		/// <summary>
		/// DesignDraw 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(4)]
		public virtual System.Int16 DesignDraw
		{
			// All property accessors below forward straight to the control. Values are not checked
			// or cached here, so any range rules come from the control itself. Each property is
			// hidden from designer serialization, so it must be set in code at run time rather
			// than stored by the form designer.
			get
			{
				// The null test comes before any use of ocx. A call made before AttachInterfaces
				// succeeds, or after its cast failed, therefore gives InvalidActiveXStateException
				// rather than a NullReferenceException.
				if (ocx == null)
				{
					// The exception reports the name string and the PropertyGet kind. Renaming
					// this property therefore means changing the string as well, or the message
					// will name the old member.
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DesignDraw", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DesignDraw;
			}
			set
			{
				if (ocx == null)
				{
					// PropertySet here, against PropertyGet in the getter, lets the exception show
					// whether a read or a write was attempted. Every other property in this class
					// follows the same split.
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DesignDraw", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.DesignDraw = value;
			}
		}
		
		/// <summary>
		/// ThisSerie 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1)]
		public virtual System.Int16 ThisSerie
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisSerie", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// ThisSerie and ThisPoint are Int16, so only indices from -32768 to 32767 can be
				// passed through this wrapper.
				return ocx.ThisSerie;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisSerie", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ThisSerie = value;
			}
		}
		
		/// <summary>
		/// ThisPoint 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(2)]
		public virtual System.Int16 ThisPoint
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisPoint", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// ThisPoint and ThisSerie are separate COM properties. Each accessor here touches
				// only the property it names, and this class keeps no link between the two.
				return ocx.ThisPoint;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisPoint", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ThisPoint = value;
			}
		}
		
		/// <summary>
		/// AutoInvalidate 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(3)]
		public virtual bool AutoInvalidate
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoInvalidate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The bool is forwarded as it is. The wrapper itself starts no repaint when it
				// changes, so any redrawing comes from the control.
				return ocx.AutoInvalidate;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoInvalidate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.AutoInvalidate = value;
			}
		}
		
		/// <summary>
		/// Type 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(5)]
		public virtual System.Int32 Type
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Type", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Type is an Int32, not an Int16 like most numeric properties here, so values up
				// to 2147483647 pass without a cast. Style, Angles3D, CustTool and ReturnValue are
				// Int32 as well.
				return ocx.Type;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Type", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Type = value;
			}
		}
		
		/// <summary>
		/// Style 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(6)]
		public virtual System.Int32 Style
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Style", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Because Style is Int32, a value such as 65536 (0x10000) fits here, but it would
				// overflow any Int16 property in this class.
				return ocx.Style;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Style", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Style = value;
			}
		}
		
		/// <summary>
		/// NSeries 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(7)]
		public virtual System.Int16 NSeries
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NSeries", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// A caller holding an int must cast it to Int16 before assigning it. In an
				// unchecked context (short)40000 wraps to -25536, and that wrapped value is what
				// the control receives.
				return ocx.NSeries;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NSeries", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.NSeries = value;
			}
		}
		
		/// <summary>
		/// NValues 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(8)]
		public virtual System.Int16 NValues
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NValues", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// NValues has the same Int16 range as NSeries, so the largest value that can be
				// written through this wrapper is 32767.
				return ocx.NValues;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NValues", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.NValues = value;
			}
		}
		
		/// <summary>
		/// ThisColor 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(9)]
		[ComAliasName("System.UInt32")]
		public virtual Color ThisColor
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The control stores colours as OLE colour values, which are uint. AxHost converts
				// in both directions. For example, Color.Red becomes 255 (0x0000FF) because OLE
				// colours put red in the lowest byte.
				return AxHost.GetColorFromOleColor(ocx.ThisColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Every Color property converts on both the get and the set path, so callers work
				// only with System.Drawing.Color and never see the uint the control stores. The
				// indexed colour setters further down do not convert in this way.
				ocx.ThisColor = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// ThisBkColor 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(10)]
		[ComAliasName("System.UInt32")]
		public virtual Color ThisBkColor
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisBkColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// In OLE colour order a stored value of 0x0080FF (33023) reads as red 0xFF, green
				// 0x80 and blue 0x00.
				return AxHost.GetColorFromOleColor(ocx.ThisBkColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisBkColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ThisBkColor = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// LeftGap 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(11)]
		public virtual System.Int16 LeftGap
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LeftGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// LeftGap, RightGap, TopGap and BottomGap are four independent Int16 properties.
				// Each setter writes only the one it names, so changing all four takes four
				// separate COM calls.
				return ocx.LeftGap;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LeftGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.LeftGap = value;
			}
		}
		
		/// <summary>
		/// RightGap 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(12)]
		public virtual System.Int16 RightGap
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RightGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RightGap;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RightGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RightGap = value;
			}
		}
		
		/// <summary>
		/// TopGap 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(13)]
		public virtual System.Int16 TopGap
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TopGap;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.TopGap = value;
			}
		}
		
		/// <summary>
		/// BottomGap 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(14)]
		public virtual System.Int16 BottomGap
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BottomGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.BottomGap;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BottomGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.BottomGap = value;
			}
		}
		
		/// <summary>
		/// Decimals 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(15)]
		public virtual System.Int16 Decimals
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Decimals", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Decimals is a single Int16 here. The per-index get_DecimalsNum and
				// set_DecimalsNum further down are separate members, and nothing in this class
				// keeps them in step.
				return ocx.Decimals;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Decimals", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Decimals = value;
			}
		}
		
		/// <summary>
		/// PointType 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(16)]
		public virtual System.Int16 PointType
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PointType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PointType;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PointType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.PointType = value;
			}
		}
		
		/// <summary>
		/// Scheme 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(17)]
		public virtual System.Int16 Scheme
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Scheme", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Scheme;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Scheme", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Scheme = value;
			}
		}
		
		/// <summary>
		/// Stacked 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(18)]
		public virtual System.Int16 Stacked
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Stacked", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Stacked, like Grid, is an Int16 rather than a bool, so values other than 0 and 1
				// can be written. What each value means is defined by the control.
				return ocx.Stacked;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Stacked", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Stacked = value;
			}
		}
		
		/// <summary>
		/// Grid 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(19)]
		public virtual System.Int16 Grid
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Grid", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Grid;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Grid", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Grid = value;
			}
		}
		
		/// <summary>
		/// WallWidth 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(20)]
		public virtual System.Int16 WallWidth
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WallWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.WallWidth;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WallWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.WallWidth = value;
			}
		}
		
		/// <summary>
		/// BarHorzGap 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(21)]
		public virtual System.Int16 BarHorzGap
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarHorzGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.BarHorzGap;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarHorzGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.BarHorzGap = value;
			}
		}
		
		/// <summary>
		/// View3D 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(22)]
		public virtual bool View3D
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("View3D", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// View3D (DispId 22) and Chart3D (DispId 43) are separate bool properties, and
				// setting one of them here does not write the other.
				return ocx.View3D;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("View3D", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.View3D = value;
			}
		}
		
		/// <summary>
		/// Angles3D 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(23)]
		public virtual System.Int32 Angles3D
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Angles3D", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The whole Int32 goes to the control in one call. This wrapper offers no separate
				// accessors for any part of the value.
				return ocx.Angles3D;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Angles3D", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Angles3D = value;
			}
		}
		
		/// <summary>
		/// PixFactor 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(24)]
		public virtual System.Int16 PixFactor
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PixFactor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PixFactor;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PixFactor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.PixFactor = value;
			}
		}
		
		/// <summary>
		/// LineWidth 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(25)]
		public virtual System.Int16 LineWidth
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// LineWidth, LineStyle, LineColor and LineBkColor are each written in their own
				// COM call. Setting all four therefore passes through states in which some hold
				// new values and some still hold old ones.
				return ocx.LineWidth;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.LineWidth = value;
			}
		}
		
		/// <summary>
		/// LineStyle 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(26)]
		public virtual System.Int16 LineStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.LineStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.LineStyle = value;
			}
		}
		
		/// <summary>
		/// LineColor 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(27)]
		[ComAliasName("System.UInt32")]
		public virtual Color LineColor
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return AxHost.GetColorFromOleColor(ocx.LineColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.LineColor = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// LineBkColor 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(28)]
		[ComAliasName("System.UInt32")]
		public virtual Color LineBkColor
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineBkColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return AxHost.GetColorFromOleColor(ocx.LineBkColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineBkColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.LineBkColor = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// FixedWidth 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(29)]
		public virtual System.Int16 FixedWidth
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The Fixed* members (width, style, colour, background colour, gap and font) are
				// forwarded in the same way as the Line* ones. The indexed get_FixLeg and
				// set_FixLeg further down are separate members.
				return ocx.FixedWidth;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FixedWidth = value;
			}
		}
		
		/// <summary>
		/// FixedStyle 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(30)]
		public virtual System.Int16 FixedStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FixedStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FixedStyle = value;
			}
		}
		
		/// <summary>
		/// FixedColor 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(31)]
		[ComAliasName("System.UInt32")]
		public virtual Color FixedColor
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return AxHost.GetColorFromOleColor(ocx.FixedColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FixedColor = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// FixedBkColor 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(32)]
		[ComAliasName("System.UInt32")]
		public virtual Color FixedBkColor
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedBkColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return AxHost.GetColorFromOleColor(ocx.FixedBkColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedBkColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FixedBkColor = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// FixedGap 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(33)]
		public virtual System.Int16 FixedGap
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FixedGap;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FixedGap = value;
			}
		}
		
		/// <summary>
		/// RGBBarHorz 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(34)]
		[ComAliasName("System.UInt32")]
		public virtual Color RGBBarHorz
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RGBBarHorz", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Despite the RGB prefix, RGBBarHorz, RGBBk, RGB2DBk and RGB3DBk all hand out
				// Color values, not packed integers, and the getter converts from the control's
				// uint.
				return AxHost.GetColorFromOleColor(ocx.RGBBarHorz);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RGBBarHorz", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RGBBarHorz = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// RGBBk 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(35)]
		[ComAliasName("System.UInt32")]
		public virtual Color RGBBk
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RGBBk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return AxHost.GetColorFromOleColor(ocx.RGBBk);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RGBBk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RGBBk = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// RGB2DBk 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(36)]
		[ComAliasName("System.UInt32")]
		public virtual Color RGB2DBk
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RGB2DBk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return AxHost.GetColorFromOleColor(ocx.RGB2DBk);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RGB2DBk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RGB2DBk = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// RGB3DBk 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(37)]
		[ComAliasName("System.UInt32")]
		public virtual Color RGB3DBk
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RGB3DBk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return AxHost.GetColorFromOleColor(ocx.RGB3DBk);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RGB3DBk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RGB3DBk = AxHost.GetOleColorFromColor(value);
			}
		}
		
		/// <summary>
		/// ShowStatus 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(38)]
		public virtual bool ShowStatus
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// ShowStatus is only a bool. The status items themselves are set up through
				// SetStatusItem and get_StatusText/set_StatusText, which this property does not
				// touch.
				return ocx.ShowStatus;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ShowStatus = value;
			}
		}
		
		/// <summary>
		/// HText 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(39)]
		public virtual string HText
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The string is returned as the control gives it. HText is not tied to any Text
				// property of the base class in this code.
				return ocx.HText;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.HText = value;
			}
		}
		
		/// <summary>
		/// ChartStatus 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(40)]
		public virtual System.Int16 ChartStatus
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChartStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ChartStatus;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChartStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ChartStatus = value;
			}
		}
		
		/// <summary>
		/// Edit 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(41)]
		public virtual System.Int16 Edit
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Edit", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Edit;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Edit", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Edit = value;
			}
		}
		
		/// <summary>
		/// ChartType 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(42)]
		public virtual System.Int16 ChartType
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChartType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// ChartType (Int16, DispId 42) and Type (Int32, DispId 5) are separate properties
				// on the control. The wrapper neither converts between them nor keeps them in
				// step.
				return ocx.ChartType;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChartType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ChartType = value;
			}
		}
		
		/// <summary>
		/// Chart3D 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(43)]
		public virtual bool Chart3D
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Chart3D", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Chart3D;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Chart3D", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Chart3D = value;
			}
		}
		
		/// <summary>
		/// ToolBar 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(44)]
		public virtual bool ToolBar
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ToolBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// ToolBar, PaletteBar and PatternBar are three separate bool flags, and each one
				// is written in its own COM call.
				return ocx.ToolBar;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ToolBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ToolBar = value;
			}
		}
		
		/// <summary>
		/// PaletteBar 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(45)]
		public virtual bool PaletteBar
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaletteBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PaletteBar;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaletteBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.PaletteBar = value;
			}
		}
		
		/// <summary>
		/// PatternBar 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(46)]
		public virtual bool PatternBar
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PatternBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PatternBar;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PatternBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.PatternBar = value;
			}
		}
		
		/// <summary>
		/// CustTool 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(47)]
		public virtual System.Int32 CustTool
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CustTool", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CustTool;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CustTool", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.CustTool = value;
			}
		}
		
		/// <summary>
		/// ReturnValue 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(48)]
		public virtual System.Int32 ReturnValue
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReturnValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// ReturnValue is a settable Int32 property, distinct from the Int32 results that
				// the methods below return. None of those methods reads or writes it.
				return ocx.ReturnValue;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReturnValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ReturnValue = value;
			}
		}
		
		/// <summary>
		/// AutoIncrement 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(49)]
		public virtual bool AutoIncrement
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoIncrement", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The bool is forwarded as it is, and no code in this class changes any other
				// property when AutoIncrement is set.
				return ocx.AutoIncrement;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoIncrement", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.AutoIncrement = value;
			}
		}
		
		/// <summary>
		/// ThisValue 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(50)]
		public virtual double ThisValue
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// ThisValue is the only scalar property in this class that is a double, so it is
				// the only one that takes fractional values. get_Value and set_Value carry doubles
				// per index.
				return ocx.ThisValue;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThisValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ThisValue = value;
			}
		}
		
		/// <summary>
		/// VertGridGap 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(51)]
		public virtual System.Int16 VertGridGap
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VertGridGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.VertGridGap;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VertGridGap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.VertGridGap = value;
			}
		}
		
		/// <summary>
		/// XLegType 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(52)]
		public virtual System.Int16 XLegType
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("XLegType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// XLegType and ConstType are Int16 codes whose meanings are defined by the
				// control. No mapping to an enum is done, so callers read and write raw numbers.
				return ocx.XLegType;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("XLegType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.XLegType = value;
			}
		}
		
		/// <summary>
		/// ConstType 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(53)]
		public virtual System.Int16 ConstType
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConstType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ConstType;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConstType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ConstType = value;
			}
		}
		
		/// <summary>
		/// LeftFont 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(54)]
		[ComAliasName("stdole.IFontDisp")]
		public virtual System.Drawing.Font LeftFont
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LeftFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The control exposes fonts as IFontDisp. AxHost converts between that and
				// System.Drawing.Font on every get and set, so each read returns a Font converted
				// from the control's current font.
				return (Font)GetFontFromIFont(ocx.LeftFont);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LeftFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The Font passed in is converted to an IFontDisp before the control sees it.
				// Later changes to the Font object do not update the chart unless the property is
				// set again.
				ocx.LeftFont = (stdole.IFontDisp)GetIFontFromFont(value);
			}
		}
		
		/// <summary>
		/// RightFont 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(55)]
		[ComAliasName("stdole.IFontDisp")]
		public virtual System.Drawing.Font RightFont
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RightFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Each get goes through GetFontFromIFont again, so two reads may return different
				// Font objects even when nothing has changed. Compare fonts by their values,
				// because == on Font compares references.
				return (Font)GetFontFromIFont(ocx.RightFont);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RightFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RightFont = (stdole.IFontDisp)GetIFontFromFont(value);
			}
		}
		
		/// <summary>
		/// TopFont 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(56)]
		[ComAliasName("stdole.IFontDisp")]
		public virtual System.Drawing.Font TopFont
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The cast to Font throws InvalidCastException if GetFontFromIFont returns an
				// object of another type, and a null result passes through the cast as null.
				return (Font)GetFontFromIFont(ocx.TopFont);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.TopFont = (stdole.IFontDisp)GetIFontFromFont(value);
			}
		}
		
		/// <summary>
		/// BottomFont 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(57)]
		[ComAliasName("stdole.IFontDisp")]
		public virtual System.Drawing.Font BottomFont
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BottomFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (Font)GetFontFromIFont(ocx.BottomFont);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BottomFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The cast to stdole.IFontDisp applies the same rule to the result of
				// GetIFontFromFont: a wrong type throws, and null passes through.
				ocx.BottomFont = (stdole.IFontDisp)GetIFontFromFont(value);
			}
		}
		
		/// <summary>
		/// XLegFont 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(58)]
		[ComAliasName("stdole.IFontDisp")]
		public virtual System.Drawing.Font XLegFont
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("XLegFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// XLegFont and YLegFont are separate from the Left, Right, Top and Bottom fonts.
				// Setting one font property never touches another in this wrapper.
				return (Font)GetFontFromIFont(ocx.XLegFont);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("XLegFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.XLegFont = (stdole.IFontDisp)GetIFontFromFont(value);
			}
		}
		
		/// <summary>
		/// YLegFont 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(59)]
		[ComAliasName("stdole.IFontDisp")]
		public virtual System.Drawing.Font YLegFont
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("YLegFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (Font)GetFontFromIFont(ocx.YLegFont);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("YLegFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.YLegFont = (stdole.IFontDisp)GetIFontFromFont(value);
			}
		}
		
		/// <summary>
		/// FixedFont 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(60)]
		[ComAliasName("stdole.IFontDisp")]
		public virtual System.Drawing.Font FixedFont
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (Font)GetFontFromIFont(ocx.FixedFont);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FixedFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FixedFont = (stdole.IFontDisp)GetIFontFromFont(value);
			}
		}
		
		/// <summary>
		/// LegendFont 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(61)]
		[ComAliasName("stdole.IFontDisp")]
		public virtual System.Drawing.Font LegendFont
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LegendFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return (Font)GetFontFromIFont(ocx.LegendFont);
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LegendFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.LegendFont = (stdole.IFontDisp)GetIFontFromFont(value);
			}
		}
		
		/// <summary>
		/// LegendWidth 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(62)]
		public virtual System.Int16 LegendWidth
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LegendWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// LegendWidth is a plain Int16 and is not computed from LegendFont or from any
				// other property here.
				return ocx.LegendWidth;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LegendWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.LegendWidth = value;
			}
		}
		
		/// <summary>
		/// Enabled 
		/// </summary>
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-514)]
		public override bool Enabled
		{
			// DispId -514 is the standard COM Enabled property, and it overrides Control.Enabled.
			get
			{
				// Until the control exists and its properties are valid, the value comes from the
				// base Control. This lets designer code and early code read Enabled safely.
				if (ocx != null && PropsValid())
				{
					// PropsValid is a check in the base class. Both it and a non-null ocx must
					// hold before the getter asks the control; otherwise it never makes a COM
					// call.
					return ocx.Enabled;
				}
				else
				{
					// base.Enabled holds whatever the setter last stored, so a value assigned
					// before the control existed reads back unchanged until the getter switches to
					// the control.
					return base.Enabled;
				}
			}
			set
			{
				// The base value is set first, so it is kept even if the control has not been
				// created yet. The control is only updated if it already exists.
				base.Enabled = value;
				// Unlike every other setter in this class, a missing control is not an error here,
				// and no InvalidActiveXStateException is thrown.
				if (ocx != null)
				{
					// The setter does not check PropsValid. The control can therefore be written
					// at a point where the getter would still read base.Enabled.
					ocx.Enabled = value;
				}
			}
		}
		
		/// <summary>
		/// hWnd 
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-515)]
		[ComAliasName("System.Int32")]
		public virtual int hWnd
		{
			// DispId -515 is the standard COM hWnd property. The window handle is exposed as a
			// 32-bit int.
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hWnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Browsable(false) keeps hWnd out of the property grid. The int is read from the
				// control on every get and is not stored here.
				return ocx.hWnd;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hWnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.hWnd = value;
			}
		}
		
		/// <summary>
		/// BorderStyle 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-504)]
		public virtual System.Int16 BorderStyle
		{
			// DispId -504 is the standard COM BorderStyle property. This Int16 value hides the
			// inherited member of the same name rather than overriding it.
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Because this value is an Int16, assigning a number held in an int or an enum
				// needs an explicit cast to short, and the control receives that short as it is.
				return ocx.BorderStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.BorderStyle = value;
			}
		}
		
		/// <summary>
		/// hCtlWnd 
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(63)]
		public virtual System.Int32 hCtlWnd
		{
			get
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hCtlWnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// hCtlWnd has its own DispId (63) and is separate from hWnd (-515). Nothing in
				// this class relates the two values.
				return ocx.hCtlWnd;
			}
			set
			{
				if (ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hCtlWnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.hCtlWnd = value;
			}
		}

		/// <summary>
		/// The file name is passed to the control unchanged. The Int32 result is the control's own
		/// status code and is not interpreted here. ReadTemplate, ImportFile and ExportFile follow
		/// the same rule.
		/// </summary>
		public virtual System.Int32 WriteTemplate(string lpszNewValue)
		{
			// MethodInvoke, rather than PropertyGet or PropertySet, marks the failed member as a
			// method call in the exception message.
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteTemplate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The COM call is synchronous, so the caller waits until the control has finished with
			// the file before this Int32 is returned.
			System.Int32 dummyResult = ocx.WriteTemplate(lpszNewValue);
			return dummyResult;
		}

		public virtual System.Int32 ReadTemplate(string lpszNewValue)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadTemplate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Nothing in this method raises ReadTemplateEvent. The only code in this class that
			// raises that event is RaiseOnReadTemplateEvent.
			System.Int32 dummyResult = ocx.ReadTemplate(lpszNewValue);
			return dummyResult;
		}

		public virtual System.Int32 CopyData()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CopyData", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// CopyData and CopyBitmap pass no arguments. Each forwards only the call and returns
			// the control's Int32 unchanged.
			System.Int32 dummyResult = ocx.CopyData();
			return dummyResult;
		}

		public virtual System.Int32 CopyBitmap()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CopyBitmap", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int32 dummyResult = ocx.CopyBitmap();
			return dummyResult;
		}

		/// <summary>
		/// This hides Control.Refresh and only asks the control to refresh. It throws if the
		/// control does not exist yet, unlike Control.Refresh.
		/// </summary>
		public virtual void Refresh()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Refresh", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Refresh hides the base method rather than overriding it, so code that holds this
			// object through a base-class reference calls the base Refresh and never reaches this
			// COM call.
			ocx.Refresh();
		}
		
		
		/// <summary>
		/// Also reached through the delegate registered in the constructor.
		/// </summary>
		public virtual void AboutBox()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.AboutBox();
		}

		/// <summary>
		/// Indexed properties of the control are exposed as get_/set_ method pairs because C#
		/// properties cannot take arguments. The index is Int16, so it is limited to -32768 through
		/// 32767.
		/// </summary>
		public virtual string get_YLeg(System.Int16 index)
		{
			if (ocx == null)
			{
				// Indexed accessors report MethodInvoke, not PropertyGet, because they are methods
				// on this class. The exception message therefore names get_YLeg.
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_YLeg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The string is returned exactly as the control gives it; nothing here trims it or
			// supplies a default.
			string dummyResult = ocx.get_YLeg(index);
			return dummyResult;
		}

		public virtual void set_YLeg(System.Int16 index, string param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_YLeg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// index comes first and the text second, matching the interop call. Because the two
			// types differ, swapping them would not compile.
			ocx.set_YLeg(index, param0);
		}

		public virtual string get_KeySer(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_KeySer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// KeySer, KeyLeg, SerLeg, YLeg, Legend, Title and FixLeg are separate indexed string
			// members, and none of them is derived from another in this class.
			string dummyResult = ocx.get_KeySer(index);
			return dummyResult;
		}

		public virtual void set_KeySer(System.Int16 index, string param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_KeySer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_KeySer(index, param0);
		}

		public virtual string get_StatusText(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_StatusText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// StatusText uses the same Int16 index type as the index argument of SetStatusItem.
			// The wrapper does not check that an item at that index has been set up.
			string dummyResult = ocx.get_StatusText(index);
			return dummyResult;
		}

		public virtual void set_StatusText(System.Int16 index, string param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_StatusText", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_StatusText(index, param0);
		}

		public virtual Color get_RGBFont(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_RGBFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The getter converts the OLE colour to a Color, but the setter below takes a raw
			// uint. A caller must therefore convert a Color first, for example with
			// ColorTranslator.ToOle, which gives 255 for Color.Red. The same applies to
			// set_ItemColor, set_Color and set_BkColor.
			uint tempResult = ocx.get_RGBFont(index);
			return AxHost.GetColorFromOleColor(tempResult);
		}

		/// <summary>
		/// param0 is passed to the control exactly as given, with no conversion. It must already be
		/// an OLE colour value.
		/// </summary>
		public virtual void set_RGBFont(System.Int16 index, uint param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_RGBFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// For example, 0xFF0000 (16711680) is pure blue in OLE order. A value written out of
			// habit as 0xRRGGBB therefore has red and blue in swapped places.
			ocx.set_RGBFont(index, param0);
		}

		public virtual System.Int16 get_HFont(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_HFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Unlike LeftFont and the other Font properties, HFont is a plain Int16 with no
			// IFontDisp or Font conversion. get_Fonts and set_Fonts likewise pass an Int32 as it
			// is.
			System.Int16 dummyResult = ocx.get_HFont(index);
			return dummyResult;
		}

		public virtual void set_HFont(System.Int16 index, System.Int16 param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_HFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_HFont(index, param0);
		}

		public virtual System.Int16 get_ItemWidth(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_ItemWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// ItemWidth, ItemStyle and ItemColor are indexed members. This class keeps no link
			// between them and the single-valued LineWidth, LineStyle and LineColor.
			System.Int16 dummyResult = ocx.get_ItemWidth(index);
			return dummyResult;
		}

		public virtual void set_ItemWidth(System.Int16 index, System.Int16 param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_ItemWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_ItemWidth(index, param0);
		}

		public virtual System.Int16 get_ItemStyle(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_ItemStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int16 dummyResult = ocx.get_ItemStyle(index);
			return dummyResult;
		}

		public virtual void set_ItemStyle(System.Int16 index, System.Int16 param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_ItemStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_ItemStyle(index, param0);
		}

		public virtual Color get_ItemColor(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_ItemColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			uint tempResult = ocx.get_ItemColor(index);
			// To write back an entry that was read as Color.FromArgb(0x12, 0x34, 0x56), the caller
			// must pass 5649426 (0x563412) to set_ItemColor, because the blue byte sits highest.
			return AxHost.GetColorFromOleColor(tempResult);
		}

		public virtual void set_ItemColor(System.Int16 index, uint param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_ItemColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_ItemColor(index, param0);
		}

		public virtual System.Int16 get_DecimalsNum(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_DecimalsNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int16 dummyResult = ocx.get_DecimalsNum(index);
			return dummyResult;
		}

		public virtual void set_DecimalsNum(System.Int16 index, System.Int16 param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_DecimalsNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_DecimalsNum(index, param0);
		}

		/// <summary>
		/// The nType, n1 and n2 arguments are passed through unchanged. Their meaning and valid
		/// values are defined by the control.
		/// </summary>
		public virtual System.Int32 OpenDataEx(System.Int16 nType, System.Int32 n1, System.Int32 n2)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenDataEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int32 dummyResult = ocx.OpenDataEx(nType, n1, n2);
			return dummyResult;
		}

		public virtual bool CloseData(System.Int16 nType)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseData", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The wrapper keeps no record of OpenDataEx calls. CloseData can therefore be called
			// without a prior open, or with a different nType, and the bool result is the
			// control's answer.
			bool dummyResult = ocx.CloseData(nType);
			return dummyResult;
		}

		public virtual System.Int32 DblClk(System.Int16 nType, System.Int32 lExtra)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DblClk", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Calling DblClk does not raise LButtonDblClk in this class; that event is fired only
			// by RaiseOnLButtonDblClk.
			System.Int32 dummyResult = ocx.DblClk(nType, lExtra);
			return dummyResult;
		}

		public virtual System.Int32 RigClk(System.Int16 nType, System.Int32 lExtra)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RigClk", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Likewise, RigClk does not raise RButtonDown here. nType and lExtra are forwarded as
			// they are given.
			System.Int32 dummyResult = ocx.RigClk(nType, lExtra);
			return dummyResult;
		}

		/// <summary>
		/// lpStatus is an Int32 passed through as a plain value. This wrapper does not marshal
		/// anything it may point to.
		/// </summary>
		public virtual System.Int32 Status(System.Int16 nItems, System.Int32 lpStatus)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Status", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int32 dummyResult = ocx.Status(nItems, lpStatus);
			return dummyResult;
		}
		
		/// <summary>
		/// This hides Form-like ShowDialog names only by coincidence. It forwards nDialog and
		/// lExtra to the control and returns the control's Int32 result.
		/// </summary>
		public virtual System.Int32 ShowDialog(System.Int16 nDialog, System.Int32 lExtra)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowDialog", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int32 dummyResult = ocx.ShowDialog(nDialog, lExtra);
			return dummyResult;
		}
		
		public virtual System.Int32 PrintIt()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintIt", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int32 dummyResult = ocx.PrintIt();
			return dummyResult;
		}

		/// <summary>
		/// This hides ScrollableControl-style naming only by name. wParam and lParam are forwarded
		/// unchanged.
		/// </summary>
		public virtual System.Int32 Scroll(System.Int32 wParam, System.Int32 lParam)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Scroll", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// UserScroll is not raised by this method; the only code in this class that fires it
			// is RaiseOnUserScroll.
			System.Int32 dummyResult = ocx.Scroll(wParam, lParam);
			return dummyResult;
		}
		
		public virtual System.Int32 SetStatusItem(System.Int16 index, bool bText, System.Int16 nID, bool bFrame, System.Int16 nWidth, System.Int16 nMin, System.Int16 nDesp, System.Int32 dwStyle)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetStatusItem", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The eight arguments are passed in the exact order of the interop signature. nWidth,
			// nMin and nDesp are adjacent Int16 values, so swapping them still compiles and passes
			// the wrong values to the control.
			System.Int32 dummyResult = ocx.SetStatusItem(index, bText, nID, bFrame, nWidth, nMin, nDesp, dwStyle);
			return dummyResult;
		}

		/// <summary>
		/// hDC and the rectangle are passed to the control as they are. The edges are Int16, so
		/// coordinates outside -32768 to 32767 cannot be expressed.
		/// </summary>
		public virtual System.Int32 Paint(System.Int32 hDC, System.Int16 nLeft, System.Int16 nTop, System.Int16 nRight, System.Int16 nBottom, System.Int16 wAction, System.Int32 lps)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Paint", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// For example, a right edge of 33000 cannot be passed, because (short)33000 in an
			// unchecked context is -32536. hDC and lps are Int32 values handed over unchanged.
			System.Int32 dummyResult = ocx.Paint(hDC, nLeft, nTop, nRight, nBottom, wAction, lps);
			return dummyResult;
		}

		/// <summary>
		/// Unlike the indexed colour setters, rgb here is a raw OLE colour uint. No conversion from
		/// Color is done.
		/// </summary>
		public virtual System.Int32 SetStripe(System.Int16 index, double dMin, double dMax, uint rgb)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetStripe", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// dMin and dMax are not ordered or compared here, so a call with dMin above dMax
			// reaches the control exactly as given.
			System.Int32 dummyResult = ocx.SetStripe(index, dMin, dMax, rgb);
			return dummyResult;
		}

		public virtual System.Int32 Language(string sResource)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Language", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// sResource is passed through as it is. The Int32 result is not checked here, so a
			// caller that needs to detect failure must inspect it.
			System.Int32 dummyResult = ocx.Language(sResource);
			return dummyResult;
		}

		public virtual System.Int32 ExportFile(string lpszNewValue)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExportFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int32 dummyResult = ocx.ExportFile(lpszNewValue);
			return dummyResult;
		}

		public virtual System.Int32 ImportFile(string lpszNewValue)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImportFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// ImportFile and ExportFile are separate from ReadTemplate and WriteTemplate. Each
			// takes its own file name, and none of them calls another.
			System.Int32 dummyResult = ocx.ImportFile(lpszNewValue);
			return dummyResult;
		}

		public virtual double get_Value(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Value", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The cast makes the return type double whatever the interop signature returns.
			// get_XValue, get_IniValue, get_Const and get_Adm do the same.
			double dummyResult = (double)ocx.get_Value(index);
			return dummyResult;
		}

		public virtual void set_Value(System.Int16 index, double param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Value", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The double is sent unchanged, and values such as NaN or infinity are not filtered
			// here.
			ocx.set_Value(index, param0);
		}

		public virtual double get_XValue(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_XValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			double dummyResult = (double)ocx.get_XValue(index);
			return dummyResult;
		}

		public virtual void set_XValue(System.Int16 index, double param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_XValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_XValue(index, param0);
		}

		public virtual double get_IniValue(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_IniValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			double dummyResult = (double)ocx.get_IniValue(index);
			return dummyResult;
		}

		public virtual void set_IniValue(System.Int16 index, double param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_IniValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_IniValue(index, param0);
		}

		public virtual double get_Const(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Const", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			double dummyResult = (double)ocx.get_Const(index);
			return dummyResult;
		}

		public virtual void set_Const(System.Int16 index, double param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Const", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_Const(index, param0);
		}

		public virtual Color get_Color(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Color", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			uint tempResult = ocx.get_Color(index);
			return AxHost.GetColorFromOleColor(tempResult);
		}

		public virtual void set_Color(System.Int16 index, uint param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Color", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Green, 0x00FF00 (65280), is the same in OLE and RGB order, so it cannot show whether
			// the byte order is right; a value such as 0x0000FF (255) shows at once whether red
			// and blue were swapped.
			ocx.set_Color(index, param0);
		}

		public virtual Color get_BkColor(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_BkColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			uint tempResult = ocx.get_BkColor(index);
			return AxHost.GetColorFromOleColor(tempResult);
		}

		public virtual void set_BkColor(System.Int16 index, uint param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_BkColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// White, 0xFFFFFF (16777215), and black, 0, are also the same in either byte order.
			// Only unequal red and blue bytes reveal a swap.
			ocx.set_BkColor(index, param0);
		}

		public virtual double get_Adm(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Adm", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			double dummyResult = (double)ocx.get_Adm(index);
			return dummyResult;
		}

		public virtual void set_Adm(System.Int16 index, double param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Adm", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_Adm(index, param0);
		}

		public virtual System.Int16 get_Pattern(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Pattern", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Pattern is an Int16 per index, and reading or writing it here does not raise
			// ChangePattern.
			System.Int16 dummyResult = ocx.get_Pattern(index);
			return dummyResult;
		}

		public virtual void set_Pattern(System.Int16 index, System.Int16 param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Pattern", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_Pattern(index, param0);
		}

		public virtual System.Int32 get_Fonts(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Fonts", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			System.Int32 dummyResult = ocx.get_Fonts(index);
			return dummyResult;
		}

		public virtual void set_Fonts(System.Int16 index, System.Int32 param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Fonts", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_Fonts(index, param0);
		}

		public virtual string get_Title(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Title", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string dummyResult = ocx.get_Title(index);
			return dummyResult;
		}

		public virtual void set_Title(System.Int16 index, string param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Title", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_Title(index, param0);
		}

		public virtual string get_Legend(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Legend", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// get_Legend is a method and GetLegend is an event, and calling get_Legend does not
			// raise GetLegend.
			string dummyResult = ocx.get_Legend(index);
			return dummyResult;
		}

		public virtual void set_Legend(System.Int16 index, string param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Legend", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_Legend(index, param0);
		}

		public virtual string get_SerLeg(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_SerLeg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string dummyResult = ocx.get_SerLeg(index);
			return dummyResult;
		}

		public virtual void set_SerLeg(System.Int16 index, string param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_SerLeg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_SerLeg(index, param0);
		}

		public virtual string get_KeyLeg(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_KeyLeg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string dummyResult = ocx.get_KeyLeg(index);
			return dummyResult;
		}

		public virtual void set_KeyLeg(System.Int16 index, string param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_KeyLeg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.set_KeyLeg(index, param0);
		}

		public virtual string get_FixLeg(System.Int16 index)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_FixLeg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string dummyResult = ocx.get_FixLeg(index);
			return dummyResult;
		}

		public virtual void set_FixLeg(System.Int16 index, string param0)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_FixLeg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Like every indexed setter, set_FixLeg forwards index and text in one COM call and
			// returns nothing, so a rejection by the control can surface only as an exception from
			// that call.
			ocx.set_FixLeg(index, param0);
		}
	}
}
