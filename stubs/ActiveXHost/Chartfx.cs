// Stand-in for the ChartFX ActiveX chart control (_DChartfx): keeps the data the code sets (OpenDataEx /
// CloseData, set_Value per ThisSerie, set_Color, set_Adm axis limits, ChartType, Chart3D, Decimals,
// FixedGap, the other properties as plain values) and paints it plainly as bars (or lines for
// ChartType 1) on its host; CopyBitmap puts the painted chart on the clipboard.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ChartfxLib;

namespace ActiveXHost
{
    [Guid("8996B0A1-D7BE-101B-8650-00AA003A5593")]
    public class Chartfx : ConnectionPointContainer, _DChartfx, IHostedObject
    {
        private const int COD_VALUES = 1;
        private const int COD_COLORS = 3;

        private Control host;
        private readonly Dictionary<string, object> props = new Dictionary<string, object>();
        private readonly Dictionary<string, Dictionary<short, object>> indexed = new Dictionary<string, Dictionary<short, object>>();
        private readonly Dictionary<short, Dictionary<short, double>> values = new Dictionary<short, Dictionary<short, double>>();
        private readonly Dictionary<short, uint> colors = new Dictionary<short, uint>();
        private short nSeries = 1;
        private short nValues;
        private short thisSerie;

        public Chartfx() : base(typeof(_DChartfxEvents))
        {
            props["ChartType"] = (short)2;
            props["Decimals"] = (short)2;
        }

        public void SetHost(Control host)
        {
            if (this.host != null)
                this.host.Paint -= Host_Paint;
            this.host = host;
            if (host != null)
                host.Paint += Host_Paint;
        }

        private T Get<T>(string name)
        {
            object v;
            return props.TryGetValue(name, out v) ? (T)v : default(T);
        }

        private T GetAt<T>(string name, short index)
        {
            Dictionary<short, object> d;
            object v;
            return indexed.TryGetValue(name, out d) && d.TryGetValue(index, out v) ? (T)v : default(T);
        }

        private void SetAt(string name, short index, object value)
        {
            Dictionary<short, object> d;
            if (!indexed.TryGetValue(name, out d))
                indexed[name] = d = new Dictionary<short, object>();
            d[index] = value;
        }

        public int OpenDataEx(short nType, int n1, int n2)
        {
            if (nType == COD_VALUES)
            {
                nSeries = (short)n1;
                nValues = (short)n2;
                values.Clear();
            }
            else if (nType == COD_COLORS)
                colors.Clear();
            return 1;
        }

        public bool CloseData(short nType)
        {
            if (host != null)
                host.Invalidate();
            return true;
        }

        public void Refresh()
        {
            if (host != null)
                host.Invalidate();
        }

        public short NSeries
        {
            get { return nSeries; }
            set { nSeries = value; }
        }

        public short NValues
        {
            get { return nValues; }
            set { nValues = value; }
        }

        public short ThisSerie
        {
            get { return thisSerie; }
            set { thisSerie = value; }
        }

        public double get_Value(short index)
        {
            Dictionary<short, double> s;
            double v;
            return values.TryGetValue(thisSerie, out s) && s.TryGetValue(index, out v) ? v : 0;
        }

        public void set_Value(short index, double p1)
        {
            Dictionary<short, double> s;
            if (!values.TryGetValue(thisSerie, out s))
                values[thisSerie] = s = new Dictionary<short, double>();
            s[index] = p1;
        }

        public uint get_Color(short index)
        {
            uint c;
            return colors.TryGetValue(index, out c) ? c : 0;
        }

        public void set_Color(short index, uint p1)
        {
            colors[index] = p1;
        }

        /// <summary>Axis settings: index 0 is the minimum, 1 the maximum of the value axis.</summary>
        public double get_Adm(short index)
        {
            return GetAt<double>("Adm", index);
        }

        public void set_Adm(short index, double p1)
        {
            SetAt("Adm", index, p1);
        }

        public bool Enabled
        {
            get { return host == null || host.Enabled; }
            set { if (host != null) host.Enabled = value; }
        }

        public int hWnd
        {
            get { return host == null ? 0 : host.Handle.ToInt32(); }
            set { throw new NotSupportedException("hWnd"); }
        }

        public int hCtlWnd
        {
            get { return hWnd; }
            set { throw new NotSupportedException("hCtlWnd"); }
        }

        public int CopyBitmap()
        {
            // The clipboard keeps the bitmap, so it is not disposed here.
            Bitmap bmp = new Bitmap(Math.Max(1, host.Width), Math.Max(1, host.Height));
            using (Graphics g = Graphics.FromImage(bmp))
                Draw(g, new Rectangle(0, 0, bmp.Width, bmp.Height));
            Clipboard.SetImage(bmp);
            return 0;
        }

        private void Host_Paint(object sender, PaintEventArgs e)
        {
            Draw(e.Graphics, host.ClientRectangle);
        }

        /// <summary>Paints the series: value axis with its limits, then bars (or lines) per point.</summary>
        private void Draw(Graphics g, Rectangle r)
        {
            // Paints a flat 2D chart whose only labels are the value-axis limits. Titles, legends,
            // grid and 3D view are never drawn in this stub, whereas the real ChartFX control
            // draws them.
            g.Clear(Color.White);
            int series = nSeries, points = nValues;
            double min = 0, max = 0;
            foreach (KeyValuePair<short, Dictionary<short, double>> s in values)
            {
                series = Math.Max(series, s.Key + 1);
                foreach (KeyValuePair<short, double> p in s.Value)
                {
                    points = Math.Max(points, p.Key + 1);
                    min = Math.Min(min, p.Value);
                    max = Math.Max(max, p.Value);
                }
            }
            Dictionary<short, object> adm;
            if (indexed.TryGetValue("Adm", out adm))
            {
                if (adm.ContainsKey(0)) min = (double)adm[0];
                if (adm.ContainsKey(1)) max = (double)adm[1];
            }
            if (max <= min)
                max = min + 1;
            string fmt = "F" + Math.Max((short)0, Get<short>("Decimals"));
            Rectangle plot = new Rectangle(r.Left + 45, r.Top + 10, Math.Max(1, r.Width - 55), Math.Max(1, r.Height - 25));
            using (Font font = new Font(FontFamily.GenericSansSerif, 7f))
            {
                g.DrawString(max.ToString(fmt), font, Brushes.Black, r.Left + 2, plot.Top - 5);
                g.DrawString(min.ToString(fmt), font, Brushes.Black, r.Left + 2, plot.Bottom - 5);
            }
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom);
            g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom);
            if (series == 0 || points == 0)
                return;
            Func<double, int> y = v => plot.Bottom - (int)((Math.Min(Math.Max(v, min), max) - min) / (max - min) * plot.Height);
            float group = (float)plot.Width / points;
            float bar = group * 0.8f / series;
            for (short s = 0; s < series; s++)
            {
                Dictionary<short, double> data;
                values.TryGetValue(s, out data);
                Point? last = null;
                for (short p = 0; p < points; p++)
                {
                    double v = 0;
                    if (data != null) data.TryGetValue(p, out v);
                    short ci = series == 1 && colors.Count > 1 ? p : s;
                    uint ole;
                    Color c = colors.TryGetValue(ci, out ole) ? ColorTranslator.FromOle(unchecked((int)ole)) : Color.SteelBlue;
                    if (Get<short>("ChartType") == 1)
                    {
                        Point pt = new Point(plot.Left + (int)(group * (p + 0.5f)), y(v));
                        using (Pen pen = new Pen(c, 2))
                            if (last.HasValue) g.DrawLine(pen, last.Value, pt);
                        last = pt;
                    }
                    else
                    {
                        float x = plot.Left + group * p + group * 0.1f + bar * s;
                        int top = Math.Min(y(v), y(Math.Max(0, min))), bottom = Math.Max(y(v), y(Math.Max(0, min)));
                        using (SolidBrush b = new SolidBrush(c))
                            g.FillRectangle(b, x, top, Math.Max(1f, bar - 1), Math.Max(1, bottom - top));
                    }
                }
            }
        }

        /// <summary>
        /// These properties are only stored in props and read back, and changing them leaves the
        /// painted chart as it was. The real control applies them, such as the gaps, grid, fonts
        /// and 3D settings, to the chart it draws.
        /// </summary>
        short _DChartfx.ThisPoint
        {
            get { return Get<short>("ThisPoint"); }
            set { props["ThisPoint"] = value; }
        }

        bool _DChartfx.AutoInvalidate
        {
            get { return Get<bool>("AutoInvalidate"); }
            set { props["AutoInvalidate"] = value; }
        }

        short _DChartfx.DesignDraw
        {
            get { return Get<short>("DesignDraw"); }
            set { props["DesignDraw"] = value; }
        }

        int _DChartfx.Type
        {
            get { return Get<int>("Type"); }
            set { props["Type"] = value; }
        }

        int _DChartfx.Style
        {
            get { return Get<int>("Style"); }
            set { props["Style"] = value; }
        }

        uint _DChartfx.ThisColor
        {
            get { return Get<uint>("ThisColor"); }
            set { props["ThisColor"] = value; }
        }

        uint _DChartfx.ThisBkColor
        {
            get { return Get<uint>("ThisBkColor"); }
            set { props["ThisBkColor"] = value; }
        }

        short _DChartfx.LeftGap
        {
            get { return Get<short>("LeftGap"); }
            set { props["LeftGap"] = value; }
        }

        short _DChartfx.RightGap
        {
            get { return Get<short>("RightGap"); }
            set { props["RightGap"] = value; }
        }

        short _DChartfx.TopGap
        {
            get { return Get<short>("TopGap"); }
            set { props["TopGap"] = value; }
        }

        short _DChartfx.BottomGap
        {
            get { return Get<short>("BottomGap"); }
            set { props["BottomGap"] = value; }
        }

        short _DChartfx.Decimals
        {
            get { return Get<short>("Decimals"); }
            set { props["Decimals"] = value; }
        }

        short _DChartfx.PointType
        {
            get { return Get<short>("PointType"); }
            set { props["PointType"] = value; }
        }

        short _DChartfx.Scheme
        {
            get { return Get<short>("Scheme"); }
            set { props["Scheme"] = value; }
        }

        short _DChartfx.Stacked
        {
            get { return Get<short>("Stacked"); }
            set { props["Stacked"] = value; }
        }

        short _DChartfx.Grid
        {
            get { return Get<short>("Grid"); }
            set { props["Grid"] = value; }
        }

        short _DChartfx.WallWidth
        {
            get { return Get<short>("WallWidth"); }
            set { props["WallWidth"] = value; }
        }

        short _DChartfx.BarHorzGap
        {
            get { return Get<short>("BarHorzGap"); }
            set { props["BarHorzGap"] = value; }
        }

        bool _DChartfx.View3D
        {
            get { return Get<bool>("View3D"); }
            set { props["View3D"] = value; }
        }

        int _DChartfx.Angles3D
        {
            get { return Get<int>("Angles3D"); }
            set { props["Angles3D"] = value; }
        }

        short _DChartfx.PixFactor
        {
            get { return Get<short>("PixFactor"); }
            set { props["PixFactor"] = value; }
        }

        short _DChartfx.LineWidth
        {
            get { return Get<short>("LineWidth"); }
            set { props["LineWidth"] = value; }
        }

        short _DChartfx.LineStyle
        {
            get { return Get<short>("LineStyle"); }
            set { props["LineStyle"] = value; }
        }

        uint _DChartfx.LineColor
        {
            get { return Get<uint>("LineColor"); }
            set { props["LineColor"] = value; }
        }

        uint _DChartfx.LineBkColor
        {
            get { return Get<uint>("LineBkColor"); }
            set { props["LineBkColor"] = value; }
        }

        short _DChartfx.FixedWidth
        {
            get { return Get<short>("FixedWidth"); }
            set { props["FixedWidth"] = value; }
        }

        short _DChartfx.FixedStyle
        {
            get { return Get<short>("FixedStyle"); }
            set { props["FixedStyle"] = value; }
        }

        uint _DChartfx.FixedColor
        {
            get { return Get<uint>("FixedColor"); }
            set { props["FixedColor"] = value; }
        }

        uint _DChartfx.FixedBkColor
        {
            get { return Get<uint>("FixedBkColor"); }
            set { props["FixedBkColor"] = value; }
        }

        short _DChartfx.FixedGap
        {
            get { return Get<short>("FixedGap"); }
            set { props["FixedGap"] = value; }
        }

        uint _DChartfx.RGBBarHorz
        {
            get { return Get<uint>("RGBBarHorz"); }
            set { props["RGBBarHorz"] = value; }
        }

        uint _DChartfx.RGBBk
        {
            get { return Get<uint>("RGBBk"); }
            set { props["RGBBk"] = value; }
        }

        uint _DChartfx.RGB2DBk
        {
            get { return Get<uint>("RGB2DBk"); }
            set { props["RGB2DBk"] = value; }
        }

        uint _DChartfx.RGB3DBk
        {
            get { return Get<uint>("RGB3DBk"); }
            set { props["RGB3DBk"] = value; }
        }

        bool _DChartfx.ShowStatus
        {
            get { return Get<bool>("ShowStatus"); }
            set { props["ShowStatus"] = value; }
        }

        string _DChartfx.HText
        {
            get { return Get<string>("HText"); }
            set { props["HText"] = value; }
        }

        short _DChartfx.ChartStatus
        {
            get { return Get<short>("ChartStatus"); }
            set { props["ChartStatus"] = value; }
        }

        short _DChartfx.Edit
        {
            get { return Get<short>("Edit"); }
            set { props["Edit"] = value; }
        }

        short _DChartfx.ChartType
        {
            get { return Get<short>("ChartType"); }
            set { props["ChartType"] = value; }
        }

        bool _DChartfx.Chart3D
        {
            get { return Get<bool>("Chart3D"); }
            set { props["Chart3D"] = value; }
        }

        bool _DChartfx.ToolBar
        {
            get { return Get<bool>("ToolBar"); }
            set { props["ToolBar"] = value; }
        }

        bool _DChartfx.PaletteBar
        {
            get { return Get<bool>("PaletteBar"); }
            set { props["PaletteBar"] = value; }
        }

        bool _DChartfx.PatternBar
        {
            get { return Get<bool>("PatternBar"); }
            set { props["PatternBar"] = value; }
        }

        int _DChartfx.CustTool
        {
            get { return Get<int>("CustTool"); }
            set { props["CustTool"] = value; }
        }

        int _DChartfx.ReturnValue
        {
            get { return Get<int>("ReturnValue"); }
            set { props["ReturnValue"] = value; }
        }

        bool _DChartfx.AutoIncrement
        {
            get { return Get<bool>("AutoIncrement"); }
            set { props["AutoIncrement"] = value; }
        }

        double _DChartfx.ThisValue
        {
            get { return Get<double>("ThisValue"); }
            set { props["ThisValue"] = value; }
        }

        short _DChartfx.VertGridGap
        {
            get { return Get<short>("VertGridGap"); }
            set { props["VertGridGap"] = value; }
        }

        short _DChartfx.XLegType
        {
            get { return Get<short>("XLegType"); }
            set { props["XLegType"] = value; }
        }

        short _DChartfx.ConstType
        {
            get { return Get<short>("ConstType"); }
            set { props["ConstType"] = value; }
        }

        stdole.IFontDisp _DChartfx.LeftFont
        {
            get { return Get<stdole.IFontDisp>("LeftFont"); }
            set { props["LeftFont"] = value; }
        }

        stdole.IFontDisp _DChartfx.RightFont
        {
            get { return Get<stdole.IFontDisp>("RightFont"); }
            set { props["RightFont"] = value; }
        }

        stdole.IFontDisp _DChartfx.TopFont
        {
            get { return Get<stdole.IFontDisp>("TopFont"); }
            set { props["TopFont"] = value; }
        }

        stdole.IFontDisp _DChartfx.BottomFont
        {
            get { return Get<stdole.IFontDisp>("BottomFont"); }
            set { props["BottomFont"] = value; }
        }

        stdole.IFontDisp _DChartfx.XLegFont
        {
            get { return Get<stdole.IFontDisp>("XLegFont"); }
            set { props["XLegFont"] = value; }
        }

        stdole.IFontDisp _DChartfx.YLegFont
        {
            get { return Get<stdole.IFontDisp>("YLegFont"); }
            set { props["YLegFont"] = value; }
        }

        stdole.IFontDisp _DChartfx.FixedFont
        {
            get { return Get<stdole.IFontDisp>("FixedFont"); }
            set { props["FixedFont"] = value; }
        }

        stdole.IFontDisp _DChartfx.LegendFont
        {
            get { return Get<stdole.IFontDisp>("LegendFont"); }
            set { props["LegendFont"] = value; }
        }

        short _DChartfx.LegendWidth
        {
            get { return Get<short>("LegendWidth"); }
            set { props["LegendWidth"] = value; }
        }

        short _DChartfx.BorderStyle
        {
            get { return Get<short>("BorderStyle"); }
            set { props["BorderStyle"] = value; }
        }

        /// <summary>
        /// Throws NotSupportedException in this stub, while the real control shows its about
        /// dialog.
        /// </summary>
        void _DChartfx.AboutBox()
        {
            throw new NotSupportedException("AboutBox");
        }

        int _DChartfx.CopyData()
        {
            throw new NotSupportedException("CopyData");
        }

        int _DChartfx.DblClk(short nType, int lExtra)
        {
            throw new NotSupportedException("DblClk");
        }

        string _DChartfx.get_FixLeg(short index)
        {
            return GetAt<string>("FixLeg", index);
        }

        string _DChartfx.get_KeySer(short index)
        {
            return GetAt<string>("KeySer", index);
        }

        string _DChartfx.get_KeyLeg(short index)
        {
            return GetAt<string>("KeyLeg", index);
        }

        string _DChartfx.get_Legend(short index)
        {
            return GetAt<string>("Legend", index);
        }

        string _DChartfx.get_SerLeg(short index)
        {
            return GetAt<string>("SerLeg", index);
        }

        string _DChartfx.get_StatusText(short index)
        {
            return GetAt<string>("StatusText", index);
        }

        string _DChartfx.get_Title(short index)
        {
            return GetAt<string>("Title", index);
        }

        string _DChartfx.get_YLeg(short index)
        {
            return GetAt<string>("YLeg", index);
        }

        /// <summary>
        /// Throws NotSupportedException here; the real control paints the chart into the device
        /// context it is given.
        /// </summary>
        int _DChartfx.Paint(int hDC, short nLeft, short nTop, short nRight, short nBottom, short wAction, int lps)
        {
            throw new NotSupportedException("Paint");
        }

        /// <summary>
        /// Throws NotSupportedException here; the real control prints the chart.
        /// </summary>
        int _DChartfx.PrintIt()
        {
            throw new NotSupportedException("PrintIt");
        }

        int _DChartfx.RigClk(short nType, int lExtra)
        {
            throw new NotSupportedException("RigClk");
        }

        int _DChartfx.Scroll(int wParam, int lParam)
        {
            throw new NotSupportedException("Scroll");
        }

        int _DChartfx.SetStatusItem(short index, bool bText, short nID, bool bFrame, short nWidth, short nMin, short nDesp, int dwStyle)
        {
            throw new NotSupportedException("SetStatusItem");
        }

        /// <summary>
        /// Throws NotSupportedException here; the real control opens the requested dialog.
        /// </summary>
        int _DChartfx.ShowDialog(short nDialog, int lExtra)
        {
            throw new NotSupportedException("ShowDialog");
        }

        int _DChartfx.Status(short nItems, int lpStatus)
        {
            throw new NotSupportedException("Status");
        }

        void _DChartfx.set_Const(short index, double p1)
        {
            SetAt("Const", index, p1);
        }

        void _DChartfx.set_DecimalsNum(short index, short p1)
        {
            SetAt("DecimalsNum", index, p1);
        }

        void _DChartfx.set_HFont(short index, short p1)
        {
            SetAt("HFont", index, p1);
        }

        void _DChartfx.set_IniValue(short index, double p1)
        {
            SetAt("IniValue", index, p1);
        }

        void _DChartfx.set_ItemStyle(short index, short p1)
        {
            SetAt("ItemStyle", index, p1);
        }

        void _DChartfx.set_ItemWidth(short index, short p1)
        {
            SetAt("ItemWidth", index, p1);
        }

        void _DChartfx.set_Pattern(short index, short p1)
        {
            SetAt("Pattern", index, p1);
        }

        void _DChartfx.set_XValue(short index, double p1)
        {
            SetAt("XValue", index, p1);
        }

        uint _DChartfx.get_BkColor(short index)
        {
            return GetAt<uint>("BkColor", index);
        }

        short _DChartfx.get_DecimalsNum(short index)
        {
            return GetAt<short>("DecimalsNum", index);
        }

        short _DChartfx.get_Pattern(short index)
        {
            return GetAt<short>("Pattern", index);
        }

        int _DChartfx.get_Fonts(short index)
        {
            return GetAt<int>("Fonts", index);
        }

        short _DChartfx.get_ItemStyle(short index)
        {
            return GetAt<short>("ItemStyle", index);
        }

        double _DChartfx.get_Const(short index)
        {
            return GetAt<double>("Const", index);
        }

        uint _DChartfx.get_ItemColor(short index)
        {
            return GetAt<uint>("ItemColor", index);
        }

        double _DChartfx.get_IniValue(short index)
        {
            return GetAt<double>("IniValue", index);
        }

        short _DChartfx.get_ItemWidth(short index)
        {
            return GetAt<short>("ItemWidth", index);
        }

        short _DChartfx.get_HFont(short index)
        {
            return GetAt<short>("HFont", index);
        }

        double _DChartfx.get_XValue(short index)
        {
            return GetAt<double>("XValue", index);
        }

        uint _DChartfx.get_RGBFont(short index)
        {
            return GetAt<uint>("RGBFont", index);
        }

        void _DChartfx.set_Fonts(short index, int p1)
        {
            SetAt("Fonts", index, p1);
        }

        /// <summary>
        /// This call and the import, language and template calls below throw NotSupportedException
        /// in this stub, where the real control reads or writes the named file or resource.
        /// </summary>
        int _DChartfx.ExportFile(string lpszNewValue)
        {
            throw new NotSupportedException("ExportFile");
        }

        int _DChartfx.ImportFile(string lpszNewValue)
        {
            throw new NotSupportedException("ImportFile");
        }

        int _DChartfx.Language(string sResource)
        {
            throw new NotSupportedException("Language");
        }

        int _DChartfx.ReadTemplate(string lpszNewValue)
        {
            throw new NotSupportedException("ReadTemplate");
        }

        int _DChartfx.SetStripe(short index, double dMin, double dMax, uint rgb)
        {
            throw new NotSupportedException("SetStripe");
        }

        int _DChartfx.WriteTemplate(string lpszNewValue)
        {
            throw new NotSupportedException("WriteTemplate");
        }

        void _DChartfx.set_BkColor(short index, uint p1)
        {
            SetAt("BkColor", index, p1);
        }

        void _DChartfx.set_FixLeg(short index, string p1)
        {
            SetAt("FixLeg", index, p1);
        }

        void _DChartfx.set_ItemColor(short index, uint p1)
        {
            SetAt("ItemColor", index, p1);
        }

        void _DChartfx.set_KeySer(short index, string p1)
        {
            SetAt("KeySer", index, p1);
        }

        void _DChartfx.set_KeyLeg(short index, string p1)
        {
            SetAt("KeyLeg", index, p1);
        }

        void _DChartfx.set_Legend(short index, string p1)
        {
            SetAt("Legend", index, p1);
        }

        void _DChartfx.set_RGBFont(short index, uint p1)
        {
            SetAt("RGBFont", index, p1);
        }

        void _DChartfx.set_SerLeg(short index, string p1)
        {
            SetAt("SerLeg", index, p1);
        }

        void _DChartfx.set_StatusText(short index, string p1)
        {
            SetAt("StatusText", index, p1);
        }

        void _DChartfx.set_Title(short index, string p1)
        {
            SetAt("Title", index, p1);
        }

        void _DChartfx.set_YLeg(short index, string p1)
        {
            SetAt("YLeg", index, p1);
        }
    }
}
