/*
 * Declares the managed COM binding for a charting ActiveX control as one dispatch-only interface
 * whose members have no managed bodies. The runtime supplies each member and turns a call into
 * IDispatch::Invoke with the member's DispId, passing the arguments as VARIANTs. Control-specific
 * methods use ids 64 to 104 and plain properties use 1 to 63, with standard negative ids for the
 * stock members. Indexed properties appear as get_/set_ method pairs that share an id, while plain
 * properties use C# property syntax. No state is kept on the managed side: every value is read
 * from or written to the control object behind the interface reference, so any ordering rule
 * between calls is enforced by the control and not here.
 */
namespace ChartfxLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control exposes this interface through IDispatch only, so every call goes out by DispId.
    /// Member names and their order in this list do not affect binding, but each DispId has to
    /// match the control exactly. If one is changed, calls reach a different member or fail at run
    /// time.
    /// </summary>
    [ComImport, Guid("2DC488B0-D891-101B-8652-00AA003A5593"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DChartfx
    {
        /// <summary>
        /// Negative DispIds such as -552 and -550 are the standard OLE ids (AboutBox and Refresh)
        /// and are not specific to this control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        void AboutBox();
        /// <summary>
        /// CloseData (0x41 = 65) returns a bool, which crosses IDispatch as a VARIANT_BOOL and is
        /// converted back. nType is a short, so an int argument needs an explicit cast, and any
        /// value outside -32768..32767 wraps on an unchecked cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x41)]
        bool CloseData(short nType);
        /// <summary>
        /// CopyBitmap (0x51 = 81) and CopyData (80) are neighbouring ids even though one is written
        /// in hex and the other in decimal. Both forms are the same int to the DispId attribute, so
        /// check the value itself rather than its notation.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x51)]
        int CopyBitmap();
        /// <summary>
        /// Takes no arguments, so nothing on this side shapes the call. The returned int is the
        /// control's own value and nothing here inspects it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(80)]
        int CopyData();
        /// <summary>
        /// DblClk (66) and RigClk (67) have the same (short, int) shape. Swapping their ids would
        /// still compile, but it would route each call to the other member.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x42)]
        int DblClk(short nType, int lExtra);
        /// <summary>
        /// The managed path is marshalled into a newly allocated BSTR for the call. The int result
        /// is handed back as is, and interpreting it is left to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x4c)]
        int ExportFile([MarshalAs(UnmanagedType.BStr)] string lpszNewValue);
        /// <summary>
        /// ImportFile (77) pairs with ExportFile (76), and ReadTemplate (79) with WriteTemplate
        /// (78). The ids within each pair differ by only one, so a swapped id is easy to miss and
        /// would turn a read into a write or the reverse.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x4d)]
        int ImportFile([MarshalAs(UnmanagedType.BStr)] string lpszNewValue);
        /// <summary>
        /// Language uses 0x4b = 75, and sResource goes out as a BSTR like the file paths. Its
        /// expected content is defined by the control alone.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x4b)]
        int Language([MarshalAs(UnmanagedType.BStr)] string sResource);
        /// <summary>
        /// Indexed properties are declared as separate get_ and set_ methods that share one DispId,
        /// for example 0x5f for both get_FixLeg and set_FixLeg. Both halves of a pair have to keep
        /// the same id.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_FixLeg(short index);
        /// <summary>
        /// String getters return a BSTR that the marshaller turns into a managed string and then
        /// frees. The caller gets an ordinary string and has nothing to release.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x61)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_KeySer(short index);
        /// <summary>
        /// KeyLeg (0x5e = 94) and KeySer (0x61 = 97) are different properties. The getters here are
        /// not in id order, so pair a getter with its setter by number, not by position.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_KeyLeg(short index);
        /// <summary>
        /// Every indexed property takes a short index. A C# int needs an explicit cast, and an
        /// unchecked cast of 40000 becomes 40000 - 65536 = -25536.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5c)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Legend(short index);
        /// <summary>
        /// Which index range each property accepts is decided by the control. Nothing on this side
        /// checks the index before the call goes out.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5d)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_SerLeg(short index);
        /// <summary>
        /// StatusText uses 0x62 = 98, the same id as set_StatusText further down. Changing one
        /// without the other would split the read and the write across two members.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x62)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_StatusText(short index);
        /// <summary>
        /// Title uses 0x5b = 91, the first of the string-valued indexed ids. These run without a
        /// gap through 98: Title, Legend, SerLeg, KeyLeg, FixLeg, YLeg, KeySer and StatusText.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Title(short index);
        /// <summary>
        /// YLeg (0x60 = 96) is a string property. The plain YLegFont property (59) is a separate id
        /// and does not alias it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x60)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_YLeg(short index);
        /// <summary>
        /// OpenDataEx carries the lowest method id, 0x40 = 64, directly after the last plain
        /// property id 63. Method ids then run without gaps up to 0x68 = 104, so a new or changed
        /// id can be checked against that run.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x40)]
        int OpenDataEx(short nType, int n1, int n2);
        /// <summary>
        /// Handles and pointers travel here as 32-bit ints (hDC, lps). A 64-bit handle would be cut
        /// down to 32 bits, so this signature suits only 32-bit processes.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x49)]
        int Paint(int hDC, short nLeft, short nTop, short nRight, short nBottom, short wAction, int lps);
        /// <summary>
        /// The 70 here is decimal; it equals 0x46 and fills the slot between ShowDialog (0x45) and
        /// Scroll (0x47).
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(70)]
        int PrintIt();
        /// <summary>
        /// ReadTemplate (0x4f = 79) receives only the path as a BSTR. Opening and parsing the file
        /// happen inside the control, not here.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x4f)]
        int ReadTemplate([MarshalAs(UnmanagedType.BStr)] string lpszNewValue);
        /// <summary>
        /// lExtra is a 32-bit int. If a caller puts an address into it, the same 32-bit limit noted
        /// for Paint applies.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x43)]
        int RigClk(short nType, int lExtra);
        /// <summary>
        /// -550 is the standard refresh id. Apart from the setters, AboutBox and Refresh are the
        /// only void methods here, so neither reports a status value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-550)]
        void Refresh();
        /// <summary>
        /// Both parameters are 32-bit ints. If they carry window-message parameters, values from a
        /// 64-bit process would be cut down like the handles in Paint.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x47)]
        int Scroll(int wParam, int lParam);
        /// <summary>
        /// dwStyle takes the SetStatusItemConstants values, for example CHART_STCENTER or
        /// CHART_STLEFT | CHART_STITEM_BYPOS.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x48)]
        int SetStatusItem(short index, bool bText, short nID, bool bFrame, short nWidth, short nMin, short nDesp, int dwStyle);
        /// <summary>
        /// OLE_COLOR is carried as a uint and passed through as is, so 0x0000FF is handed over
        /// unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x4a)]
        int SetStripe(short index, double dMin, double dMax, [ComAliasName("StdType.OLE_COLOR")] uint rgb);
        /// <summary>
        /// nDialog and lExtra are passed as a short and a 32-bit int with no check on this side.
        /// What each value selects is up to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x45)]
        int ShowDialog(short nDialog, int lExtra);
        /// <summary>
        /// lpStatus is a raw 32-bit address, so the memory it points to has to stay fixed until the
        /// call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x44)]
        int Status(short nItems, int lpStatus);
        /// <summary>
        /// As with every int-returning method here, the result comes back as a plain int that
        /// nothing here inspects. A caller that needs to know about failure has to test the value
        /// itself.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x4e)]
        int WriteTemplate([MarshalAs(UnmanagedType.BStr)] string lpszNewValue);
        /// <summary>
        /// The setters return void, so the control cannot report a rejected index or value through
        /// a return code here.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x58)]
        void set_Adm(short index, double p1);
        /// <summary>
        /// Colour setters take a uint in OLE_COLOR form. A System.Drawing.Color should go through
        /// ColorTranslator.ToOle first, because Color.ToArgb puts alpha in the high byte and blue
        /// in the low byte, so its value would reach the control with the colour channels
        /// misplaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x57)]
        void set_BkColor(short index, [ComAliasName("StdType.OLE_COLOR")] uint p1);
        /// <summary>
        /// Color (0x56 = 86) and BkColor (0x57 = 87) both take an index and a uint. Mixing them up
        /// compiles without any warning.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x56)]
        void set_Color(short index, [ComAliasName("StdType.OLE_COLOR")] uint p1);
        /// <summary>
        /// Value, XValue, IniValue, Const and Adm all take a double. NaN or infinity is sent on
        /// unchanged, with no check on this side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x55)]
        void set_Const(short index, double p1);
        /// <summary>
        /// DecimalsNum (0x68 = 104) is the highest method id. It is indexed, unlike the plain
        /// Decimals property (15), and the two use separate ids.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x68)]
        void set_DecimalsNum(short index, short p1);
        /// <summary>
        /// Every setter here puts the index first and the new value, named p1, second. A string
        /// value is marshalled to a BSTR for the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5f)]
        void set_FixLeg(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        /// <summary>
        /// This 100 is decimal, equal to 0x64. Reading it as 0x100 = 256 would give an id that no
        /// member here uses.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(100)]
        void set_HFont(short index, short p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x54)]
        void set_IniValue(short index, double p1);
        /// <summary>
        /// ItemWidth (101), ItemStyle (102) and ItemColor (103) are consecutive ids. Width and
        /// style are shorts and the colour is an OLE_COLOR uint, so the value types differ even
        /// though the ids are adjacent.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x67)]
        void set_ItemColor(short index, [ComAliasName("StdType.OLE_COLOR")] uint p1);
        /// <summary>
        /// The style arrives as a short. An int or enum value must be cast, and anything above
        /// 32767 wraps to a negative number.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x66)]
        void set_ItemStyle(short index, short p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x65)]
        void set_ItemWidth(short index, short p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x61)]
        void set_KeySer(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5e)]
        void set_KeyLeg(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5c)]
        void set_Legend(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        /// <summary>
        /// Pattern (0x59 = 89) is a short-valued indexed property. get_Pattern reads through the
        /// same id.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x59)]
        void set_Pattern(short index, short p1);
        /// <summary>
        /// RGBFont (0x63 = 99) is the only colour-valued member in the 91 to 100 range. It takes an
        /// OLE_COLOR uint, not a font object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x63)]
        void set_RGBFont(short index, [ComAliasName("StdType.OLE_COLOR")] uint p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5d)]
        void set_SerLeg(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x62)]
        void set_StatusText(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x5b)]
        void set_Title(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        /// <summary>
        /// XValue (83), IniValue (84), Const (85) and Adm (88) are the double-valued indexed
        /// properties besides Value (82).
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x53)]
        void set_XValue(short index, double p1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x60)]
        void set_YLeg(short index, [MarshalAs(UnmanagedType.BStr)] string p1);
        /// <summary>
        /// get_Adm reads back through 0x58, the same id set_Adm writes. Because the setter returns
        /// nothing, reading the value back is a way to see what the control actually holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x58)]
        double get_Adm(short index);
        /// <summary>
        /// Returned colours are raw OLE_COLOR uints. ColorTranslator.FromOle turns one into a
        /// System.Drawing.Color, including the system-colour form that has the high bit set.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x57)]
        [return: ComAliasName("StdType.OLE_COLOR")]
        uint get_BkColor(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x68)]
        short get_DecimalsNum(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x59)]
        short get_Pattern(short index);
        /// <summary>
        /// Fonts uses an int value while HFont (DispId 100) uses a short; the two are separate
        /// properties with different ids, so one cannot replace the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(90)]
        int get_Fonts(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x66)]
        short get_ItemStyle(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x55)]
        double get_Const(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x67)]
        [return: ComAliasName("StdType.OLE_COLOR")]
        uint get_ItemColor(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x54)]
        double get_IniValue(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x65)]
        short get_ItemWidth(short index);
        /// <summary>
        /// Both HFont halves use decimal 100 and a short value. Anything wider than 16 bits cannot
        /// pass through this property.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(100)]
        short get_HFont(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x53)]
        double get_XValue(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x56)]
        [return: ComAliasName("StdType.OLE_COLOR")]
        uint get_Color(short index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x63)]
        [return: ComAliasName("StdType.OLE_COLOR")]
        uint get_RGBFont(short index);
        /// <summary>
        /// set_Fonts appears at the end, away from its getter, and binds only through the shared
        /// DispId 90; for a dispatch-only interface its place in the list makes no difference.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(90)]
        void set_Fonts(short index, int p1);
        /// <summary>
        /// Plain properties, in DispId order. Colours travel as OLE_COLOR (uint) and fonts as
        /// stdole.IFontDisp, which the Ax wrapper converts.
        /// </summary>
        [DispId(1)]
        short ThisSerie
        {
            // Plain property accessors carry InternalCall but not PreserveSig. The runtime issues
            // a property get or put on the property's DispId instead of a method call.
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ThisPoint (2), like ThisSerie (1), is a short. Index values above 32767 cannot be
        /// expressed through it.
        /// </summary>
        [DispId(2)]
        short ThisPoint
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// Bool properties travel as VARIANT_BOOL, with -1 for true and 0 for false. The runtime
        /// converts in both directions, so callers work with plain C# bools.
        /// </summary>
        [DispId(3)]
        bool AutoInvalidate
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(4)]
        short DesignDraw
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// Type (5) and Style (6) are 32-bit ints, while ChartType (42) is a short. They are
        /// separate ids, so a value meant for one cannot be assumed valid for another.
        /// </summary>
        [DispId(5)]
        int Type
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(6)]
        int Style
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// NSeries (7) and NValues (8) are shorts, so counts above 32767 cannot be set or read
        /// through them.
        /// </summary>
        [DispId(7)]
        short NSeries
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(8)]
        short NValues
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ComAliasName for OLE_COLOR records the intended type for tooling only. The value still
        /// moves as a uint.
        /// </summary>
        [DispId(9)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint ThisColor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(10)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint ThisBkColor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// LeftGap through BottomGap use consecutive ids 11 to 14 in left, right, top, bottom
        /// order, all as shorts.
        /// </summary>
        [DispId(11)]
        short LeftGap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(12)]
        short RightGap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(13)]
        short TopGap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(14)]
        short BottomGap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(15)]
        short Decimals
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(16)]
        short PointType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(17)]
        short Scheme
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(18)]
        short Stacked
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(19)]
        short Grid
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(20)]
        short WallWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(21)]
        short BarHorzGap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// View3D (22) and Chart3D (43) are two distinct bool properties with separate ids. Setting
        /// one does not go through the other's id.
        /// </summary>
        [DispId(22)]
        bool View3D
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(23)]
        int Angles3D
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(24)]
        short PixFactor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(25)]
        short LineWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(26)]
        short LineStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(27)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint LineColor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(28)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint LineBkColor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(29)]
        short FixedWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(30)]
        short FixedStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(31)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint FixedColor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(32)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint FixedBkColor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(33)]
        short FixedGap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(34)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint RGBBarHorz
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(35)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint RGBBk
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(36)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint RGB2DBk
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(37)]
        [ComAliasName("StdType.OLE_COLOR")]
        uint RGB3DBk
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(38)]
        bool ShowStatus
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// HText (39) is the only plain string property. It is marshalled as a BSTR in both
        /// directions.
        /// </summary>
        [DispId(39)]
        string HText
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)] set;
        }
        [DispId(40)]
        short ChartStatus
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(41)]
        short Edit
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(42)]
        short ChartType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(43)]
        bool Chart3D
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(44)]
        bool ToolBar
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(45)]
        bool PaletteBar
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(46)]
        bool PatternBar
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(47)]
        int CustTool
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ReturnValue is an ordinary read/write int at id 48. Nothing here ties it to the int
        /// results returned by the methods above.
        /// </summary>
        [DispId(48)]
        int ReturnValue
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(49)]
        bool AutoIncrement
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// ThisValue is the only double among the plain properties.
        /// </summary>
        [DispId(50)]
        double ThisValue
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(51)]
        short VertGridGap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(52)]
        short XLegType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(53)]
        short ConstType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// The eight font properties use ids 54 to 61, from LeftFont to LegendFont. They pass
        /// stdole.IFontDisp interface pointers, so the project needs a reference to the stdole
        /// interop assembly.
        /// </summary>
        [DispId(54)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp LeftFont
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(55)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp RightFont
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(56)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp TopFont
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(57)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp BottomFont
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(58)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp XLegFont
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(59)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp YLegFont
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(60)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp FixedFont
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(61)]
        [ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp LegendFont
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)] get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.Interface)] set;
        }
        [DispId(62)]
        short LegendWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// hCtlWnd (63) and the stock hWnd (-515) are both int handles with distinct ids. new
        /// IntPtr(value) rebuilds an IntPtr from either one on the managed side.
        /// </summary>
        [DispId(63)]
        int hCtlWnd
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// -504, -514 and -515 are the standard ids for the stock BorderStyle, Enabled and hWnd
        /// properties.
        /// </summary>
        [DispId(-504)]
        short BorderStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [DispId(-514)]
        bool Enabled
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// hWnd is declared with a setter as well as a getter. Whether a write is accepted is
        /// decided by the control at run time.
        /// </summary>
        [DispId(-515)]
        int hWnd
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// The indexed Value property: one point of the series chosen by ThisSerie.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x52)]
        double get_Value(short index);
        /// <summary>
        /// set_Value shares 0x52 = 82 with get_Value, and both take the short index first. For
        /// example, set_Value(5, 12.5) writes point 5, and get_Value(5) then reads back whatever
        /// the control stored.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x52)]
        void set_Value(short index, double p1);
    }
}
