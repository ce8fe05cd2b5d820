// Stand-ins for small parts of Microsoft's ActiveX libraries that Dochádzkomer names: the toolbar button state
// constant (ComctlLib), the CommonDialog control (AxMSComDlg, placed on a form but never called), the MonthView
// event argument types (AxMSComCtl2) and the MSComm event constants (MSCommLib) – only the members the code uses.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace ComctlLib
{
    public enum ValueConstants
    {
        tbrPressed = 1
    }
}

namespace MSCommLib
{
    public enum CommEventConstants
    {
        comEventBreak = 1001,
        comEventFrame = 1004,
        comEventOverrun = 1006,
        comEventCDTO = 1007,
        comEventDCB = 1011
    }
}

namespace AxMSComDlg
{
    /// <summary>The dialog control is invisible at run time; the program opens its files with WinForms dialogs.</summary>
    public class AxCommonDialog : Control, ISupportInitialize
    {
        public AxCommonDialog() { Visible = false; }

        public void BeginInit() { }
        public void EndInit() { }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get { return null; } set { } }
    }
}

namespace AxMSComCtl2
{
    public class DMonthViewEvents_DateClickEvent
    {
        public DateTime dateClicked;
        public DMonthViewEvents_DateClickEvent(DateTime dateClicked) { this.dateClicked = dateClicked; }
    }

    public class DMonthViewEvents_DateDblClickEvent
    {
        public DateTime dateDblClicked;
        public DMonthViewEvents_DateDblClickEvent(DateTime dateDblClicked) { this.dateDblClicked = dateDblClicked; }
    }
}
