// Stand-in for the ScrollBoxX ActiveX control (IScrollBoxX): makes its host a scrolling container for
// the controls added to it and raises IScrollBoxXEvents (OnCanResize, OnResize, OnClick, OnDblClick,
// onmousewheel) through the advised sinks.
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ScrollBoxXControl1;

namespace ActiveXHost
{
    [Guid("13EAC499-36CC-11D7-A224-F420CCE10E70")]
    public class ScrollBoxX : ConnectionPointContainer, IScrollBoxX, IHostedObject
    {
        private ScrollableControl host;

        public ScrollBoxX() : base(typeof(IScrollBoxXEvents))
        {
        }

        public void SetHost(Control host)
        {
            if (this.host != null)
            {
                this.host.MouseWheel -= Host_MouseWheel;
                this.host.SizeChanged -= Host_SizeChanged;
                this.host.Click -= Host_Click;
                this.host.DoubleClick -= Host_DoubleClick;
            }
            this.host = host as ScrollableControl;
            if (this.host != null)
            {
                this.host.AutoScroll = true;
                this.host.MouseWheel += Host_MouseWheel;
                this.host.SizeChanged += Host_SizeChanged;
                this.host.Click += Host_Click;
                this.host.DoubleClick += Host_DoubleClick;
            }
        }

        private void Host_MouseWheel(object sender, MouseEventArgs e)
        {
            foreach (IScrollBoxXEvents s in Sinks<IScrollBoxXEvents>())
                s.onmousewheel(e.Delta);
        }

        /// <summary>
        /// The size has already changed when sinks get OnCanResize, and the width, height and
        /// resize flags they hand back are ignored. OnResize then follows regardless. In the VCL,
        /// setting Resize to false in OnCanResize keeps the old size.
        /// </summary>
        private void Host_SizeChanged(object sender, EventArgs e)
        {
            int w = host.Width, h = host.Height;
            bool resize = true;
            foreach (IScrollBoxXEvents s in Sinks<IScrollBoxXEvents>())
                s.OnCanResize(ref w, ref h, ref resize);
            foreach (IScrollBoxXEvents s in Sinks<IScrollBoxXEvents>())
                s.OnResize();
        }

        private void Host_Click(object sender, EventArgs e)
        {
            foreach (IScrollBoxXEvents s in Sinks<IScrollBoxXEvents>())
                s.OnClick();
        }

        private void Host_DoubleClick(object sender, EventArgs e)
        {
            foreach (IScrollBoxXEvents s in Sinks<IScrollBoxXEvents>())
                s.OnDblClick();
        }

        public void let_Font(stdole.IFontDisp Value)
        {
            AxHost.FontDisp f = Value as AxHost.FontDisp;
            if (host != null && f != null)
                host.Font = f.Font;
        }

        public void DisableAutoRange()
        {
            host.AutoScroll = false;
        }

        public void EnableAutoRange()
        {
            host.AutoScroll = true;
        }

        /// <summary>Mirrors the children left to right (and theirs too when AllLevels).</summary>
        public void FlipChildren(bool AllLevels)
        {
            Flip(host, AllLevels);
        }

        private static void Flip(Control parent, bool allLevels)
        {
            foreach (Control c in parent.Controls)
            {
                c.Left = parent.ClientSize.Width - c.Right;
                if (allLevels)
                    Flip(c, true);
            }
        }

        /// <summary>
        /// Only the reading-order flag is added when right-to-left. The VCL method also swaps the
        /// left and right alignment flags when UseRightToLeftAlignment is true.
        /// </summary>
        public int DrawTextBiDiModeFlags(int Flags)
        {
            return IsRightToLeft() ? Flags | 0x20000 : Flags;
        }

        public int DrawTextBiDiModeFlagsReadingOnly()
        {
            return IsRightToLeft() ? 0x20000 : 0;
        }

        public TxAlignment GetControlsAlignment()
        {
            return IsRightToLeft() ? TxAlignment.taRightJustify : TxAlignment.taLeftJustify;
        }

        /// <summary>
        /// Empty in this stub. The VCL method updates the control's action link.
        /// </summary>
        public void InitiateAction()
        {
        }

        public bool IsRightToLeft()
        {
            return host != null && host.RightToLeft == RightToLeft.Yes;
        }

        public bool UseRightToLeftAlignment()
        {
            return IsRightToLeft();
        }

        public bool UseRightToLeftReading()
        {
            return IsRightToLeft();
        }

        public bool UseRightToLeftScrollBar()
        {
            return IsRightToLeft();
        }

        public bool ClassNameIs(string Name)
        {
            return string.Equals(Name, "TScrollBoxX", StringComparison.OrdinalIgnoreCase);
        }
    }
}
