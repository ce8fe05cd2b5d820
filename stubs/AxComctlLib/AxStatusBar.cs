// Stand-in for Microsoft's StatusBar ActiveX control (AxComctlLib.AxStatusBar) – only the members Dochádzkomer calls,
// as a plain WinForms control that draws its panels. Panels are 1-based; the design-time panel list lived in the
// control's OcxState, which is not kept, so a panel is added when the code first reaches its number.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AxComctlLib
{
    public class AxStatusBar : Control, ISupportInitialize
    {
        private readonly Panels panels;

        public AxStatusBar()
        {
            panels = new Panels(this);
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            SetStyle(ControlStyles.Selectable, false);
        }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Design-time state of the ActiveX control; none is kept, so Nothing is accepted and ignored.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get { return null; } set { } }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Panels Panels { get { return panels; } }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            g.Clear(SystemColors.Control);
            int n = panels.Count;
            if (n == 0) return;
            // Panels after the first take the width of their text; the first takes what is left.
            int[] widths = new int[n];
            int rest = ClientSize.Width;
            for (int i = 1; i < n; i++)
            {
                widths[i] = Math.Max(96, TextRenderer.MeasureText(panels[i + 1].Text, Font).Width + 8);
                rest -= widths[i];
            }
            widths[0] = Math.Max(0, rest);
            int x = 0;
            for (int i = 0; i < n; i++)
            {
                Rectangle r = new Rectangle(x, 0, widths[i] - 2, ClientSize.Height);
                ControlPaint.DrawBorder3D(g, r, Border3DStyle.SunkenOuter);
                TextRenderer.DrawText(g, panels[i + 1].Text, Font, Rectangle.Inflate(r, -3, 0), ForeColor,
                    TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine | TextFormatFlags.NoPrefix | TextFormatFlags.EndEllipsis);
                x += widths[i];
            }
        }
    }

    /// <summary>The panels of an AxStatusBar, numbered from 1.</summary>
    public class Panels
    {
        private readonly AxStatusBar owner;
        private readonly List<Panel> list = new List<Panel>();

        internal Panels(AxStatusBar owner) { this.owner = owner; }

        public int Count { get { return list.Count; } }

        public Panel this[int index]
        {
            get
            {
                if (index < 1) throw new ArgumentOutOfRangeException("index", "Index out of bounds");
                while (list.Count < index) list.Add(new Panel(owner));
                return list[index - 1];
            }
        }
    }

    public class Panel
    {
        private readonly AxStatusBar owner;
        private string text = "";

        internal Panel(AxStatusBar owner) { this.owner = owner; }

        public string Text
        {
            get { return text; }
            set { text = value ?? ""; owner.Invalidate(); }
        }
    }
}
