/*
 * Hosts an ActiveX control, identified by its class ID, and exposes its help-window operations as
 * members of a managed control. AttachInterfaces casts the hosted object to the _DHhopen interface
 * and keeps it in ocx. The property and both methods forward to ocx, so they work only after that
 * cast has succeeded. CreateSink also reads ocx, and it connects an event multicaster to the
 * control's _DHhopenEvents connection point. DetachSink later disconnects it through the stored
 * cookie.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Security.Permissions;
using System.Windows.Forms;
using AxHost = ActiveXHost.AxHost;
namespace AxHHOPENLib
{
	[AxHost.ClsidAttribute("{130d7743-5f5a-11d1-b676-00a0c9697233}")]
	[System.ComponentModel.DesignTimeVisible(true)]
	public class AxHhopen : AxHost
	{
        /// <summary>
        /// Stays null until AttachInterfaces casts successfully; each member checks it before
        /// forwarding.
        /// </summary>
        private HHOPENLib._DHhopen ocx;
        private AxHhopenEventMulticaster eventMulticaster;
        /// <summary>
        /// Kept so that DetachSink can disconnect the same connection CreateSink made.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Passes the same class ID as the attribute, without braces.
        /// </summary>
        public AxHhopen() : 
            base("130d7743-5f5a-11d1-b676-00a0c9697233")
        {
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual bool isHelpOpened
        {
            get
            {
                // A null ocx means the control was never attached, so the call raises a state
                // exception instead of a null dereference.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("isHelpOpened", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.isHelpOpened;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("isHelpOpened", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.isHelpOpened = value;
            }
        }

        public virtual int OpenHelp(string helpFile, string helpSection)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenHelp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The control's integer result is returned unchanged.
            int retVal = this.ocx.OpenHelp(helpFile, helpSection);
            return retVal;
        }

        public virtual void CloseHelp()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseHelp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CloseHelp();
        }

        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxHhopenEventMulticaster(this);
                // If ocx is still null here, the failure is swallowed and cookie stays null.
                cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(HHOPENLib._DHhopenEvents));
            }
            catch (Exception)
            { 
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // When CreateSink failed, cookie is null; the resulting exception is swallowed
                // too.
                cookie.Disconnect();
            }
            catch (Exception)
            { 
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // A failed cast is swallowed, leaving ocx null, so later member calls throw
                // InvalidActiveXStateException.
                this.ocx = (HHOPENLib._DHhopen)this.GetOcx();
            }
            catch (Exception)
            {
            }
        }
    }
}
