/*
 * Declares the managed side of a native COM barcode control, so C# code can create it, set its
 * drawing options, call its drawing, printing, image and licence methods, and receive its mouse
 * and drawing events. A caller creates ActiveBCClass directly or through the ActiveBC interface.
 * The runtime forwards each property or method call to the native object, either through IActiveBC
 * by vtable slot or DispId, or through _ICustomActiveBC by slot alone. The enums cross as plain
 * ints and select symbology, units, rotation, alignment and Code 128 set. Events travel the other
 * way: the control invokes _IActiveBCEvents members by DispId, and they surface as the
 * delegate-typed events of _IActiveBCEvents_Event. Every member is extern, so no settings are held
 * on the managed side.
 */
namespace QuabeVex {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Creating this class with new asks COM for the control registered under this GUID, so it
    /// throws at runtime if the control is not registered. The ComSourceInterfaces string is a
    /// null-separated list of source interface names ended by a double null. Dropping the trailing
    /// nulls or misnaming the interface stops the runtime from finding the event interface, and
    /// events then never connect.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("C26D9CA8-6747-11D5-AD4B-C01857C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("QuabeVex._IActiveBCEvents\0\0")]
    public class ActiveBCClass : IActiveBC, ActiveBC, _IActiveBCEvents_Event, _ICustomActiveBC {
        /// <summary>
        /// These properties repeat IActiveBC's list with the same DispIds. Ids 8 and 9 are not used
        /// in either list, and both lists must keep the same numbers. Each get or set is a separate
        /// call into the control, and a failing HRESULT from that call is raised as an exception
        /// rather than ignored.
        /// </summary>
        [DispId(1)] public virtual extern TextStyle TextAlign { get; set; }
        /// <summary>
        /// BackColor, ForeColor and TextColor are unsigned 32-bit values passed through unchanged.
        /// No conversion from System.Drawing.Color happens here, so callers build the uint
        /// themselves.
        /// </summary>
        [DispId(2)] public virtual extern uint BackColor { get; set; }
        [DispId(3)] public virtual extern uint ForeColor { get; set; }
        /// <summary>
        /// The value crosses as its underlying int, so g90 is sent as 90, not as its position 1 in
        /// the enum.
        /// </summary>
        [DispId(4)] public virtual extern ENORIENTATION Orientation { get; set; }
        /// <summary>
        /// Setting BarText copies the managed string into a native BSTR for the call. Reading it
        /// returns a fresh managed copy, so changing that copy does not change the control.
        /// </summary>
        [DispId(5)] public virtual extern string BarText { get; set; }
        /// <summary>
        /// No managed check runs before the value is sent, so any int cast to BarcodeType or
        /// ENCODE128SET reaches the control unchanged.
        /// </summary>
        [DispId(6)] public virtual extern BarcodeType BarType { get; set; }
        [DispId(7)] public virtual extern bool CalcCheck { get; set; }
        [DispId(10)] public virtual extern bool Transparent { get; set; }
        [DispId(11)] public virtual extern bool ShowCheck { get; set; }
        [DispId(12)] public virtual extern bool ShowGuard { get; set; }
        [DispId(13)] public virtual extern bool ShowStSt { get; set; }
        [DispId(14)] public virtual extern bool ShowText { get; set; }
        [DispId(15)] public virtual extern bool ShowQuietZone { get; set; }
        [DispId(16)] public virtual extern uint TextColor { get; set; }
        [DispId(17)] public virtual extern bool TextBottomTop { get; set; }
        [DispId(18)] public virtual extern bool TxtEANFull { get; set; }
        /// <summary>
        /// BarAlign and TextAlign use different enums, TBARALIGN and TextStyle. Both start Left,
        /// Right, Center at 0, 1, 2, and TextStyle adds TxtFull and three EAN styles from 3 to 6.
        /// </summary>
        [DispId(19)] public virtual extern TBARALIGN BarAlign { get; set; }
        [DispId(20)] public virtual extern ENCODE128SET Code128CharSet { get; set; }
        /// <summary>
        /// Wide2NarrowRatio is a 4-byte float. A value like 2.5 arrives exactly, but 2.2 arrives as
        /// the nearest single-precision number, about 2.2000000477.
        /// </summary>
        [DispId(21)] public virtual extern float Wide2NarrowRatio { get; set; }
        [DispId(22)] public virtual extern bool NonPrintingToTxt { get; set; }
        /// <summary>
        /// JPEGQuality and BarWidthReduction are plain ints with no managed range check, so
        /// out-of-range values reach the control unchanged.
        /// </summary>
        [DispId(23)] public virtual extern int JPEGQuality { get; set; }
        /// <summary>
        /// IsBarTextOk, IsBarSizeOk and MinBarcodeWidth have only getters, so assigning them is a
        /// compile error. Each read makes a new call into the control.
        /// </summary>
        [DispId(24)] public virtual extern bool IsBarTextOk { get; }
        [DispId(25)] public virtual extern bool IsBarSizeOk { get; }
        [DispId(26)] public virtual extern int MinBarcodeWidth { get; }
        [DispId(27)] public virtual extern int BarWidthReduction { get; set; }
        /// <summary>
        /// -514 is the stock Enabled id, so containers that toggle enabling by stock id reach this
        /// property.
        /// </summary>
        [DispId(-514)] public virtual extern bool Enabled { get; set; }
        /// <summary>
        /// The Font property and let_Font both use DispId -512 and carry a stdole.IFontDisp
        /// reference. The property gives read and assignment, and let_Font is a second way to
        /// assign.
        /// </summary>
        [DispId(-512)] public virtual extern stdole.IFontDisp Font { get; set; }
        /// <summary>
        /// The add and remove accessors are also supplied at runtime. The delegate type fixes what
        /// a handler receives: Click, DblClick, AfterDraw and ChangeSize pass nothing, while the
        /// button and move events pass nFlags, x and y.
        /// </summary>
        public virtual extern event _IActiveBCEvents_LButtonDownEventHandler LButtonDown;
        public virtual extern event _IActiveBCEvents_LButtonUpEventHandler LButtonUp;
        public virtual extern event _IActiveBCEvents_AfterDrawEventHandler AfterDraw;
        public virtual extern event _IActiveBCEvents_ChangeSizeEventHandler ChangeSize;
        public virtual extern event _IActiveBCEvents_MouseMoveEventHandler MouseMove;
        public virtual extern event _IActiveBCEvents_LButtonDblClkEventHandler LButtonDblClk;
        public virtual extern event _IActiveBCEvents_RButtonDblClkEventHandler RButtonDblClk;
        public virtual extern event _IActiveBCEvents_RButtonDownEventHandler RButtonDown;
        public virtual extern event _IActiveBCEvents_RButtonUpEventHandler RButtonUp;
        public virtual extern event _IActiveBCEvents_ClickEventHandler Click;
        public virtual extern event _IActiveBCEvents_DblClickEventHandler DblClick;
        /// <summary>
        /// Every member here is supplied by COM interop at runtime. Its DispId and signature must
        /// match the same member in IActiveBC, because calls on the class are routed through that
        /// interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void BeginPrint([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string name);
        /// <summary>
        /// dm has no default, so callers state units on every call, while hDC becomes 0 when
        /// omitted. C# copies optional values into the calling code, so editing a default here
        /// reaches callers only after they recompile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DrawBarcodeToSize([System.Runtime.InteropServices.In()] double x, [System.Runtime.InteropServices.In()] double y, [System.Runtime.InteropServices.In()] double cx, [System.Runtime.InteropServices.In()] double cy, [System.Runtime.InteropServices.In()] QuabeVex.ENDIMENSIONS dm, [System.Runtime.InteropServices.In()] int hDC = 0);
        /// <summary>
        /// NewPage, EndPage and EndPrint take no arguments. Any page or job they act on is
        /// therefore tracked by the control, since no handle or name is passed from managed code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void NewPage();
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void EndPage();
        /// <summary>
        /// The printer device context leaves and returns as a 32-bit int. Callers holding an IntPtr
        /// convert it with ToInt32 before SetPrinterHDC and wrap the result of GetPrinterHDC with
        /// new IntPtr(value).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetPrinterHDC();
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetPrinterHDC([System.Runtime.InteropServices.In()] int hDC);
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void EndPrint();
        /// <summary>
        /// CopyToClipboard takes its size as two ints with no unit argument, unlike
        /// SaveToImageFile's double sizes and dm.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CopyToClipboard([System.Runtime.InteropServices.In()] int cx, [System.Runtime.InteropServices.In()] int cy);
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ShowProperties();
        /// <summary>
        /// Omitting the last two arguments sends lRes 0 and dm dmPixels (3). For example,
        /// SaveToImageFile(300, 100, name) asks for 300 by 100 in pixels, and passing dmMM turns
        /// the same numbers into millimetres.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SaveToImageFile([System.Runtime.InteropServices.In()] double cx, [System.Runtime.InteropServices.In()] double cy, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.In()] int lRes = 0, [System.Runtime.InteropServices.In()] QuabeVex.ENDIMENSIONS dm = QuabeVex.ENDIMENSIONS.dmPixels);
        /// <summary>
        /// TypeLibFunc 64 is TypeLibFuncFlags.FHidden, the same flag GetHardwareID carries. It
        /// marks the member as hidden in type browsers and does not stop C# code from calling it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
        public virtual extern void SetLicenseStr([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string license);
        /// <summary>
        /// The result is a VARIANT marshalled to object. Callers must cast it to whatever type the
        /// control stores in it, because nothing in this signature fixes that type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object BinaryWritePicture([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pFmt, [System.Runtime.InteropServices.In()] int cx, [System.Runtime.InteropServices.In()] int cy);
        /// <summary>
        /// Every argument is required, including dm. The double is the method's direct return value
        /// after a successful HRESULT, and a failing HRESULT is raised as an exception instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern double GetBarcodeWidth([System.Runtime.InteropServices.In()] double lModule, [System.Runtime.InteropServices.In()] int xRes, [System.Runtime.InteropServices.In()] int yRes, [System.Runtime.InteropServices.In()] QuabeVex.ENDIMENSIONS dm);
        /// <summary>
        /// The returned BSTR is copied into a managed string and the runtime frees the native copy,
        /// so callers have no native memory to release.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetHardwareID();
        /// <summary>
        /// Like BinaryWritePicture, the VARIANT result arrives as object. A VARIANT holding a
        /// 4-byte integer becomes a boxed int and a BSTR becomes a string, so callers cast
        /// according to the property name they asked for.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(44)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetProperty([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szProperty);
        /// <summary>
        /// Position and size are ints with no unit argument, so callers cannot choose units here as
        /// they can in SaveToImageFile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(45)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void PartialWritePicture([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pFileName, [System.Runtime.InteropServices.In()] int x, [System.Runtime.InteropServices.In()] int y, [System.Runtime.InteropServices.In()] int width, [System.Runtime.InteropServices.In()] int height);
        /// <summary>
        /// Negative DispIds are reserved stock ids. Keep them unchanged so that containers reaching
        /// the font and about-box members by stock id still find them. SpecialName marks let_Font
        /// as an accessor-style member rather than a plain method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(12)))]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern void let_Font([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
        /// <summary>
        /// From here on the members have no DispId because they come from _ICustomActiveBC, which
        /// is bound only by vtable slot. Their signatures must follow that interface's list
        /// exactly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RefreshFont();
        /// <summary>
        /// The count comes back in the ref argument. Declaring int n = 0 and calling
        /// GetBarcodesCount(ref n) sends 0 in and leaves the control's count in n afterwards.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetBarcodesCount(ref int count);
        /// <summary>
        /// num selects which name is returned. The string in name is both sent as a BSTR and
        /// replaced by the one the control leaves there.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetBarcodesNames(int num, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string name);
        /// <summary>
        /// The control receives the address of one caller-owned int, and whatever it writes there
        /// appears in the variable after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetLogFont(ref int __MIDL_0011);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetLogFont(ref int __MIDL_0012);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Resize();
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InitSampleBar();
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetSampleBar(System.IntPtr sample);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetLicenseStr([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string licenseStr, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string licenseNum);
        /// <summary>
        /// The licence text is sent as an in-only BSTR, and the runtime frees the native copy after
        /// the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetTempLicense([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string license);
    }
    
    /// <summary>
    /// These values cross COM as plain ints, so each number must match the control's own numbering,
    /// and renumbering an entry changes which symbology is drawn. Any int can be cast to this enum
    /// and is sent unchanged, even when no entry exists for it.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("DAFF5E60-80E6-11D5-A9A5-000244068F31")]
    public enum BarcodeType : int {
        /// <summary>
        /// Entries run without gaps from 0 to 21, so Enum.IsDefined is true for exactly those 22
        /// values. For example, (BarcodeType)7 is Code128, and (BarcodeType)22 still compiles and
        /// is sent unchanged.
        /// </summary>
        Interl25 = 0,
        Industr25 = 1,
        Code39 = 2,
        Code39Ext = 3,
        Code11 = 4,
        Codabar = 5,
        MSI = 6,
        Code128 = 7,
        EANAdd2 = 8,
        EANAdd5 = 9,
        EAN8 = 10,
        EAN13 = 11,
        EAN14 = 12,
        UPCA = 13,
        UPCE = 14,
        UCCEAN128 = 15,
        SSCC18 = 16,
        PostNet = 17,
        PlaNet = 18,
        Code93 = 19,
        Code93Ext = 20,
        ITF14 = 21,
    }
    
    /// <summary>
    /// A default or zeroed value of this enum selects C128Auto.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F0CF5AC1-FDFB-4CA1-8126-9AB62A2DF7F6")]
    public enum ENCODE128SET : int {
        /// <summary>
        /// The entries are numbered 0 to 3 in declared order, so (ENCODE128SET)2 selects C128B.
        /// </summary>
        C128Auto = 0,
        C128A = 1,
        C128B = 2,
        C128C = 3,
    }
    
    /// <summary>
    /// A zeroed or default value of this enum is dmMils, not dmPixels. Code that leaves a unit
    /// field unset therefore works in mils, while SaveToImageFile's own default is dmPixels (3).
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("BBC94BCF-1AA5-4F0D-8BB4-DC4DFD50E3CA")]
    public enum ENDIMENSIONS : int {
        dmMils = 0,
        dmInches = 1,
        dmMM = 2,
        dmPixels = 3,
    }
    
    /// <summary>
    /// The numeric values equal the angles in the names, so an int angle casts directly for these
    /// four. Any other int also casts without error and reaches the control as a value with no
    /// named entry.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A5BCDD0E-5A29-4D64-BAAC-6B95759FA85E")]
    public enum ENORIENTATION : int {
        /// <summary>
        /// Only 0, 90, 180 and 270 have names. Casting 45 gives an unnamed value whose ToString()
        /// prints "45".
        /// </summary>
        g0 = 0,
        g90 = 90,
        g180 = 180,
        g270 = 270,
    }
    
    /// <summary>
    /// With no InterfaceType attribute this defaults to a dual interface. Early-bound calls go
    /// through vtable slots in declaration order, and late-bound ones go through the DispIds. Both
    /// the order and the ids must keep matching the control, and ActiveBCClass must stay in step
    /// with this list.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("C26D9CA7-6747-11D5-AD4B-C01857C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.ComImport()]
    public interface IActiveBC {
        
        /// <summary>
        /// In the dual vtable, after the seven IUnknown and IDispatch slots, each property adds its
        /// getter slot and then its setter slot in declaration order. TextAlign's getter therefore
        /// sits at slot 7 and its setter at slot 8, and inserting a property shifts every later
        /// slot.
        /// </summary>
        [DispId(1)] TextStyle TextAlign { get; set; }
        [DispId(2)] uint BackColor { get; set; }
        [DispId(3)] uint ForeColor { get; set; }
        [DispId(4)] ENORIENTATION Orientation { get; set; }
        [DispId(5)] string BarText { get; set; }
        [DispId(6)] BarcodeType BarType { get; set; }
        [DispId(7)] bool CalcCheck { get; set; }
        [DispId(10)] bool Transparent { get; set; }
        [DispId(11)] bool ShowCheck { get; set; }
        [DispId(12)] bool ShowGuard { get; set; }
        [DispId(13)] bool ShowStSt { get; set; }
        [DispId(14)] bool ShowText { get; set; }
        [DispId(15)] bool ShowQuietZone { get; set; }
        [DispId(16)] uint TextColor { get; set; }
        [DispId(17)] bool TextBottomTop { get; set; }
        [DispId(18)] bool TxtEANFull { get; set; }
        [DispId(19)] TBARALIGN BarAlign { get; set; }
        [DispId(20)] ENCODE128SET Code128CharSet { get; set; }
        [DispId(21)] float Wide2NarrowRatio { get; set; }
        [DispId(22)] bool NonPrintingToTxt { get; set; }
        [DispId(23)] int JPEGQuality { get; set; }
        /// <summary>
        /// These three properties have no setter, so each adds only one vtable slot.
        /// </summary>
        [DispId(24)] bool IsBarTextOk { get; }
        [DispId(25)] bool IsBarSizeOk { get; }
        [DispId(26)] int MinBarcodeWidth { get; }
        [DispId(27)] int BarWidthReduction { get; set; }
        /// <summary>
        /// Enabled and Font use stock ids for late binding, but in the vtable they still sit where
        /// they are declared, after BarWidthReduction.
        /// </summary>
        [DispId(-514)] bool Enabled { get; set; }
        [DispId(-512)] stdole.IFontDisp Font { get; set; }
        
        /// <summary>
        /// DispIds 30 to 36 run consecutively through the printing group. A late-bound call by id
        /// 30 reaches BeginPrint whatever its vtable slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeginPrint([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string name);
        
        /// <summary>
        /// C# takes default argument values from the variable's declared type. If this default for
        /// hDC and the one in ActiveBCClass ever differ, a call gives different arguments depending
        /// on whether the variable is typed as the class or as this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DrawBarcodeToSize([System.Runtime.InteropServices.In()] double x, [System.Runtime.InteropServices.In()] double y, [System.Runtime.InteropServices.In()] double cx, [System.Runtime.InteropServices.In()] double cy, [System.Runtime.InteropServices.In()] QuabeVex.ENDIMENSIONS dm, [System.Runtime.InteropServices.In()] int hDC = 0);
        
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void NewPage();
        
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EndPage();
        
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetPrinterHDC();
        
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetPrinterHDC([System.Runtime.InteropServices.In()] int hDC);
        
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EndPrint();
        
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CopyToClipboard([System.Runtime.InteropServices.In()] int cx, [System.Runtime.InteropServices.In()] int cy);
        
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShowProperties();
        
        /// <summary>
        /// The defaults lRes 0 and dm dmPixels match ActiveBCClass. Keeping them equal makes a call
        /// send the same arguments through either type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SaveToImageFile([System.Runtime.InteropServices.In()] double cx, [System.Runtime.InteropServices.In()] double cy, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string name, [System.Runtime.InteropServices.In()] int lRes = 0, [System.Runtime.InteropServices.In()] QuabeVex.ENDIMENSIONS dm = QuabeVex.ENDIMENSIONS.dmPixels);
        
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
        void SetLicenseStr([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string license);
        
        /// <summary>
        /// pFmt travels as a BSTR and its accepted values are decided by the control. A failing
        /// HRESULT for an unaccepted format surfaces as a COMException.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object BinaryWritePicture([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pFmt, [System.Runtime.InteropServices.In()] int cx, [System.Runtime.InteropServices.In()] int cy);
        
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        double GetBarcodeWidth([System.Runtime.InteropServices.In()] double lModule, [System.Runtime.InteropServices.In()] int xRes, [System.Runtime.InteropServices.In()] int yRes, [System.Runtime.InteropServices.In()] QuabeVex.ENDIMENSIONS dm);
        
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetHardwareID();
        
        [System.Runtime.InteropServices.DispIdAttribute(44)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetProperty([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szProperty);
        
        [System.Runtime.InteropServices.DispIdAttribute(45)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PartialWritePicture([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pFileName, [System.Runtime.InteropServices.In()] int x, [System.Runtime.InteropServices.In()] int y, [System.Runtime.InteropServices.In()] int width, [System.Runtime.InteropServices.In()] int height);
        
        /// <summary>
        /// let_Font shares DispId -512 with the Font property but has its own vtable slot after
        /// PartialWritePicture. TypeLibFunc 12 combines FBindable (4) and FRequestEdit (8).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(12)))]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        void let_Font([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);
        
        /// <summary>
        /// The 27 properties fill slots 7 to 57, with 24 having two accessors and three only a
        /// getter. The 18 methods then follow from BeginPrint at 58, so AboutBox ends the vtable at
        /// slot 75.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }
    
    /// <summary>
    /// A default or zeroed value is BarLeft, and in TextStyle it is TxtLeft.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("53F8490F-619C-49BA-AD19-13F3F3A17236")]
    public enum TBARALIGN : int {
        BarLeft = 0,
        BarRight = 1,
        BarCenter = 2,
    }
    
    /// <summary>
    /// TextStyle is the type of TextAlign (DispId 1). Its values run from 0 to 6 without gaps, so
    /// default(TextStyle) is TxtLeft and (TextStyle)3 is TxtFull.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("ADBD3520-808D-11D5-AD4B-B08C57C10000")]
    public enum TextStyle : int {
        TxtLeft = 0,
        TxtRight = 1,
        TxtCenter = 2,
        TxtFull = 3,
        TxtEAN1 = 4,
        TxtEAN2 = 5,
        TxtEAN3 = 6,
    }
    
    /// <summary>
    /// The control raises these events by DispId through IDispatch, so the ids 0 to 10 must match
    /// the control, while member order here does not matter. DispId 0 marks the default member,
    /// which is why DefaultMember names LButtonDown.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Reflection.DefaultMemberAttribute("LButtonDown")]
    [System.Runtime.InteropServices.GuidAttribute("C26D9CA9-6747-11D5-AD4B-C01857C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4096)))]
    public interface _IActiveBCEvents {
        
        /// <summary>
        /// nFlags, x and y arrive as ints exactly as the control sends them, with no conversion
        /// into MouseButtons or Point values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void LButtonDown(int nFlags, int x, int y);
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void LButtonUp(int nFlags, int x, int y);
        
        /// <summary>
        /// AfterDraw and ChangeSize carry no arguments, so a handler must read the control's
        /// properties to learn its current state.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterDraw();
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ChangeSize();
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseMove(int nFlags, int x, int y);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void LButtonDblClk(int nFlags, int x, int y);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RButtonDblClk(int nFlags, int x, int y);
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RButtonDown(int nFlags, int x, int y);
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RButtonUp(int nFlags, int x, int y);
        
        /// <summary>
        /// Click and DblClick, at ids 9 and 10, carry no position. Coordinates come only with the
        /// button and move events.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Click();
        
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DblClick();
    }
    
    /// <summary>
    /// Each delegate must keep the exact parameter list of its event method in _IActiveBCEvents,
    /// because handlers receive that method's arguments. ComVisible(false) keeps these delegates
    /// out of anything exported to COM.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_LButtonDownEventHandler(int nFlags, int x, int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_LButtonUpEventHandler(int nFlags, int x, int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_AfterDrawEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_ChangeSizeEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_MouseMoveEventHandler(int nFlags, int x, int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_LButtonDblClkEventHandler(int nFlags, int x, int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_RButtonDblClkEventHandler(int nFlags, int x, int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_RButtonDownEventHandler(int nFlags, int x, int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_RButtonUpEventHandler(int nFlags, int x, int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_ClickEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IActiveBCEvents_DblClickEventHandler();

    /// <summary>
    /// ActiveBC reuses IActiveBC's GUID and names ActiveBCClass as its CoClass. C# therefore
    /// accepts new ActiveBC() and compiles it as creating ActiveBCClass, and the result offers both
    /// the IActiveBC members and the events.
    /// </summary>
    [ComImport, Guid("C26D9CA7-6747-11D5-AD4B-C01857C10000"), CoClass(typeof(ActiveBCClass))]
    public interface ActiveBC : IActiveBC, _IActiveBCEvents_Event { }

    /// <summary>
    /// Handlers attach with +=, for example bc.MouseMove += (f, x, y) =&gt; ...; the lambda's
    /// parameters must fit the delegate, so the compiler rejects a three-parameter lambda for
    /// Click.
    /// </summary>
    [ComVisible(false)]
    public interface _IActiveBCEvents_Event {
        /// <summary>
        /// ActiveBCClass implements this interface, so each event here needs a same-named,
        /// same-typed extern event in that class. Renaming one side alone stops the code from
        /// compiling.
        /// </summary>
        event _IActiveBCEvents_LButtonDownEventHandler LButtonDown;
        event _IActiveBCEvents_LButtonUpEventHandler LButtonUp;
        event _IActiveBCEvents_AfterDrawEventHandler AfterDraw;
        event _IActiveBCEvents_ChangeSizeEventHandler ChangeSize;
        event _IActiveBCEvents_MouseMoveEventHandler MouseMove;
        event _IActiveBCEvents_LButtonDblClkEventHandler LButtonDblClk;
        event _IActiveBCEvents_RButtonDblClkEventHandler RButtonDblClk;
        event _IActiveBCEvents_RButtonDownEventHandler RButtonDown;
        event _IActiveBCEvents_RButtonUpEventHandler RButtonUp;
        event _IActiveBCEvents_ClickEventHandler Click;
        event _IActiveBCEvents_DblClickEventHandler DblClick;
    }

    
    /// <summary>
    /// This interface is bound only through its IUnknown vtable and has no DispIds, so each
    /// method's slot is fixed by its position in this list. Reordering, inserting or removing a
    /// member shifts every later slot, and calls then land on the wrong native method with no error
    /// when the type loads. ComConversionLoss records that some native types could not be fully
    /// described in managed form, so signatures here carry less checking than usual.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("2A804CED-8698-11D5-A9A5-000244068F31")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(16)))]
    [System.Runtime.InteropServices.ComConversionLossAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface _ICustomActiveBC {
        
        /// <summary>
        /// After IUnknown's three slots, RefreshFont takes slot 3, GetBarcodesCount slot 4, and so
        /// on up to SetTempLicense at slot 12. No method here has PreserveSig, so each native
        /// method is expected to return an HRESULT, and a failing one becomes an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RefreshFont();
        
        /// <summary>
        /// The count and name calls return their results through ref parameters rather than return
        /// values. The caller must pass a variable, and its current value is also sent to the
        /// control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetBarcodesCount(ref int count);
        
        /// <summary>
        /// The current string is sent as a BSTR, and the one the control leaves replaces it
        /// afterwards. Passing null sends a null BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetBarcodesNames(int num, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string name);
        
        /// <summary>
        /// GetLogFont and SetLogFont each pass the address of one int. Whatever the control writes
        /// there is copied back, so even SetLogFont can change the caller's variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetLogFont(ref int __MIDL_0011);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetLogFont(ref int __MIDL_0012);
        
        /// <summary>
        /// Resize and InitSampleBar take and return nothing, so any effect they have stays inside
        /// the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Resize();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void InitSampleBar();
        
        /// <summary>
        /// The control gets a raw pointer with no length. The runtime does no marshalling or bounds
        /// checking here, so the caller owns the memory and must keep it valid for the whole call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetSampleBar(System.IntPtr sample);
        
        /// <summary>
        /// Both strings are out BSTRs, so anything already in the variables is not sent. The
        /// runtime copies the returned native strings into managed strings and frees the native
        /// ones.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetLicenseStr([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string licenseStr, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string licenseNum);
        
        /// <summary>
        /// SetTempLicense holds the last slot (12). Its signature must match the copy in
        /// ActiveBCClass, which carries the same In and BStr marks.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetTempLicense([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string license);
    }
}
