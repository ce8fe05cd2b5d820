namespace AxChartfxLib
{
    using System;

    #region Event Arguments Classes
    /// <summary>
    /// DChartfxEvents_LButtonDblClkEvent
    /// </summary>
    public class _DChartfxEvents_LButtonDblClkEvent
    {
        /// <summary>
        /// x field
        /// </summary>
        public short x;

        /// <summary>
        /// y field
        /// </summary>
        public short y;

        /// <summary>
        /// nSerie field
        /// </summary>
        public short nSerie;

        /// <summary>
        /// nPoint field
        /// </summary>
        public int nPoint;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_LButtonDblClkEvent
        /// </summary>
        /// <param name="x">x</param>
        /// <param name="y">y</param>
        /// <param name="nSerie">nSerie</param>
        /// <param name="nPoint">nPoint</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_LButtonDblClkEvent(short x, short y, short nSerie, int nPoint, short nRes) 
        {
            // x and y are short, so the raiser must narrow any wider coordinate first. An
            // unchecked cast of 40000 arrives here as -25536 (40000 - 65536).
            this.x = x;
            // This class does not derive from EventArgs and checks nothing. Every argument is
            // stored exactly as passed, so a negative or out-of-range coordinate, series or point
            // reaches the handler unchanged.
            this.y = y;
            this.nSerie = nSerie;
            // nPoint is int while nSerie is short, so a point index can reach 2147483647 but a
            // series index only 32767.
            this.nPoint = nPoint;
            // The fields are public and writable, so a handler can change nRes or any other field.
            // Only code that reads this same instance after the handlers have run sees the change.
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_RButtonDownEvent
    /// </summary>
    public class _DChartfxEvents_RButtonDownEvent
    {
        /// <summary>
        /// x field
        /// </summary>
        public short x;

        /// <summary>
        /// y field
        /// </summary>
        public short y;

        /// <summary>
        /// nSerie field
        /// </summary>
        public short nSerie;

        /// <summary>
        /// nPoint field
        /// </summary>
        public int nPoint;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_RButtonDownEvent
        /// </summary>
        /// <param name="x">x</param>
        /// <param name="y">y</param>
        /// <param name="nSerie">nSerie</param>
        /// <param name="nPoint">nPoint</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_RButtonDownEvent(short x, short y, short nSerie, int nPoint, short nRes) 
        {
            // These are the same fields and types as the double-click arguments, but with no
            // shared base. Code that handles both must read each class separately.
            this.x = x;
            this.y = y;
            this.nSerie = nSerie;
            this.nPoint = nPoint;
            // With several handlers attached, they all receive this one instance in subscription
            // order. The nRes value left by the last handler to run is what remains on it.
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_ChangeValueEvent
    /// </summary>
    public class _DChartfxEvents_ChangeValueEvent
    {
        /// <summary>
        /// dValue field
        /// </summary>
        public double dValue;

        /// <summary>
        /// nSerie field
        /// </summary>
        public short nSerie;

        /// <summary>
        /// nPoint field
        /// </summary>
        public int nPoint;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_ChangeValueEvent
        /// </summary>
        /// <param name="dValue">dValue</param>
        /// <param name="nSerie">nSerie</param>
        /// <param name="nPoint">nPoint</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_ChangeValueEvent(double dValue, short nSerie, int nPoint, short nRes) 
        {
            // dValue is stored without any range or finiteness check, so NaN or infinity reaches
            // handlers as is.
            this.dValue = dValue;
            this.nSerie = nSerie;
            this.nPoint = nPoint;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_ChangeStringEvent
    /// </summary>
    public class _DChartfxEvents_ChangeStringEvent
    {
        /// <summary>
        /// nType field
        /// </summary>
        public short nType;

        /// <summary>
        /// nIndex field
        /// </summary>
        public int nIndex;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_ChangeStringEvent
        /// </summary>
        /// <param name="nType">nType</param>
        /// <param name="nIndex">nIndex</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_ChangeStringEvent(short nType, int nIndex, short nRes) 
        {
            // nIndex here is int, unlike the short nIndex of the colour, palette, font and pattern
            // arguments. A handler path shared across these events must therefore widen the index
            // to int.
            this.nType = nType;
            this.nIndex = nIndex;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_ChangeColorEvent
    /// </summary>
    public class _DChartfxEvents_ChangeColorEvent
    {
        /// <summary>
        /// nType field
        /// </summary>
        public short nType;

        /// <summary>
        /// nIndex field
        /// </summary>
        public short nIndex;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_ChangeColorEvent
        /// </summary>
        /// <param name="nType">nType</param>
        /// <param name="nIndex">nIndex</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_ChangeColorEvent(short nType, short nIndex, short nRes) 
        {
            // These are the same field names and types as the pattern change arguments, but the
            // two are distinct classes and one cannot be passed where the other is expected.
            this.nType = nType;
            this.nIndex = nIndex;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_ChangePaletteEvent
    /// </summary>
    public class _DChartfxEvents_ChangePaletteEvent
    {
        /// <summary>
        /// nIndex field
        /// </summary>
        public short nIndex;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_ChangePaletteEvent
        /// </summary>
        /// <param name="nIndex">nIndex</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_ChangePaletteEvent(short nIndex, short nRes) 
        {
            // Only an index and nRes are carried. The palette contents themselves are not part of
            // these arguments.
            this.nIndex = nIndex;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_ChangeFontEvent
    /// </summary>
    public class _DChartfxEvents_ChangeFontEvent
    {
        /// <summary>
        /// nIndex field
        /// </summary>
        public short nIndex;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_ChangeFontEvent
        /// </summary>
        /// <param name="nIndex">nIndex</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_ChangeFontEvent(short nIndex, short nRes) 
        {
            // Only an index and nRes are carried. No font object travels with this event.
            this.nIndex = nIndex;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_ChangePatternEvent
    /// </summary>
    public class _DChartfxEvents_ChangePatternEvent
    {
        /// <summary>
        /// nType field
        /// </summary>
        public short nType;

        /// <summary>
        /// nIndex field
        /// </summary>
        public short nIndex;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_ChangePatternEvent
        /// </summary>
        /// <param name="nType">nType</param>
        /// <param name="nIndex">nIndex</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_ChangePatternEvent(short nType, short nIndex, short nRes) 
        {
            this.nType = nType;
            this.nIndex = nIndex;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_ChangePattPalEvent
    /// </summary>
    public class _DChartfxEvents_ChangePattPalEvent
    {
        /// <summary>
        /// nIndex field
        /// </summary>
        public short nIndex;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_ChangePattPalEvent
        /// </summary>
        /// <param name="nIndex">nIndex</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_ChangePattPalEvent(short nIndex, short nRes) 
        {
            // Only an index and nRes are carried, the same shape as the palette change arguments
            // but a separate type.
            this.nIndex = nIndex;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_MenuEvent
    /// </summary>
    public class _DChartfxEvents_MenuEvent
    {
        /// <summary>
        /// wParam field
        /// </summary>
        public int wParam;

        /// <summary>
        /// nSerie field
        /// </summary>
        public short nSerie;

        /// <summary>
        /// nPoint field
        /// </summary>
        public int nPoint;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_MenuEvent
        /// </summary>
        /// <param name="wParam">wParam</param>
        /// <param name="nSerie">nSerie</param>
        /// <param name="nPoint">nPoint</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_MenuEvent(int wParam, short nSerie, int nPoint, short nRes) 
        {
            // wParam is kept as one int and is not decoded here. Handlers receive the raw value.
            this.wParam = wParam;
            this.nSerie = nSerie;
            this.nPoint = nPoint;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_ChangeTypeEvent
    /// </summary>
    public class _DChartfxEvents_ChangeTypeEvent
    {
        /// <summary>
        /// nType field
        /// </summary>
        public short nType;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_ChangeTypeEvent
        /// </summary>
        /// <param name="nType">nType</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_ChangeTypeEvent(short nType, short nRes) 
        {
            // nType is short, so only values from -32768 to 32767 can be reported through this
            // event.
            this.nType = nType;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_UserScrollEvent
    /// </summary>
    public class _DChartfxEvents_UserScrollEvent
    {
        /// <summary>
        /// wScrollMsg field
        /// </summary>
        public int wScrollMsg;

        /// <summary>
        /// wScrollParam field
        /// </summary>
        public int wScrollParam;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_UserScrollEvent
        /// </summary>
        /// <param name="wScrollMsg">wScrollMsg</param>
        /// <param name="wScrollParam">wScrollParam</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_UserScrollEvent(int wScrollMsg, int wScrollParam, short nRes) 
        {
            // Both scroll values are stored raw as int, and nothing here splits or range-checks
            // them.
            this.wScrollMsg = wScrollMsg;
            this.wScrollParam = wScrollParam;
            this.nRes = nRes;
        }
    }

    /// <summary>
    /// DChartfxEvents_GetLegendEvent
    /// </summary>
    public class _DChartfxEvents_GetLegendEvent
    {
        /// <summary>
        /// nType field
        /// </summary>
        public short nType;

        /// <summary>
        /// nRes field
        /// </summary>
        public short nRes;

        /// <summary>
        /// Constructor for DChartfxEvents_GetLegendEvent
        /// </summary>
        /// <param name="nType">nType</param>
        /// <param name="nRes">nRes</param>
        public _DChartfxEvents_GetLegendEvent(short nType, short nRes) 
        {
            // This instance is handed to every attached handler in turn, so a field written by one
            // handler is visible to the handlers that run after it.
            this.nType = nType;
            this.nRes = nRes;
        }
    }
    #endregion

    #region EventHandler delegates
    /// <summary>
    /// Delegate for DChartfxEvents_LButtonDblClkEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_LButtonDblClkEventHandler(object sender, _DChartfxEvents_LButtonDblClkEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_RButtonDownEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_RButtonDownEventHandler(object sender, _DChartfxEvents_RButtonDownEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_ChangeValueEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_ChangeValueEventHandler(object sender, _DChartfxEvents_ChangeValueEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_ChangeStringEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_ChangeStringEventHandler(object sender, _DChartfxEvents_ChangeStringEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_ChangeColorEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_ChangeColorEventHandler(object sender, _DChartfxEvents_ChangeColorEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_ChangePaletteEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_ChangePaletteEventHandler(object sender, _DChartfxEvents_ChangePaletteEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_ChangeFontEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_ChangeFontEventHandler(object sender, _DChartfxEvents_ChangeFontEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_ChangePatternEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_ChangePatternEventHandler(object sender, _DChartfxEvents_ChangePatternEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_ChangePattPalEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_ChangePattPalEventHandler(object sender, _DChartfxEvents_ChangePattPalEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_MenuEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_MenuEventHandler(object sender, _DChartfxEvents_MenuEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_ChangeTypeEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_ChangeTypeEventHandler(object sender, _DChartfxEvents_ChangeTypeEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_UserScrollEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_UserScrollEventHandler(object sender, _DChartfxEvents_UserScrollEvent e);

    /// <summary>
    /// Delegate for DChartfxEvents_GetLegendEventHandler
    /// </summary>
    public delegate void _DChartfxEvents_GetLegendEventHandler(object sender, _DChartfxEvents_GetLegendEvent e);
    #endregion
}
