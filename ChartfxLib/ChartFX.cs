/*
 * Defines named numeric values for a charting library as compile-time constants and enums.
 * Abstract classes that hold only const ints group values meant to be combined or passed as plain
 * integers. Enums number consecutive choices from zero. Being constants, these values are copied
 * into calling code when it compiles, so changing one here affects only callers that are
 * recompiled.
 */
namespace ChartfxLib
{
    /// <summary>
    /// The CCC_, CCS_ and CCP_ prefixes each form their own group and reuse the same small numbers
    /// (CCS_LEGEND and CCP_SERIE are both 0), so a value only has meaning together with its group.
    /// </summary>
    public abstract class OtherConstants
    {
        // Fields
        public const int CCC_BARHORZ = 4;
        public const int CCC_BKGND = 5;
        public const int CCC_BKLEGEND = 2;
        public const int CCC_BKSERLEGEND = 3;
        public const int CCC_SERIE = 0;
        public const int CCC_SERIEBK = 1;
        public const int CCC_2DBK = 6;
        public const int CCC_3DBK = 7;
        public const int CCS_LEGEND = 0;
        public const int CCS_SERLEGEND = 1;
        public const int CCP_SERIE = 0;
        public const int CCP_ONE = 1;
    }

    /// <summary>
    /// Members run from 0 to 6 with no gaps; passing one where an int is expected needs an explicit
    /// cast.
    /// </summary>
    public enum PointTypeConstants
    {
        CHART_NONEMK = 0,
        CHART_RECTMK = 1,
        CHART_CIRCLEMK = 2,
        CHART_TRIANGLEMK = 3,
        CHART_MARBLEMK = 4,
        CHART_CUBEMK = 5,
        CHART_MANYMK = 6
    }

    public enum SchemeConstants
    {
        CHART_CSSOLID = 0,
        CHART_CSBWPATTERN = 1,
        CHART_CSPATTERN = 2
    }

    /// <summary>
    /// The left, center and right values 0, 1 and 2 form one small range.
    /// </summary>
    public abstract class SetStatusItemConstants
    {
        // Fields
        public const int CHART_STCENTER = 1;
        /// <summary>
        /// 0x4000 shares no bit with 0, 1 or 2, so OR-ing it with an alignment value (0x4000 | 2 =
        /// 0x4002) keeps both parts recoverable.
        /// </summary>
        public const int CHART_STITEM_BYPOS = 0x4000;
        public const int CHART_STLEFT = 0;
        public const int CHART_STRIGHT = 2;
    }

    public enum StackedConstants
    {
        CHART_NOSTACKED = 0,
        CHART_STACKED = 1,
        CHART_STACKED100 = 2
    }

    /// <summary>
    /// Apart from CS_ALL and CS_CHDEFAULT, each value is a distinct single bit, so styles combine
    /// with bitwise OR, e.g. CS_CHBAR | CS_3D = 0x2002.
    /// </summary>
    public abstract class StyleConstants
    {
        // Fields
        public const int CS_ALL = -1;
        public const int CS_CHAREA = 0x20;
        public const int CS_CHBAR = 2;
        /// <summary>
        /// 0xfff sets the low twelve bits, covering every chart-kind bit from CS_CHLINE (1) to
        /// CS_CHHILOW (0x100).
        /// </summary>
        public const int CS_CHDEFAULT = 0xfff;
        public const int CS_CHHILOW = 0x100;
        public const int CS_CHLINE = 1;
        public const int CS_CHMARK = 8;
        public const int CS_CHPARETO = 0x40;
        public const int CS_CHPIE = 0x10;
        public const int CS_CHSCATTER = 0x80;
        public const int CS_CHSPLINE = 4;
        public const int CS_CLOSEABLE = 0x40000000;
        public const int CS_COPY = 0x20000000;
        public const int CS_EDITABLE = 0x100000;
        public const int CS_FILEEXPORT = 0x200000;
        public const int CS_FILEIMPORT = 0x400000;
        public const int CS_FONTS = 0x80000;
        public const int CS_GRID = 0x4000000;
        public const int CS_HORZ = 0x4000;
        public const int CS_MINMAX = 0x1000;
        public const int CS_PRINTABLE = 0x1000000;
        public const int CS_RESIZEABLE = 0x8000000;
        public const int CS_SCALE = 0x20000;
        public const int CS_SCROLLABLE = 0x800000;
        public const int CS_SHOWPOINT = 0x10000;
        public const int CS_TEMPLATE = 0x10000000;
        public const int CS_TITLES = 0x40000;
        public const int CS_TOGETHER = 0x8000;
        public const int CS_3D = 0x2000;
        public const int CS_3DVIEW = 0x2000000;
    }

    public enum TitleConstants
    {
        CHART_LEFTTIT = 0,
        CHART_RIGHTTIT = 1,
        CHART_TOPTIT = 2,
        CHART_BOTTOMTIT = 3
    }

    /// <summary>
    /// Every value is a distinct single bit between 0x100 and 0x800000, so flags combine with
    /// bitwise OR without overlapping.
    /// </summary>
    public abstract class TypeConstants
    {
        // Fields
        public const int CT_CLUSTER = 0x20000;
        public const int CT_DLGGRAY = 0x80000;
        public const int CT_EACHBAR = 0x10000;
        public const int CT_LEGEND = 0x1000;
        public const int CT_MENU = 0x400000;
        public const int CT_PALETTE = 0x800;
        public const int CT_PATTERN = 0x100000;
        public const int CT_POINTS = 0x4000;
        public const int CT_SCATTERLINE = 0x800000;
        public const int CT_SHOWDATA = 0x40000;
        public const int CT_SHOWVALUES = 0x200000;
        public const int CT_SHOWZERO = 0x8000;
        public const int CT_TOGETHER = 0x2000;
        public const int CT_TOOL = 0x400;
        public const int CT_3D = 0x100;
        public const int CT_HORZ = 0x200;
    }
}
