/*
 * Receives chart control event callbacks through the _DChartfxEvents interface and forwards each
 * one to its own delegate field. Each callback method checks only its own field and calls it when
 * set, so an event with no handler does nothing. Handlers that take a ref short Cancel get the
 * caller's variable, so any value they write flows back to the event source; with no handler,
 * Cancel keeps the value it arrived with. The fields are public, so outside code assigns them
 * after the internal constructor has cleared them all.
 */
namespace ChartfxLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// ClassInterfaceType.None stops COM from building a class interface, so COM callers see only
    /// the implemented event interface; FHidden hides the type in type library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DChartfxEvents_SinkHelper : _DChartfxEvents
    {
        /// <summary>
        /// These are plain public delegate fields rather than events, so assigning one replaces any
        /// earlier handler; a multicast delegate built with += invokes every handler it holds.
        /// </summary>
        public _DChartfxEvents_LButtonDblClkEventHandler m_LButtonDblClkDelegate;
        public _DChartfxEvents_RButtonDownEventHandler m_RButtonDownDelegate;
        public _DChartfxEvents_ChangeValueEventHandler m_ChangeValueDelegate;
        public _DChartfxEvents_ChangeStringEventHandler m_ChangeStringDelegate;
        public _DChartfxEvents_ChangeColorEventHandler m_ChangeColorDelegate;
        public _DChartfxEvents_DestroyEventHandler m_DestroyDelegate;
        public _DChartfxEvents_ReadFileEventHandler m_ReadFileDelegate;
        public _DChartfxEvents_ChangePaletteEventHandler m_ChangePaletteDelegate;
        public _DChartfxEvents_ChangeFontEventHandler m_ChangeFontDelegate;
        public _DChartfxEvents_ReadTemplateEventHandler m_ReadTemplateDelegate;
        public _DChartfxEvents_ChangePatternEventHandler m_ChangePatternDelegate;
        public _DChartfxEvents_ChangePattPalEventHandler m_ChangePattPalDelegate;
        public _DChartfxEvents_MenuEventHandler m_MenuDelegate;
        public _DChartfxEvents_ChangeTypeEventHandler m_ChangeTypeDelegate;
        public _DChartfxEvents_UserScrollEventHandler m_UserScrollDelegate;
        public _DChartfxEvents_GetLegendEventHandler m_GetLegendDelegate;
        /// <summary>
        /// Set to zero by the constructor; no method in this class reads or changes it.
        /// </summary>
        public int m_dwCookie;

        public void LButtonDblClk(short ChartArea, short SerId, short DatPoi, int Modifier, ref short Cancel)
        {
            // A null field means the event is simply dropped, with no exception and Cancel left
            // untouched.
            if (this.m_LButtonDblClkDelegate != null)
            {
                // Cancel is passed by ref, so a handler that sets it to 1 makes the event source
                // see 1 when this method returns.
                this.m_LButtonDblClkDelegate(ChartArea, SerId, DatPoi, Modifier, ref Cancel);
            }
        }

        public void RButtonDown(short ChartArea, short SerId, short DatPoi, int Modifier, ref short Cancel)
        {
            if (this.m_RButtonDownDelegate != null)
            {
                this.m_RButtonDownDelegate(ChartArea, SerId, DatPoi, Modifier, ref Cancel);
            }
        }

        /// <summary>
        /// DatPoi is an int here but a short in the mouse callbacks; each value is passed on with
        /// exactly the type it was received in.
        /// </summary>
        public void ChangeValue(double Value, short SerId, int DatPoi, ref short Cancel)
        {
            if (this.m_ChangeValueDelegate != null)
            {
                this.m_ChangeValueDelegate(Value, SerId, DatPoi, ref Cancel);
            }
        }

        /// <summary>
        /// Only the series and point indices arrive; the new string itself is not part of this
        /// callback.
        /// </summary>
        public void ChangeString(short SerId, int DatPoi, ref short Cancel)
        {
            if (this.m_ChangeStringDelegate != null)
            {
                this.m_ChangeStringDelegate(SerId, DatPoi, ref Cancel);
            }
        }

        public void ChangeColor(short SerId, short DatPoi, ref short Cancel)
        {
            if (this.m_ChangeColorDelegate != null)
            {
                this.m_ChangeColorDelegate(SerId, DatPoi, ref Cancel);
            }
        }

        /// <summary>
        /// Destroy, ReadFile and ReadTemplate carry no arguments and no Cancel, so their handlers
        /// can react but cannot veto anything.
        /// </summary>
        public void Destroy()
        {
            if (this.m_DestroyDelegate != null)
            {
                this.m_DestroyDelegate();
            }
        }

        public void ReadFile()
        {
            if (this.m_ReadFileDelegate != null)
            {
                this.m_ReadFileDelegate();
            }
        }

        public void ChangePalette(short Palette, ref short Cancel)
        {
            if (this.m_ChangePaletteDelegate != null)
            {
                this.m_ChangePaletteDelegate(Palette, ref Cancel);
            }
        }

        public void ChangeFont(short Fonts, ref short Cancel)
        {
            if (this.m_ChangeFontDelegate != null)
            {
                this.m_ChangeFontDelegate(Fonts, ref Cancel);
            }
        }

        public void ReadTemplate()
        {
            if (this.m_ReadTemplateDelegate != null)
            {
                this.m_ReadTemplateDelegate();
            }
        }

        public void ChangePattern(short Pattern, short SerId, ref short Cancel)
        {
            if (this.m_ChangePatternDelegate != null)
            {
                this.m_ChangePatternDelegate(Pattern, SerId, ref Cancel);
            }
        }

        public void ChangePattPal(short PattPal, ref short Cancel)
        {
            if (this.m_ChangePattPalDelegate != null)
            {
                this.m_ChangePattPalDelegate(PattPal, ref Cancel);
            }
        }

        /// <summary>
        /// All four values are forwarded unchanged, including the menu value and chart area, which
        /// the handler must interpret itself.
        /// </summary>
        public void Menu(int MenuValue, short Chart_Area, int DatPoi, ref short Cancel)
        {
            if (this.m_MenuDelegate != null)
            {
                this.m_MenuDelegate(MenuValue, Chart_Area, DatPoi, ref Cancel);
            }
        }

        public void ChangeType(short type, ref short Cancel)
        {
            if (this.m_ChangeTypeDelegate != null)
            {
                this.m_ChangeTypeDelegate(type, ref Cancel);
            }
        }

        /// <summary>
        /// The scroll and control values pass straight through; only Cancel can come back changed.
        /// </summary>
        public void UserScroll(int ScrollValue, int ControlValue, ref short Cancel)
        {
            if (this.m_UserScrollDelegate != null)
            {
                this.m_UserScrollDelegate(ScrollValue, ControlValue, ref Cancel);
            }
        }

        public void GetLegend(short type, ref short Cancel)
        {
            if (this.m_GetLegendDelegate != null)
            {
                this.m_GetLegendDelegate(type, ref Cancel);
            }
        }

        /// <summary>
        /// Being internal, only code in the same assembly can construct the sink; the explicit zero
        /// and null assignments equal the field defaults, so every event starts with no handler.
        /// </summary>
        internal _DChartfxEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_LButtonDblClkDelegate = null;
            this.m_RButtonDownDelegate = null;
            this.m_ChangeValueDelegate = null;
            this.m_ChangeStringDelegate = null;
            this.m_ChangeColorDelegate = null;
            this.m_DestroyDelegate = null;
            this.m_ReadFileDelegate = null;
            this.m_ChangePaletteDelegate = null;
            this.m_ChangeFontDelegate = null;
            this.m_ReadTemplateDelegate = null;
            this.m_ChangePatternDelegate = null;
            this.m_ChangePattPalDelegate = null;
            this.m_MenuDelegate = null;
            this.m_ChangeTypeDelegate = null;
            this.m_UserScrollDelegate = null;
            this.m_GetLegendDelegate = null;
        }
    }
}
