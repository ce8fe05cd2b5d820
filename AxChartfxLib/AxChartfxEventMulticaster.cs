namespace AxChartfxLib
{
    using AxHost = ActiveXHost.AxHost;

    /// <summary>
    /// This class contains the public event members for AxChartfx.  For each of the
    /// event interfaces implemented by the COM control, a corresponding hidden eventmulticaster
    /// is created.  Each eventmulticaster manages it's registered event delegates, and calls
    /// all clients in order when an event is received on the interface that it is associated with.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxChartfxEventMulticaster : ChartfxLib._DChartfxEvents
    {
        /// <summary>
        /// Set only in the constructor and never replaced, so every event from this sink goes to
        /// the same wrapper.
        /// </summary>
        private AxChartfx parent;
        
        /// <summary>
        /// AxChartfxEventMulticaster ctor
        /// </summary>
        public AxChartfxEventMulticaster(AxChartfx parent)
        {
            // Every event method dereferences parent, so a null parent throws on the first event
            // and not here.
            this.parent = parent;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void LButtonDblClk(short x, short y, short nSerie, int nPoint, ref short nRes)
        {
            // The incoming nRes seeds the event args, so if no handler changes it the control gets
            // its own value back.
            _DChartfxEvents_LButtonDblClkEvent e = new _DChartfxEvents_LButtonDblClkEvent(x, 
                y, 
                nSerie, 
                nPoint, 
                nRes);
            // The wrapper, not this multicaster, is passed as sender, so handlers see the control
            // they subscribed to.
            parent.RaiseOnLButtonDblClk(parent, e);
            // Copy the result back only after every handler has run, so the control gets whatever
            // value the last handler left in e.nRes. The event args hold their own copy, so
            // without this line a handler's result never reaches the control.
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void RButtonDown(short x, short y, short nSerie, int nPoint, ref short nRes)
        {
            _DChartfxEvents_RButtonDownEvent e = new _DChartfxEvents_RButtonDownEvent(x, 
                y, 
                nSerie, 
                nPoint, 
                nRes);
            parent.RaiseOnRButtonDown(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ChangeValue(double dValue, short nSerie, int nPoint, ref short nRes)
        {
            _DChartfxEvents_ChangeValueEvent e = new _DChartfxEvents_ChangeValueEvent(dValue, 
                nSerie, 
                nPoint, 
                nRes);
            parent.RaiseOnChangeValue(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ChangeString(short nType, int nIndex, ref short nRes)
        {
            _DChartfxEvents_ChangeStringEvent e = new _DChartfxEvents_ChangeStringEvent(nType, 
                nIndex, 
                nRes);
            parent.RaiseOnChangeString(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ChangeColor(short nType, short nIndex, ref short nRes)
        {
            _DChartfxEvents_ChangeColorEvent e = new _DChartfxEvents_ChangeColorEvent(nType, 
                nIndex, 
                nRes);
            parent.RaiseOnChangeColor(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void Destroy()
        {
            // Destroy, ReadFile and ReadTemplate carry no arguments and no result code, so a plain
            // EventArgs is enough and nothing flows back to the control.
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnDestroy(parent, e);
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ReadFile()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnReadFile(parent, e);
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ChangePalette(short nIndex, ref short nRes)
        {
            _DChartfxEvents_ChangePaletteEvent e = new _DChartfxEvents_ChangePaletteEvent(nIndex, 
                nRes);
            parent.RaiseOnChangePalette(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ChangeFont(short nIndex, ref short nRes)
        {
            _DChartfxEvents_ChangeFontEvent e = new _DChartfxEvents_ChangeFontEvent(nIndex, 
                nRes);
            parent.RaiseOnChangeFont(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ReadTemplate()
        {
            System.EventArgs e = new System.EventArgs();
            // This raise method's name ends in "Event", unlike the other forwarders, so search for
            // it by its full name.
            parent.RaiseOnReadTemplateEvent(parent, e);
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ChangePattern(short nType, short nIndex, ref short nRes)
        {
            _DChartfxEvents_ChangePatternEvent e = new _DChartfxEvents_ChangePatternEvent(nType, 
                nIndex, 
                nRes);
            parent.RaiseOnChangePattern(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ChangePattPal(short nIndex, ref short nRes)
        {
            _DChartfxEvents_ChangePattPalEvent e = new _DChartfxEvents_ChangePattPalEvent(nIndex, 
                nRes);
            parent.RaiseOnChangePattPal(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void Menu(int wParam, short nSerie, int nPoint, ref short nRes)
        {
            // The menu parameter is forwarded unchanged. Its meaning is left to the handler.
            _DChartfxEvents_MenuEvent e = new _DChartfxEvents_MenuEvent(wParam, 
                nSerie, 
                nPoint, 
                nRes);
            parent.RaiseOnMenu(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void ChangeType(short nType, ref short nRes)
        {
            _DChartfxEvents_ChangeTypeEvent e = new _DChartfxEvents_ChangeTypeEvent(nType, 
                nRes);
            parent.RaiseOnChangeType(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void UserScroll(int wScrollMsg, int wScrollParam, ref short nRes)
        {
            // Both scroll values are forwarded unchanged. The handler decides what they mean and
            // which result to hand back.
            _DChartfxEvents_UserScrollEvent e = new _DChartfxEvents_UserScrollEvent(wScrollMsg, 
                wScrollParam, 
                nRes);
            parent.RaiseOnUserScroll(parent, e);
            nRes = e.nRes;
        }
        
        // Forwards unmanaged native event to the AxChartfx delegates.
        public virtual void GetLegend(short nType, ref short nRes)
        {
            _DChartfxEvents_GetLegendEvent e = new _DChartfxEvents_GetLegendEvent(nType, 
                nRes);
            parent.RaiseOnGetLegend(parent, e);
            nRes = e.nRes;
        }
    }
}
