/*
 * Hosts a COM ActiveX control in Windows Forms through AxHost and exposes its IActiveBC interface
 * as typed .NET properties, methods and events. AxHost drives the lifecycle: AttachInterfaces
 * stores the created control in ocx, CreateSink connects an AxActiveBCEventMulticaster to the
 * control's _IActiveBCEvents connection point, and DetachSink disconnects it again. Every property
 * and method except Enabled and Font first checks ocx and throws InvalidActiveXStateException,
 * naming the member and access kind, while the control is not attached; otherwise it forwards the
 * call unchanged. The multicaster is the sink registered for the control's callbacks and is built
 * with a reference to this host. The internal RaiseOn methods invoke the delegate fields behind
 * the public events.
 */
namespace AxQuabeVex
{
	/// <summary>
	/// DefaultEvent makes LButtonUp the event the designer wires on double-click. ClsidAttribute
	/// identifies the COM class to create. It carries the same class id string that the constructor
	/// passes to AxHost, so the two must be changed together.
	/// </summary>
	[System.ComponentModel.DefaultEvent("LButtonUp"), System.ComponentModel.DesignTimeVisible(true), System.Windows.Forms.AxHost.ClsidAttribute("{c26d9ca8-6747-11d5-ad4b-c01857c10000}")]
	public class AxActiveBC : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Typed reference to the hosted control. It stays null until AttachInterfaces runs, and it
		/// also stays null if the cast there fails, because that failure is swallowed. Every
		/// guarded member reads this field to decide between forwarding and throwing.
		/// </summary>
		private QuabeVex.IActiveBC ocx;

		/// <summary>
		/// Sink object handed to the COM connection point. It is held in a field so it stays
		/// referenced for as long as the connection lives.
		/// </summary>
		private AxActiveBCEventMulticaster eventMulticaster;

		/// <summary>
		/// Handle for the event connection made in CreateSink and released in DetachSink. It stays
		/// null if CreateSink failed before the connection was made.
		/// </summary>
		private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// Backing delegate fields for the public events, one per event, each null until a handler
		/// is added. The custom add and remove accessors below combine delegates into these fields,
		/// and the RaiseOn methods read them.
		/// </summary>
		private System.EventHandler DblClickEvent;

		/// <summary>
		/// Backing field for the ClickEvent event; its name is the event name with the Event suffix
		/// added.
		/// </summary>
		private System.EventHandler ClickEventEvent;

		private _IActiveBCEvents_RButtonUpEventHandler RButtonUpEvent;

		private _IActiveBCEvents_RButtonDownEventHandler RButtonDownEvent;

		private _IActiveBCEvents_RButtonDblClkEventHandler RButtonDblClkEvent;

		private _IActiveBCEvents_LButtonDblClkEventHandler LButtonDblClkEvent;

		/// <summary>
		/// Backing field for the MouseMoveEvent event; like ClickEventEvent, it is the event name
		/// plus the Event suffix.
		/// </summary>
		private _IActiveBCEvents_MouseMoveEventHandler MouseMoveEventEvent;

		private System.EventHandler ChangeSizeEvent;

		private System.EventHandler AfterDrawEvent;

		private _IActiveBCEvents_LButtonUpEventHandler LButtonUpEvent;

		private _IActiveBCEvents_LButtonDownEventHandler LButtonDownEvent;

		/// <summary>
		/// Passes the class id to AxHost, which creates the COM object later, when the control's
		/// handle is created, rather than in this constructor. Until then ocx is null, and guarded
		/// members throw.
		/// </summary>
		public AxActiveBC() : base("c26d9ca8-6747-11d5-ad4b-c01857c10000")
		{
			// Routes AxHost's about-box request to AboutBox. That method forwards to the control,
			// so it throws InvalidActiveXStateException if invoked before ocx is set.
			System.Windows.Forms.AxHost.AboutBoxDelegate pDelegate = new System.Windows.Forms.AxHost.AboutBoxDelegate(this.AboutBox);
			base.SetAboutBoxDelegate(pDelegate);
		}
		/// <summary>
		/// Alignment of the text drawn with the barcode, using the control's own TextStyle enum.
		/// Like every property below that sets DispId, it maps to that dispatch id on the COM side.
		/// Hidden serialization keeps the designer from writing it into generated code, and
		/// Bindable Yes allows data binding to it.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(1), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual QuabeVex.TextStyle TextAlign
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextAlign", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// The value returned is whatever the control reports; no caching happens in this
				// wrapper, so every read is a COM call.
				return this.ocx.TextAlign;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextAlign", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TextAlign = value;
			}
		}
		/// <summary>
		/// Background colour of the control. ComAliasName marks the COM side as an OLE colour held
		/// in a 32-bit unsigned value. The Ctl prefix keeps this property distinct from the
		/// inherited Control.BackColor.
		/// </summary>
		[System.Runtime.InteropServices.ComAliasName("System.UInt32"), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(2), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual System.Drawing.Color CtlBackColor
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlBackColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// GetColorFromOleColor turns the OLE value into a Color. OLE colours store red in
				// the low byte, so 0x000000FF reads back as Color.Red.
				return System.Windows.Forms.AxHost.GetColorFromOleColor(this.ocx.BackColor);
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlBackColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				// GetOleColorFromColor converts the other way. For example, Color.Red becomes
				// 0x000000FF and Color.Blue becomes 0x00FF0000 before it is assigned to the
				// control.
				this.ocx.BackColor = System.Windows.Forms.AxHost.GetOleColorFromColor(value);
			}
		}
		/// <summary>
		/// Foreground colour of the control, converted between Color and OLE colour exactly as
		/// CtlBackColor is. It is also distinct from the inherited ForeColor.
		/// </summary>
		[System.Runtime.InteropServices.ComAliasName("System.UInt32"), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(3), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual System.Drawing.Color CtlForeColor
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlForeColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return System.Windows.Forms.AxHost.GetColorFromOleColor(this.ocx.ForeColor);
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlForeColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ForeColor = System.Windows.Forms.AxHost.GetOleColorFromColor(value);
			}
		}
		/// <summary>
		/// Orientation of the drawing, using the control's ENORIENTATION enum. It is not marked
		/// Bindable, unlike the neighbouring properties.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(4)]
		public virtual QuabeVex.ENORIENTATION Orientation
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Orientation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Orientation;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Orientation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Orientation = value;
			}
		}
		/// <summary>
		/// Text encoded by the control. Its binding support is Default rather than Yes, and the
		/// string passes to COM without checks here. IsBarTextOk reports whether the control
		/// accepts the current value.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(5), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Default)]
		public virtual string BarText
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BarText;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BarText = value;
			}
		}
		/// <summary>
		/// Symbology used for the barcode, taken from the control's BarcodeType enum.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(6), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual QuabeVex.BarcodeType BarType
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BarType;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BarType = value;
			}
		}
		/// <summary>
		/// Boolean flag forwarded as-is. The wrapper does not relate it to ShowCheck; any interplay
		/// between the two is up to the control.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(7)]
		public virtual bool CalcCheck
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalcCheck", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.CalcCheck;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalcCheck", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.CalcCheck = value;
			}
		}
		/// <summary>
		/// Transparency flag forwarded to the control. Its dispatch id is 10, so ids do not run
		/// contiguously from CalcCheck's 7.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(10)]
		public virtual bool Transparent
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Transparent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Transparent;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Transparent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Transparent = value;
			}
		}
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(11)]
		public virtual bool ShowCheck
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowCheck", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ShowCheck;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowCheck", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowCheck = value;
			}
		}
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(12)]
		public virtual bool ShowGuard
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowGuard", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ShowGuard;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowGuard", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowGuard = value;
			}
		}
		/// <summary>
		/// Flag with the name ShowStSt, forwarded unchanged to the property of the same name on
		/// IActiveBC.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(13)]
		public virtual bool ShowStSt
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowStSt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ShowStSt;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowStSt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowStSt = value;
			}
		}
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(14), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual bool ShowText
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ShowText;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowText = value;
			}
		}
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(15)]
		public virtual bool ShowQuietZone
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowQuietZone", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ShowQuietZone;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowQuietZone", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowQuietZone = value;
			}
		}
		/// <summary>
		/// Colour of the drawn text, converted between Color and OLE colour the same way as
		/// CtlBackColor.
		/// </summary>
		[System.Runtime.InteropServices.ComAliasName("System.UInt32"), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(16), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual System.Drawing.Color TextColor
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return System.Windows.Forms.AxHost.GetColorFromOleColor(this.ocx.TextColor);
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TextColor = System.Windows.Forms.AxHost.GetOleColorFromColor(value);
			}
		}
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(17)]
		public virtual bool TextBottomTop
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextBottomTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TextBottomTop;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextBottomTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TextBottomTop = value;
			}
		}
		/// <summary>
		/// Boolean forwarded unchanged to IActiveBC.TxtEANFull.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(18)]
		public virtual bool TxtEANFull
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TxtEANFull", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TxtEANFull;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TxtEANFull", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TxtEANFull = value;
			}
		}
		/// <summary>
		/// Alignment of the bars, taken from the control's TBARALIGN enum.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(19), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual QuabeVex.TBARALIGN BarAlign
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarAlign", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BarAlign;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarAlign", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BarAlign = value;
			}
		}
		/// <summary>
		/// Character set selection, from the control's ENCODE128SET enum.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(20), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual QuabeVex.ENCODE128SET Code128CharSet
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Code128CharSet", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Code128CharSet;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Code128CharSet", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Code128CharSet = value;
			}
		}
		/// <summary>
		/// Float ratio passed straight through. No range check is done here, so any value,
		/// including zero or negative, reaches the control, which decides what to do with it.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(21), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual float Wide2NarrowRatio
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Wide2NarrowRatio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Wide2NarrowRatio;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Wide2NarrowRatio", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Wide2NarrowRatio = value;
			}
		}
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(22), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual bool NonPrintingToTxt
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NonPrintingToTxt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.NonPrintingToTxt;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NonPrintingToTxt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.NonPrintingToTxt = value;
			}
		}
		/// <summary>
		/// Integer quality setting passed through without clamping. Any range limit is applied, if
		/// at all, by the control.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(23), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual int JPEGQuality
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("JPEGQuality", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.JPEGQuality;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("JPEGQuality", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.JPEGQuality = value;
			}
		}
		/// <summary>
		/// Read-only validity check on the current BarText, evaluated by the control on each read.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(24)]
		public virtual bool IsBarTextOk
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsBarTextOk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.IsBarTextOk;
			}
		}
		/// <summary>
		/// Read-only check reported by the control; there is no setter, so the value changes only
		/// through other properties or sizing.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(25)]
		public virtual bool IsBarSizeOk
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsBarSizeOk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.IsBarSizeOk;
			}
		}
		/// <summary>
		/// Read-only width computed by the control from its current settings, re-queried on each
		/// access.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(26)]
		public virtual int MinBarcodeWidth
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MinBarcodeWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.MinBarcodeWidth;
			}
		}
		/// <summary>
		/// Integer reduction value forwarded unchanged, with no validation in the wrapper.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(27), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public virtual int BarWidthReduction
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarWidthReduction", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BarWidthReduction;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BarWidthReduction", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BarWidthReduction = value;
			}
		}
		/// <summary>
		/// Standard dispatch id for the enabled state. Browsable false hides it from the property
		/// grid.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(-514), System.ComponentModel.Browsable(false)]
		public override bool Enabled
		{
			get
			{
				// Reads from the control only when it is attached and AxHost reports its
				// properties as valid. Otherwise it falls back to the base value, so reading never
				// throws the way the other properties do.
				if (this.ocx != null && base.PropsValid())
				{
					return this.ocx.Enabled;
				}
				return base.Enabled;
			}
			set
			{
				// Stores the value in the base control first, so it is remembered before the COM
				// object exists. It is pushed to ocx only when that is already set.
				base.Enabled = value;
				if (this.ocx != null)
				{
					this.ocx.Enabled = value;
				}
			}
		}
		/// <summary>
		/// Standard dispatch id for the font. The COM side uses stdole.IFontDisp, and the getter
		/// and setter convert between that and System.Drawing.Font.
		/// </summary>
		[System.ComponentModel.Browsable(true), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.Runtime.InteropServices.DispId(-512), System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp"), System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
		public override System.Drawing.Font Font
		{
			get
			{
				// Converts the control's IFont with GetFontFromIFont only when the control is
				// attached and its properties are valid. Otherwise it returns the base font.
				if (this.ocx != null && base.PropsValid())
				{
					return System.Windows.Forms.AxHost.GetFontFromIFont(this.ocx.Font);
				}
				return base.Font;
			}
			set
			{
				// The base font is updated first, so the value survives until the control exists.
				// GetIFontFromFont's result is cast to IFontDisp before it is assigned to the
				// control.
				base.Font = value;
				if (this.ocx != null)
				{
					this.ocx.Font = (stdole.IFontDisp)System.Windows.Forms.AxHost.GetIFontFromFont(value);
				}
			}
		}
		/// <summary>
		/// Like every event below, the add and remove accessors are synchronized on the instance,
		/// so concurrent subscriptions do not lose handlers. Delegate.Combine builds a new
		/// invocation list. Delegate.Remove of an unknown handler leaves the list unchanged, and
		/// removing the last handler sets the field back to null.
		/// </summary>
		public event System.EventHandler DblClick
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.DblClickEvent = (System.EventHandler)System.Delegate.Combine(this.DblClickEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.DblClickEvent = (System.EventHandler)System.Delegate.Remove(this.DblClickEvent, value);
			}
		}
		/// <summary>
		/// Event named ClickEvent, backed by ClickEventEvent. Its handlers get a plain EventArgs.
		/// </summary>
		public event System.EventHandler ClickEvent
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.ClickEventEvent = (System.EventHandler)System.Delegate.Combine(this.ClickEventEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.ClickEventEvent = (System.EventHandler)System.Delegate.Remove(this.ClickEventEvent, value);
			}
		}
		/// <summary>
		/// Mouse button events use handler types whose argument classes are named after the COM
		/// event interface. The argument content comes from whoever calls the matching RaiseOn
		/// method.
		/// </summary>
		public event _IActiveBCEvents_RButtonUpEventHandler RButtonUp
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.RButtonUpEvent = (_IActiveBCEvents_RButtonUpEventHandler)System.Delegate.Combine(this.RButtonUpEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.RButtonUpEvent = (_IActiveBCEvents_RButtonUpEventHandler)System.Delegate.Remove(this.RButtonUpEvent, value);
			}
		}
		public event _IActiveBCEvents_RButtonDownEventHandler RButtonDown
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.RButtonDownEvent = (_IActiveBCEvents_RButtonDownEventHandler)System.Delegate.Combine(this.RButtonDownEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.RButtonDownEvent = (_IActiveBCEvents_RButtonDownEventHandler)System.Delegate.Remove(this.RButtonDownEvent, value);
			}
		}
		public event _IActiveBCEvents_RButtonDblClkEventHandler RButtonDblClk
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.RButtonDblClkEvent = (_IActiveBCEvents_RButtonDblClkEventHandler)System.Delegate.Combine(this.RButtonDblClkEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.RButtonDblClkEvent = (_IActiveBCEvents_RButtonDblClkEventHandler)System.Delegate.Remove(this.RButtonDblClkEvent, value);
			}
		}
		public event _IActiveBCEvents_LButtonDblClkEventHandler LButtonDblClk
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.LButtonDblClkEvent = (_IActiveBCEvents_LButtonDblClkEventHandler)System.Delegate.Combine(this.LButtonDblClkEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.LButtonDblClkEvent = (_IActiveBCEvents_LButtonDblClkEventHandler)System.Delegate.Remove(this.LButtonDblClkEvent, value);
			}
		}
		/// <summary>
		/// Event named MouseMoveEvent, backed by MouseMoveEventEvent and raised through
		/// RaiseOnMouseMoveEvent.
		/// </summary>
		public event _IActiveBCEvents_MouseMoveEventHandler MouseMoveEvent
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.MouseMoveEventEvent = (_IActiveBCEvents_MouseMoveEventHandler)System.Delegate.Combine(this.MouseMoveEventEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.MouseMoveEventEvent = (_IActiveBCEvents_MouseMoveEventHandler)System.Delegate.Remove(this.MouseMoveEventEvent, value);
			}
		}
		/// <summary>
		/// Event with plain EventArgs, raised through RaiseOnChangeSize.
		/// </summary>
		public event System.EventHandler ChangeSize
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.ChangeSizeEvent = (System.EventHandler)System.Delegate.Combine(this.ChangeSizeEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.ChangeSizeEvent = (System.EventHandler)System.Delegate.Remove(this.ChangeSizeEvent, value);
			}
		}
		/// <summary>
		/// Event with plain EventArgs, raised through RaiseOnAfterDraw.
		/// </summary>
		public event System.EventHandler AfterDraw
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.AfterDrawEvent = (System.EventHandler)System.Delegate.Combine(this.AfterDrawEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.AfterDrawEvent = (System.EventHandler)System.Delegate.Remove(this.AfterDrawEvent, value);
			}
		}
		/// <summary>
		/// The class-level DefaultEvent attribute names this event.
		/// </summary>
		public event _IActiveBCEvents_LButtonUpEventHandler LButtonUp
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.LButtonUpEvent = (_IActiveBCEvents_LButtonUpEventHandler)System.Delegate.Combine(this.LButtonUpEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.LButtonUpEvent = (_IActiveBCEvents_LButtonUpEventHandler)System.Delegate.Remove(this.LButtonUpEvent, value);
			}
		}
		public event _IActiveBCEvents_LButtonDownEventHandler LButtonDown
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				this.LButtonDownEvent = (_IActiveBCEvents_LButtonDownEventHandler)System.Delegate.Combine(this.LButtonDownEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				this.LButtonDownEvent = (_IActiveBCEvents_LButtonDownEventHandler)System.Delegate.Remove(this.LButtonDownEvent, value);
			}
		}
		/// <summary>
		/// Forwards to the control's own about box. It is also the target of the delegate
		/// registered in the constructor.
		/// </summary>
		public virtual void AboutBox()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AboutBox();
		}
		/// <summary>
		/// Forwards a file name and an x, y, width, height rectangle to the control. No argument
		/// checks happen here, so null or non-positive sizes are handled, or rejected, by the
		/// control.
		/// </summary>
		public virtual void PartialWritePicture([System.Runtime.InteropServices.In] string pFileName, int x, int y, int width, int height)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PartialWritePicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.PartialWritePicture(pFileName, x, y, width, height);
		}
		/// <summary>
		/// Looks up a property by its string name on the control and returns the COM result as an
		/// object. Callers must cast it themselves, and an unknown name is handled by the control.
		/// </summary>
		public virtual object GetProperty([System.Runtime.InteropServices.In] string szProperty)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetProperty", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetProperty(szProperty);
		}
		/// <summary>
		/// Returns the string the control produces, unchanged.
		/// </summary>
		public virtual string GetHardwareID()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetHardwareID", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetHardwareID();
		}
		/// <summary>
		/// Asks the control for a width computed from a module size, horizontal and vertical
		/// resolutions, and a unit from ENDIMENSIONS. The wrapper does no arithmetic of its own.
		/// </summary>
		public virtual double GetBarcodeWidth(double lModule, int xRes, int yRes, QuabeVex.ENDIMENSIONS dm)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBarcodeWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetBarcodeWidth(lModule, xRes, yRes, dm);
		}
		/// <summary>
		/// Requests image data in the format named by pFmt at cx by cy. It returns the control's
		/// result as an object, which callers must cast.
		/// </summary>
		public virtual object BinaryWritePicture([System.Runtime.InteropServices.In] string pFmt, int cx, int cy)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BinaryWritePicture", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.BinaryWritePicture(pFmt, cx, cy);
		}
		/// <summary>
		/// Forwards the string to the control unchanged.
		/// </summary>
		public virtual void SetLicenseStr([System.Runtime.InteropServices.In] string license)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetLicenseStr", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SetLicenseStr(license);
		}
		/// <summary>
		/// lRes and dm carry the Optional attribute, so callers may leave them out. An omitted
		/// value-type argument arrives as its default, 0, and is forwarded as such.
		/// </summary>
		public virtual void SaveToImageFile(double cx, double cy, [System.Runtime.InteropServices.In] string name, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int lRes, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] QuabeVex.ENDIMENSIONS dm)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveToImageFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SaveToImageFile(cx, cy, name, lRes, dm);
		}
		/// <summary>
		/// Asks the control to show its own property pages.
		/// </summary>
		public virtual void ShowProperties()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowProperties", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.ShowProperties();
		}
		/// <summary>
		/// Forwards a cx by cy size to the control, which places the image on the clipboard.
		/// </summary>
		public virtual void CopyToClipboard(int cx, int cy)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CopyToClipboard", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.CopyToClipboard(cx, cy);
		}
		/// <summary>
		/// Print-related calls such as EndPrint, EndPage, NewPage and BeginPrint hold no state in
		/// this wrapper. Any required order among them is enforced, if at all, by the control.
		/// </summary>
		public virtual void EndPrint()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EndPrint", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.EndPrint();
		}
		/// <summary>
		/// Passes a device context handle as a 32-bit int, exactly as IActiveBC declares it.
		/// </summary>
		public virtual void SetPrinterHDC(int hDC)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetPrinterHDC", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SetPrinterHDC(hDC);
		}
		/// <summary>
		/// Returns the handle the control currently holds, as an int.
		/// </summary>
		public virtual int GetPrinterHDC()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPrinterHDC", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetPrinterHDC();
		}
		public virtual void EndPage()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EndPage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.EndPage();
		}
		public virtual void NewPage()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NewPage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.NewPage();
		}
		/// <summary>
		/// hDC is optional; when it is omitted it arrives as 0 and is forwarded unchanged, and the
		/// control interprets that value. Coordinates and sizes are doubles in the unit chosen by
		/// dm.
		/// </summary>
		public virtual void DrawBarcodeToSize(double x, double y, double cx, double cy, QuabeVex.ENDIMENSIONS dm, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] int hDC)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawBarcodeToSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.DrawBarcodeToSize(x, y, cx, cy, dm, hDC);
		}
		/// <summary>
		/// Starts a print job under the given name on the control side.
		/// </summary>
		public virtual void BeginPrint([System.Runtime.InteropServices.In] string name)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BeginPrint", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.BeginPrint(name);
		}
		/// <summary>
		/// AxHost calls this to hook up events after the control is created. The multicaster
		/// becomes the sink for the _IActiveBCEvents connection point.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				this.eventMulticaster = new AxQuabeVex.AxActiveBCEventMulticaster(this);
				// ConnectionPointCookie performs the actual advise on ocx. If ocx is null or the
				// control lacks this connection point, the exception is swallowed, and the control
				// still hosts but raises no events.
				this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(QuabeVex._IActiveBCEvents));
			}
			catch (System.Exception)
			{
			}
		}
		/// <summary>
		/// AxHost calls this to tear down the event connection.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
				// Any exception is absorbed, including the one raised when cookie is null because
				// CreateSink failed.
				this.cookie.Disconnect();
			}
			catch (System.Exception)
			{
			}
		}
		/// <summary>
		/// AxHost calls this to obtain interfaces once the COM object exists; it is what makes ocx
		/// non-null.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				// GetOcx returns the underlying COM object, which is cast to IActiveBC. A failed
				// cast is swallowed, leaving ocx null so that guarded members throw
				// InvalidActiveXStateException.
				this.ocx = (QuabeVex.IActiveBC)base.GetOcx();
			}
			catch (System.Exception)
			{
			}
		}
		/// <summary>
		/// Internal raise methods invoke the matching event's delegate with the given sender and
		/// arguments. When the backing field is null because no handler is subscribed, the call
		/// does nothing.
		/// </summary>
		internal void RaiseOnDblClick(object sender, System.EventArgs e)
		{
			if (this.DblClickEvent != null)
			{
				this.DblClickEvent(sender, e);
			}
		}
		internal void RaiseOnClickEvent(object sender, System.EventArgs e)
		{
			if (this.ClickEventEvent != null)
			{
				this.ClickEventEvent(sender, e);
			}
		}
		/// <summary>
		/// Passes the typed argument object unchanged to RButtonUp handlers. The wrapper neither
		/// fills nor inspects it.
		/// </summary>
		internal void RaiseOnRButtonUp(object sender, _IActiveBCEvents_RButtonUpEvent e)
		{
			if (this.RButtonUpEvent != null)
			{
				this.RButtonUpEvent(sender, e);
			}
		}
		internal void RaiseOnRButtonDown(object sender, _IActiveBCEvents_RButtonDownEvent e)
		{
			if (this.RButtonDownEvent != null)
			{
				this.RButtonDownEvent(sender, e);
			}
		}
		internal void RaiseOnRButtonDblClk(object sender, _IActiveBCEvents_RButtonDblClkEvent e)
		{
			if (this.RButtonDblClkEvent != null)
			{
				this.RButtonDblClkEvent(sender, e);
			}
		}
		internal void RaiseOnLButtonDblClk(object sender, _IActiveBCEvents_LButtonDblClkEvent e)
		{
			if (this.LButtonDblClkEvent != null)
			{
				this.LButtonDblClkEvent(sender, e);
			}
		}
		/// <summary>
		/// Forwards mouse-move notifications to MouseMoveEvent subscribers. The call happens on the
		/// caller's thread, with no marshalling in this method.
		/// </summary>
		internal void RaiseOnMouseMoveEvent(object sender, _IActiveBCEvents_MouseMoveEvent e)
		{
			if (this.MouseMoveEventEvent != null)
			{
				this.MouseMoveEventEvent(sender, e);
			}
		}
		internal void RaiseOnChangeSize(object sender, System.EventArgs e)
		{
			if (this.ChangeSizeEvent != null)
			{
				this.ChangeSizeEvent(sender, e);
			}
		}
		internal void RaiseOnAfterDraw(object sender, System.EventArgs e)
		{
			if (this.AfterDrawEvent != null)
			{
				this.AfterDrawEvent(sender, e);
			}
		}
		internal void RaiseOnLButtonUp(object sender, _IActiveBCEvents_LButtonUpEvent e)
		{
			if (this.LButtonUpEvent != null)
			{
				this.LButtonUpEvent(sender, e);
			}
		}
		/// <summary>
		/// Last of the raise methods, for LButtonDown. Like the others, it simply invokes the
		/// current delegate when one is present.
		/// </summary>
		internal void RaiseOnLButtonDown(object sender, _IActiveBCEvents_LButtonDownEvent e)
		{
			if (this.LButtonDownEvent != null)
			{
				this.LButtonDownEvent(sender, e);
			}
		}
	}
}
