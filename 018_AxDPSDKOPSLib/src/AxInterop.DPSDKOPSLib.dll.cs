/*
 * Wraps a COM fingerprint-verification control in an AxHost so a Windows Forms app can drive it
 * and receive its events. Calls go outward: each property and method checks the ocx field, which
 * AttachInterfaces fills from GetOcx, and then forwards to the COM interface. Events come back the
 * other way. CreateSink builds an AxFPVerifyTemplateXEventMulticaster and registers it with the
 * control through a connection-point cookie. The control calls the multicaster's methods, which
 * wrap the arguments in event objects and call the host's internal Raise methods, which invoke the
 * delegates added through the public events. Until AttachInterfaces succeeds, every property and
 * method throws InvalidActiveXStateException.
 */
namespace AxDPSDKOPSLib {
    using System;
    using System.ComponentModel;
    using System.ComponentModel.Design;
    ///  <summary>
    /// <para> Hosts the fingerprint template verification ActiveX control on a Windows Forms surface.</para>
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.ComponentModel.DefaultEventAttribute("Done")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{4fc0d57a-21d8-11d4-87e0-0050da196853}")]
    public class AxFPVerifyTemplateX : System.Windows.Forms.AxHost {
        /// <summary>
        /// Typed COM interface of the hosted control; it is null until AttachInterfaces succeeds,
        /// and every property and method checks it before forwarding.
        /// </summary>
        private DPSDKOPSLib.IFPVerifyTemplateX ocx;
        /// <summary>
        /// Sink that receives the control's outgoing calls; CreateSink creates it and gives it a
        /// back-reference to this host so it can reach the Raise methods.
        /// </summary>
        private AxDPSDKOPSLib.AxFPVerifyTemplateXEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection-point registration that links the sink to the control; DetachSink disconnects
        /// it through this cookie.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// This field and the three after it are delegate chains built by the event accessors and
        /// read by the Raise methods; each is null while no handler is attached.
        /// </summary>
        private AxDPSDKOPSLib._IFPVerifyTemplateXEvents_ErrorEventHandler errorHandler;
        private System.EventHandler devConnectedHandler;
        private System.EventHandler devDisconnectedHandler;
        private AxDPSDKOPSLib._IFPVerifyTemplateXEvents_DoneEventHandler doneHandler;
        ///  <summary>Initializes a new instance of the AxFPVerifyTemplateX type.</summary>
        public AxFPVerifyTemplateX() : 
                base("4fc0d57a-21d8-11d4-87e0-0050da196853") {
        }

        ///  <summary>Gets or sets the secure mode of the control.</summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual DPSDKOPSLib.AISecureModeMask SecureMode {
            // When the control is not attached, this throws InvalidActiveXStateException naming
            // the property and the get or set kind, rather than failing with a
            // NullReferenceException.
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecureMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SecureMode;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecureMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SecureMode = value;
            }
        }

        ///  <summary>Gets or sets a Boolean value that indicates whether the control is in learning mode.</summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual bool Learning {
            // Same guarded pass-through; the value is read from and written to the control on each
            // access, and the host keeps no copy.
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Learning", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Learning;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Learning", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Learning = value;
            }
        }

        ///  <summary>Gets or sets the security level used for verification.</summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual object SecurityLevel {
            // Typed as object, so whatever the control returns or accepts is passed through
            // without conversion or checking.
            get {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecurityLevel", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SecurityLevel;
            }
            set {
                if ((ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecurityLevel", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SecurityLevel = value;
            }
        }

        ///  <summary>Occurs when the control reports an error.</summary>
        public event AxDPSDKOPSLib._IFPVerifyTemplateXEvents_ErrorEventHandler Error {
            // Synchronized makes add and remove lock on this instance, so two concurrent
            // subscriptions can't overwrite each other's Combine; removing a handler that is not
            // in the chain leaves the chain unchanged.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.errorHandler = ((AxDPSDKOPSLib._IFPVerifyTemplateXEvents_ErrorEventHandler)(System.Delegate.Combine(this.errorHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.errorHandler = ((AxDPSDKOPSLib._IFPVerifyTemplateXEvents_ErrorEventHandler)(System.Delegate.Remove(this.errorHandler, value)));
            }
        }

        ///  <summary>Occurs after the device is connected.</summary>
        public event System.EventHandler DevConnected {
            // Same locked Combine and Remove pattern as Error, applied to the device-connected
            // chain.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.devConnectedHandler = ((System.EventHandler)(System.Delegate.Combine(this.devConnectedHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.devConnectedHandler = ((System.EventHandler)(System.Delegate.Remove(this.devConnectedHandler, value)));
            }
        }

        ///  <summary>Occurs after the device is disconnected.</summary>
        public event System.EventHandler DevDisconnected {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.devDisconnectedHandler = ((System.EventHandler)(System.Delegate.Combine(this.devDisconnectedHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.devDisconnectedHandler = ((System.EventHandler)(System.Delegate.Remove(this.devDisconnectedHandler, value)));
            }
        }

        ///  <summary>Occurs when the verification has finished.</summary>
        public event AxDPSDKOPSLib._IFPVerifyTemplateXEvents_DoneEventHandler Done {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.doneHandler = ((AxDPSDKOPSLib._IFPVerifyTemplateXEvents_DoneEventHandler)(System.Delegate.Combine(this.doneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.doneHandler = ((AxDPSDKOPSLib._IFPVerifyTemplateXEvents_DoneEventHandler)(System.Delegate.Remove(this.doneHandler, value)));
            }
        }

        ///  <summary>Identifies which device is managed by this object.</summary>
        ///   <param name="serNum"> The device serial number.</param>
        public virtual DPSDKOPSLib.AIErrors SelectDevice(string serNum) {
            // Returns the control's AIErrors code as is; the host does not inspect it, so callers
            // must check the status themselves.
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectDevice", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SelectDevice(serNum);
        }

        ///  <summary>Sets the priority level for the device.</summary>
        ///   <param name="priority"> The device priority.</param>
        ///   <param name="hWnd"> The handle to the main window used by the client.</param>
        public virtual DPSDKOPSLib.AIErrors SetDevicePriority(DPSDKOPSLib.AIDevPriorities priority, int hWnd) {
            // hWnd is an int, so a caller holding an IntPtr window handle has to convert it
            // explicitly before calling.
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetDevicePriority", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SetDevicePriority(priority, hWnd);
        }

        ///  <summary>Cancels the verification.</summary>
        public virtual DPSDKOPSLib.AIErrors Cancel() {
            // Forwards directly to the control and hands back its status code; no host state
            // changes here.
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Cancel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Cancel();
        }

        ///  <summary>Starts the verification without an explicit template argument.</summary>
        public virtual DPSDKOPSLib.AIErrors Run() {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Run", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The interface's Run takes one argument. Passing Missing.Value through reflection
            // makes COM interop treat that argument as omitted, so the control applies its own
            // default.
            object[] arguments = new object[] {
                    System.Reflection.Missing.Value};
            System.Type type = typeof(DPSDKOPSLib.IFPVerifyTemplateX);
            // Looks the method up by name, which depends on the interface declaring a single Run;
            // more than one would make GetMethod throw AmbiguousMatchException.
            System.Reflection.MethodInfo runMethod = type.GetMethod("Run");
            // An exception thrown by the control arrives here wrapped in
            // TargetInvocationException, unlike the direct call in Run(object).
            DPSDKOPSLib.AIErrors result = ((DPSDKOPSLib.AIErrors)(runMethod.Invoke(ocx, arguments)));
            return result;
        }

        ///  <summary>Starts the verification against the given template(s).</summary>
        ///   <param name="val"> The template(s) to verify against.</param>
        public virtual DPSDKOPSLib.AIErrors Run(object val) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Run", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // val goes to the control unchanged, so its shape (a single template or several) is
            // whatever the control accepts.
            return ocx.Run(val);
        }

        /// <summary>
        /// Guarded pass-through; the AIErrors result is returned without inspection.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors CreateOp() {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreateOp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.CreateOp();
        }

        /// <summary>
        /// Guarded pass-through; vHost is forwarded unchanged and the control's status code is
        /// returned.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SetHost(string vHost) {
            if ((ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHost", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SetHost(vHost);
        }

        ///  <summary>This function is for internal use only and not intended for the end user.</summary>
        protected override void CreateSink() {
            // AxHost calls this once the control exists. The multicaster has to be built first
            // because the cookie advises the control with it. Any failure is swallowed, and then
            // no events ever reach the public handlers.
            try {
                this.eventMulticaster = new AxDPSDKOPSLib.AxFPVerifyTemplateXEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DPSDKOPSLib._IFPVerifyTemplateXEvents));
            }
            catch (System.Exception) {
            }
        }

        ///  <summary>This function is for internal use only and not intended for the end user.</summary>
        protected override void DetachSink() {
            try {
                // If CreateSink failed, cookie is null and the resulting exception is caught too,
                // so teardown carries on.
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        ///  <summary>This function is for internal use only and not intended for the end user.</summary>
        protected override void AttachInterfaces() {
            try {
                // The cast fails if the object from GetOcx does not implement IFPVerifyTemplateX.
                // That exception is swallowed, ocx stays null, and later calls throw
                // InvalidActiveXStateException.
                this.ocx = ((DPSDKOPSLib.IFPVerifyTemplateX)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Called only by the multicaster, which passes this host as sender; if no handler is
        /// attached, the event is dropped.
        /// </summary>
        internal void RaiseOnError(object sender, AxDPSDKOPSLib._IFPVerifyTemplateXEvents_ErrorEvent e) {
            if ((this.errorHandler != null)) {
                this.errorHandler(sender, e);
            }
        }

        /// <summary>
        /// Same pattern for device connection; EventArgs carries no data, so handlers learn only
        /// that the event happened.
        /// </summary>
        internal void RaiseOnDevConnected(object sender, System.EventArgs e) {
            if ((this.devConnectedHandler != null)) {
                this.devConnectedHandler(sender, e);
            }
        }

        internal void RaiseOnDevDisconnected(object sender, System.EventArgs e) {
            if ((this.devDisconnectedHandler != null)) {
                this.devDisconnectedHandler(sender, e);
            }
        }

        /// <summary>
        /// The handler gets the same event object the multicaster later reads back, so changes a
        /// handler makes to it reach the control.
        /// </summary>
        internal void RaiseOnDone(object sender, AxDPSDKOPSLib._IFPVerifyTemplateXEvents_DoneEvent e) {
            if ((this.doneHandler != null)) {
                this.doneHandler(sender, e);
            }
        }
    }

    public delegate void _IFPVerifyTemplateXEvents_ErrorEventHandler(object sender, _IFPVerifyTemplateXEvents_ErrorEvent e);

    public delegate void _IFPVerifyTemplateXEvents_DoneEventHandler(object sender, _IFPVerifyTemplateXEvents_DoneEvent e);

    /// <summary>
    /// Carries the control's error code in a public field rather than a property.
    /// </summary>
    public class _IFPVerifyTemplateXEvents_ErrorEvent {

        public DPSDKOPSLib.AIErrors errcode;

        public _IFPVerifyTemplateXEvents_ErrorEvent(DPSDKOPSLib.AIErrors errcode) {
            this.errcode = errcode;
        }
    }

    /// <summary>
    /// Holds the Done arguments. pInfo is a writable field so that a handler can replace the array.
    /// </summary>
    public class _IFPVerifyTemplateXEvents_DoneEvent {

        public bool verifyOk;

        public System.Array pInfo;

        public DPSDKOPSLib.AISecureModeMask val;

        public _IFPVerifyTemplateXEvents_DoneEvent(bool verifyOk, System.Array pInfo, DPSDKOPSLib.AISecureModeMask val) {
            this.verifyOk = verifyOk;
            this.pInfo = pInfo;
            this.val = val;
        }
    }

    /// <summary>
    /// Implements the control's event interface, and the connection point calls these methods. Each
    /// one turns the COM call into a .NET event on the parent host.
    /// </summary>
    public class AxFPVerifyTemplateXEventMulticaster : DPSDKOPSLib._IFPVerifyTemplateXEvents {

        private AxDPSDKOPSLib.AxFPVerifyTemplateX parent;

        public AxFPVerifyTemplateXEventMulticaster(AxDPSDKOPSLib.AxFPVerifyTemplateX parent) {
            this.parent = parent;
        }

        /// <summary>
        /// The parent is passed as sender, so handlers see the host control, not this sink, as the
        /// source.
        /// </summary>
        public virtual void Error(DPSDKOPSLib.AIErrors errcode) {
            AxDPSDKOPSLib._IFPVerifyTemplateXEvents_ErrorEvent e = new AxDPSDKOPSLib._IFPVerifyTemplateXEvents_ErrorEvent(errcode);
            this.parent.RaiseOnError(this.parent, e);
        }

        public virtual void DevConnected() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDevConnected(this.parent, e);
        }

        public virtual void DevDisconnected() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDevDisconnected(this.parent, e);
        }

        /// <summary>
        /// pInfo arrives by reference from the control, and whatever the event object holds after
        /// the handlers run is written back.
        /// </summary>
        public virtual void Done(bool verifyOk, ref System.Array pInfo, DPSDKOPSLib.AISecureModeMask val) {
            AxDPSDKOPSLib._IFPVerifyTemplateXEvents_DoneEvent e = new AxDPSDKOPSLib._IFPVerifyTemplateXEvents_DoneEvent(verifyOk, pInfo, val);
            this.parent.RaiseOnDone(this.parent, e);
            // For example, if a handler sets e.pInfo to a new array, that array goes back to the
            // control; if no handler changes it, the original array is returned unchanged.
            pInfo = e.pInfo;
        }
    }

    /// <summary>
    /// These handler types and the five below use the same (sender, event object) shape for Done
    /// and Error events on the sample-capture, template-capture and registration interfaces.
    /// </summary>
    public delegate void _IFPGetSampleXEvents_DoneEventHandler(object sender, _IFPGetSampleXEvents_DoneEvent e);

    public delegate void _IFPGetSampleXEvents_ErrorEventHandler(object sender, _IFPGetSampleXEvents_ErrorEvent e);

    public delegate void _IFPGetTemplateXEvents_DoneEventHandler(object sender, _IFPGetTemplateXEvents_DoneEvent e);

    public delegate void _IFPGetTemplateXEvents_ErrorEventHandler(object sender, _IFPGetTemplateXEvents_ErrorEvent e);

    public delegate void _IFPRegisterTemplateXEvents_DoneEventHandler(object sender, _IFPRegisterTemplateXEvents_DoneEvent e);

    public delegate void _IFPRegisterTemplateXEvents_ErrorEventHandler(object sender, _IFPRegisterTemplateXEvents_ErrorEvent e);
}
