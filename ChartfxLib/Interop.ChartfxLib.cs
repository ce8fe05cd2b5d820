namespace ChartfxLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Security;
    
    
    [Guid("2DC488B1-D891-101B-8652-00AA003A5593")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DChartfxEvents {
        
        /// <summary>
        ///Item LButtonDblClk
        ///Parameters:
        ///x : short
        ///y : short
        ///nSerie : short
        ///nPoint : int
        ///nRes : short*
        ///</summary>
        [DispId(1)]
        void LButtonDblClk ([In] short x, [In] short y, [In] short nSerie, [In] int nPoint, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item RButtonDown
        ///Parameters:
        ///x : short
        ///y : short
        ///nSerie : short
        ///nPoint : int
        ///nRes : short*
        ///</summary>
        [DispId(2)]
        void RButtonDown ([In] short x, [In] short y, [In] short nSerie, [In] int nPoint, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item ChangeValue
        ///Parameters:
        ///dValue : double
        ///nSerie : short
        ///nPoint : int
        ///nRes : short*
        ///</summary>
        [DispId(3)]
        void ChangeValue ([In] double dValue, [In] short nSerie, [In] int nPoint, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item ChangeString
        ///Parameters:
        ///nType : short
        ///nIndex : int
        ///nRes : short*
        ///</summary>
        [DispId(4)]
        void ChangeString ([In] short nType, [In] int nIndex, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item ChangeColor
        ///Parameters:
        ///nType : short
        ///nIndex : short
        ///nRes : short*
        ///</summary>
        [DispId(5)]
        void ChangeColor ([In] short nType, [In] short nIndex, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item Destroy
        ///Parameters:
        ///</summary>
        [DispId(6)]
        void Destroy ();
        
        /// <summary>
        ///Item ReadFile
        ///Parameters:
        ///</summary>
        [DispId(7)]
        void ReadFile ();
        
        /// <summary>
        ///Item ChangePalette
        ///Parameters:
        ///nIndex : short
        ///nRes : short*
        ///</summary>
        [DispId(8)]
        void ChangePalette ([In] short nIndex, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item ChangeFont
        ///Parameters:
        ///nIndex : short
        ///nRes : short*
        ///</summary>
        [DispId(9)]
        void ChangeFont ([In] short nIndex, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item ReadTemplate
        ///Parameters:
        ///</summary>
        [DispId(10)]
        void ReadTemplate ();
        
        /// <summary>
        ///Item ChangePattern
        ///Parameters:
        ///nType : short
        ///nIndex : short
        ///nRes : short*
        ///</summary>
        [DispId(11)]
        void ChangePattern ([In] short nType, [In] short nIndex, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item ChangePattPal
        ///Parameters:
        ///nIndex : short
        ///nRes : short*
        ///</summary>
        [DispId(12)]
        void ChangePattPal ([In] short nIndex, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item Menu
        ///Parameters:
        ///wParam : int
        ///nSerie : short
        ///nPoint : int
        ///nRes : short*
        ///</summary>
        [DispId(13)]
        void Menu ([In] int wParam, [In] short nSerie, [In] int nPoint, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item ChangeType
        ///Parameters:
        ///nType : short
        ///nRes : short*
        ///</summary>
        [DispId(14)]
        void ChangeType ([In] short nType, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item UserScroll
        ///Parameters:
        ///wScrollMsg : int
        ///wScrollParam : int
        ///nRes : short*
        ///</summary>
        [DispId(15)]
        void UserScroll ([In] int wScrollMsg, [In] int wScrollParam, [In, Out] ref short nRes);
        
        /// <summary>
        ///Item GetLegend
        ///Parameters:
        ///nType : short
        ///nRes : short*
        ///</summary>
        [DispId(16)]
        void GetLegend ([In] short nType, [In, Out] ref short nRes);
    }

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_LButtonDblClkEventHandler(short x, short y, short nSerie, int nPoint, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_RButtonDownEventHandler(short x, short y, short nSerie, int nPoint, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ChangeValueEventHandler(double dValue, short nSerie, int nPoint, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ChangeStringEventHandler(short nType, int nIndex, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ChangeColorEventHandler(short nType, short nIndex, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_DestroyEventHandler();

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ReadFileEventHandler();

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ChangePaletteEventHandler(short nIndex, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ChangeFontEventHandler(short nIndex, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ReadTemplateEventHandler();

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ChangePatternEventHandler(short nType, short nIndex, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ChangePattPalEventHandler(short nIndex, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_MenuEventHandler(int wParam, short nSerie, int nPoint, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_ChangeTypeEventHandler(short nType, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_UserScrollEventHandler(int wScrollMsg, int wScrollParam, ref short nRes);

    /// <remarks/>
    [ComVisible(false)]
    public delegate void _DChartfxEvents_GetLegendEventHandler(short nType, ref short nRes);
}
