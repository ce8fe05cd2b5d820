/*
 * Forwards events from the COM control to the AxScrollBoxX wrapper by calling the wrapper's
 * matching Raise method, with the wrapper as sender. For events with ref parameters, it packs the
 * values into an event object, raises it, then writes the object's fields back so the control sees
 * handler changes.
 */
namespace AxScrollBoxXControl1 {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// With no class interface generated, COM reaches this object only through the events interface
    /// it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxScrollBoxXEventMulticaster : ScrollBoxXControl1.IScrollBoxXEvents {
        
        private AxScrollBoxX parent;
        
        /// <summary>
        /// The wrapper stored here is both the target of every Raise call and the sender handlers
        /// receive.
        /// </summary>
        public AxScrollBoxXEventMulticaster(AxScrollBoxX parent) {
            this.parent = parent;
        }
        
        public virtual void OnCanResize(ref int newWidth, ref int newHeight, ref bool resize) {
            IScrollBoxXEvents_OnCanResizeEvent e = new IScrollBoxXEvents_OnCanResizeEvent(newWidth, newHeight, resize);
            parent.RaiseOnOnCanResize(parent, e);
            // Copying back after handlers run lets a handler change the size or veto the resize.
            newWidth = e.newWidth;
            newHeight = e.newHeight;
            resize = e.resize;
        }
        
        public virtual void OnClick() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnClick(parent, e);
        }
        
        public virtual void OnConstrainedResize(ref int minWidth, ref int minHeight, ref int maxWidth, ref int maxHeight) {
            IScrollBoxXEvents_OnConstrainedResizeEvent e = new IScrollBoxXEvents_OnConstrainedResizeEvent(minWidth, minHeight, maxWidth, maxHeight);
            parent.RaiseOnOnConstrainedResize(parent, e);
            minWidth = e.minWidth;
            minHeight = e.minHeight;
            maxWidth = e.maxWidth;
            maxHeight = e.maxHeight;
        }
        
        public virtual void OnDblClick() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnDblClick(parent, e);
        }
        
        public virtual void OnResize() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnResize(parent, e);
        }
        
        public virtual void onmousewheel(int wheeldelta) {
            // The wheel delta is passed in only, so handler changes are not returned.
            IScrollBoxXEvents_onmousewheelEvent e = new IScrollBoxXEvents_onmousewheelEvent(wheeldelta);
            parent.RaiseOnonmousewheel(parent, e);
        }
    }
}
