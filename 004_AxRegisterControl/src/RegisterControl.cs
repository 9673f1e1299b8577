/*
 * Hosts an ActiveX control in Windows Forms by its class ID and forwards each public method call
 * to the control's COM interface. AxHost creates the control, then calls AttachInterfaces, which
 * stores that interface in ocx. Until that has happened, or if the cast fails, ocx stays null and
 * every forwarding method throws InvalidActiveXStateException. CreateSink connects an event sink
 * to the control's connection point, and DetachSink disconnects it again.
 */
namespace AxRegisterControl
{
    [System.Windows.Forms.AxHost.ClsidAttribute("{da850328-1285-42cb-81fd-231867902115}")]
    [System.ComponentModel.DesignTimeVisible(true)]
    public class AxRegControl : System.Windows.Forms.AxHost
    {
        private RegisterControl._RegControl ocx;

        private AxRegControlEventMulticaster eventMulticaster;

        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// AxHost creates the COM object from this class ID string, which has no braces, unlike the
        /// attribute above.
        /// </summary>
        public AxRegControl() : 
                base("da850328-1285-42cb-81fd-231867902115")
        {
        }

        public virtual void init()
        {
            // A null ocx means AttachInterfaces has not run yet or its cast failed, so there is no
            // interface to forward the call to.
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("init", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.init();
        }

        public virtual void Closeinit()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Closeinit", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Closeinit();
        }

        public virtual string GenerateSecuritycode()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GenerateSecuritycode", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.GenerateSecuritycode();
            return retVal;
        }

        public virtual bool CheckForInternet()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CheckForInternet", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.CheckForInternet();
            return retVal;
        }

        public virtual object GenerateCodes()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GenerateCodes", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The value comes back from COM as a plain object and is not converted, so callers
            // must cast it to the type they expect.
            object retVal = this.ocx.GenerateCodes();
            return retVal;
        }

        public virtual string GetURL()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetURL", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.GetURL();
            return retVal;
        }

        protected override void CreateSink()
        {
            // Errors here are swallowed so the control still loads, only without events.
            try
            {
                this.eventMulticaster = new AxRegControlEventMulticaster(this);
                // The cookie links the sink to the control's source interface and must be kept so
                // DetachSink can disconnect it.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(RegisterControl.__RegControl));
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is null and this throws, but the catch below
                // absorbs that error.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // If the control does not implement this interface, the cast throws, the catch
                // swallows it and ocx stays null.
                this.ocx = ((RegisterControl._RegControl)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
    }

    /// <summary>
    /// With ClassInterfaceType.None, COM sees this sink only through the event interface it
    /// implements.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxRegControlEventMulticaster : RegisterControl.__RegControl
    {
        private AxRegControl parent;

        public AxRegControlEventMulticaster(AxRegControl parent)
        {
            this.parent = parent;
        }
    }
}
