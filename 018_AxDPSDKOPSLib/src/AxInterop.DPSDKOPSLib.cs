/*
 * Wraps three ActiveX controls from the DPSDKOPSLib type library as Windows Forms controls, each
 * an AxHost subclass that forwards its properties and methods to a COM interface held in its ocx
 * field. AttachInterfaces fills ocx from GetOcx, and CreateSink then advises a multicaster object
 * on that object's connection point, so CreateSink depends on ocx already being set. Until ocx is
 * set, every wrapped member throws InvalidActiveXStateException. COM events land on the
 * multicaster, which packs their arguments into small event classes and calls the parent's
 * internal RaiseOn methods, and those invoke the handlers added to the public events; DetachSink
 * ends the connection through the stored cookie.
 */
namespace AxDPSDKOPSLib {
    /// <summary>
    /// Hosts the ActiveX control whose CLSID appears in ClsidAttribute and again in the base
    /// constructor call, which AxHost uses to create the COM object. DefaultEvent makes Done the
    /// event the designer wires up on a double-click.
    /// </summary>
    [System.ComponentModel.DefaultEventAttribute("Done")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{65875f06-d7fd-48dc-b730-7194824abc4a}")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxFPGetSampleX : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed COM interface of the live control. It is null until AttachInterfaces succeeds, and
        /// every property and method below checks it before forwarding.
        /// </summary>
        private DPSDKOPSLib.IFPGetSampleX ocx;

        /// <summary>
        /// Sink object handed to the connection point, held here so the object the control calls
        /// back into stays reachable from this wrapper.
        /// </summary>
        private AxFPGetSampleXEventMulticaster eventMulticaster;

        /// <summary>
        /// Records the advise connection made in CreateSink so DetachSink can undo it; it stays
        /// null if CreateSink failed before assigning it.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Backing delegate for the Error event; it is null while no handler is attached, which is
        /// why RaiseOnError tests it before calling.
        /// </summary>
        private _IFPGetSampleXEvents_ErrorEventHandler AxFPGetSampleXEvent_error;

        /// <summary>
        /// Backing delegate for DevConnected, combined and split by the event accessors below.
        /// </summary>
        private System.EventHandler AxFPGetSampleXEvent_devConnect;

        /// <summary>
        /// Backing delegate for DevDisconnected, null when nobody listens.
        /// </summary>
        private System.EventHandler AxFPGetSampleXEvent_devDisconnect;

        /// <summary>
        /// Backing delegate for Done; RaiseOnDone invokes every handler in its invocation list in
        /// the order they were added.
        /// </summary>
        private _IFPGetSampleXEvents_DoneEventHandler AxFPGetSampleXEvent_done;

        /// <summary>
        /// Passes the CLSID string without braces to AxHost; the ActiveX instance itself is created
        /// later by AxHost, not in this constructor.
        /// </summary>
        public AxFPGetSampleX()
                : 
                base("65875f06-d7fd-48dc-b730-7194824abc4a") {
        }

        /// <summary>
        /// Hidden from designer serialization, so a value typed in the Properties window is not
        /// written into the form's code and must be set in code once the control exists; DispId 7
        /// ties it to the control's dispatch member.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual DPSDKOPSLib.AISecureModeMask SecureMode {
            get {
                // With ocx still null (before AttachInterfaces, or after its cast failed) the
                // getter throws, tagged as a property get, instead of returning a default.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecureMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SecureMode;
            }
            set {
                // Same guard for the setter, so assigning before the control is attached throws
                // rather than being silently ignored.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecureMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SecureMode = value;
            }
        }

        /// <summary>
        /// Add and remove are Synchronized, so they lock on this instance and two threads
        /// subscribing at once cannot overwrite each other's handler.
        /// </summary>
        public event _IFPGetSampleXEvents_ErrorEventHandler Error {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Delegate.Combine with a null field simply yields the new handler, so the first
                // subscription needs no special case.
                this.AxFPGetSampleXEvent_error = ((_IFPGetSampleXEvents_ErrorEventHandler)(System.Delegate.Combine(this.AxFPGetSampleXEvent_error, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                // Delegate.Remove drops the last matching occurrence; removing a handler never
                // added leaves the list unchanged, and removing the only one sets the field back
                // to null.
                this.AxFPGetSampleXEvent_error = ((_IFPGetSampleXEvents_ErrorEventHandler)(System.Delegate.Remove(this.AxFPGetSampleXEvent_error, value)));
            }
        }

        /// <summary>
        /// Raised through RaiseOnDevConnected when the control's DevConnected callback arrives;
        /// carries empty EventArgs.
        /// </summary>
        public event System.EventHandler DevConnected {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPGetSampleXEvent_devConnect = ((System.EventHandler)(System.Delegate.Combine(this.AxFPGetSampleXEvent_devConnect, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPGetSampleXEvent_devConnect = ((System.EventHandler)(System.Delegate.Remove(this.AxFPGetSampleXEvent_devConnect, value)));
            }
        }

        /// <summary>
        /// Raised through RaiseOnDevDisconnected; like DevConnected, the arguments carry no data.
        /// </summary>
        public event System.EventHandler DevDisconnected {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPGetSampleXEvent_devDisconnect = ((System.EventHandler)(System.Delegate.Combine(this.AxFPGetSampleXEvent_devDisconnect, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPGetSampleXEvent_devDisconnect = ((System.EventHandler)(System.Delegate.Remove(this.AxFPGetSampleXEvent_devDisconnect, value)));
            }
        }

        /// <summary>
        /// Raised through RaiseOnDone with a _IFPGetSampleXEvents_DoneEvent holding pSample exactly
        /// as the control delivered it.
        /// </summary>
        public event _IFPGetSampleXEvents_DoneEventHandler Done {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPGetSampleXEvent_done = ((_IFPGetSampleXEvents_DoneEventHandler)(System.Delegate.Combine(this.AxFPGetSampleXEvent_done, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPGetSampleXEvent_done = ((_IFPGetSampleXEvents_DoneEventHandler)(System.Delegate.Remove(this.AxFPGetSampleXEvent_done, value)));
            }
        }

        /// <summary>
        /// Forwards val unchanged and returns the control's AIErrors status; the status is only
        /// returned, while a failing HRESULT from the call would surface as a COMException.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SetNonce(object val) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetNonce", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetNonce(val);
        }

        /// <summary>
        /// No check is made on serNum here, so null or empty strings reach the control as they are
        /// and the returned AIErrors reports the outcome.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SelectDevice(string serNum) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectDevice", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SelectDevice(serNum);
        }

        /// <summary>
        /// hWnd is a 32-bit int, so callers convert a window handle themselves, for example with
        /// Handle.ToInt32(), which throws OverflowException when the handle does not fit in 32
        /// bits.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SetDevicePriority(DPSDKOPSLib.AIDevPriorities priority, int hWnd) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetDevicePriority", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetDevicePriority(priority, hWnd);
        }

        /// <summary>
        /// Direct pass-through; the result is the control's own status code.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors Cancel() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Cancel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Cancel();
        }

        /// <summary>
        /// Parameterless overload that calls the control's Run with its optional argument left out.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors Run() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Run", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Missing.Value as the single argument makes COM interop send the parameter as
            // omitted, so the control applies its own default for val.
            object[] paramsArray = new object[] {
                    System.Reflection.Missing.Value};
            object[] pass = paramsArray;
            System.Type type = typeof(DPSDKOPSLib.IFPGetSampleX);
            // GetMethod looks up Run on the interface type by name, and Invoke calls it on ocx; an
            // exception from the control then reaches the caller wrapped in
            // TargetInvocationException, unlike the direct call in Run(object).
            System.Reflection.MethodInfo methInfo = type.GetMethod("Run");
            // Invoke returns the enum boxed as object, and this cast unboxes it to AIErrors.
            DPSDKOPSLib.AIErrors result = ((DPSDKOPSLib.AIErrors)(methInfo.Invoke(this.ocx, pass)));
            return result;
        }

        /// <summary>
        /// Direct call with a caller-supplied value; passing Missing.Value here has the same effect
        /// as the parameterless overload.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors Run(object val) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Run", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Run(val);
        }

        /// <summary>
        /// Pass-through returning the control's status.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors CreateOp() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreateOp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CreateOp();
        }

        /// <summary>
        /// Forwards vHost unchanged; no validation of the string happens in the wrapper.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SetHost(string vHost) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHost", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetHost(vHost);
        }

        /// <summary>
        /// Create sink support
        /// </summary>
        protected override void CreateSink() {
            // The multicaster gets this control as parent so callbacks reach the RaiseOn methods,
            // and the cookie advises it on ocx's connection point for _IFPGetSampleXEvents. Any
            // exception, including one caused by a null ocx, is swallowed, so the control still
            // runs but none of its four events fire.
            try  {
                this.eventMulticaster = new AxFPGetSampleXEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DPSDKOPSLib._IFPGetSampleXEvents));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Detach sink support
        /// </summary>
        protected override void DetachSink() {
            // If CreateSink failed, cookie is null and the resulting exception is caught too, so
            // DetachSink returns normally whether or not a connection was made.
            try  {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Callback to attach interfaces
        /// </summary>
        protected override void AttachInterfaces() {
            // GetOcx returns the underlying COM object and the cast queries it for IFPGetSampleX.
            // If that fails the exception is dropped and ocx stays null, so later member calls
            // throw InvalidActiveXStateException.
            try  {
                this.ocx = ((DPSDKOPSLib.IFPGetSampleX)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Called only by the multicaster, with the wrapper as sender. Handlers run synchronously
        /// inside the COM callback, so a slow handler delays the control's event call.
        /// </summary>
        internal void RaiseOnError(object sender, _IFPGetSampleXEvents_ErrorEvent e) {
            if ((this.AxFPGetSampleXEvent_error != null)) {
                this.AxFPGetSampleXEvent_error(sender, e);
            }
        }

        /// <summary>
        /// Invokes DevConnected handlers only when at least one is attached.
        /// </summary>
        internal void RaiseOnDevConnected(object sender, System.EventArgs e) {
            if ((this.AxFPGetSampleXEvent_devConnect != null)) {
                this.AxFPGetSampleXEvent_devConnect(sender, e);
            }
        }

        /// <summary>
        /// Invokes DevDisconnected handlers only when at least one is attached.
        /// </summary>
        internal void RaiseOnDevDisconnected(object sender, System.EventArgs e) {
            if ((this.AxFPGetSampleXEvent_devDisconnect != null)) {
                this.AxFPGetSampleXEvent_devDisconnect(sender, e);
            }
        }

        /// <summary>
        /// Hands the Done arguments to all attached handlers, or does nothing when the list is
        /// empty.
        /// </summary>
        internal void RaiseOnDone(object sender, _IFPGetSampleXEvents_DoneEvent e) {
            if ((this.AxFPGetSampleXEvent_done != null)) {
                this.AxFPGetSampleXEvent_done(sender, e);
            }
        }
    }

    /// <summary>
    ///Event class for dispatch interface _IFPGetSampleXEvents
    /// </summary>
    public class _IFPGetSampleXEvents_ErrorEvent {
        
        /// <summary>
        /// Public field rather than a property, holding the status code exactly as the control
        /// reported it.
        /// </summary>
        public DPSDKOPSLib.AIErrors errcode;
        
        public _IFPGetSampleXEvents_ErrorEvent(DPSDKOPSLib.AIErrors errcode) {
            this.errcode = errcode;
        }
    }
    
    /// <summary>
    /// Carries the payload of the Done callback to handlers.
    /// </summary>
    public class _IFPGetSampleXEvents_DoneEvent {
        
        /// <summary>
        /// Typed as object, so handlers must cast it to whatever the control delivers; the wrapper
        /// neither inspects nor converts it.
        /// </summary>
        public object pSample;
        
        public _IFPGetSampleXEvents_DoneEvent(object pSample) {
            this.pSample = pSample;
        }
    }
    
    /// <summary>
    ///Event multicaster class for interface _IFPGetSampleXEvents
    /// </summary>
    public class AxFPGetSampleXEventMulticaster : DPSDKOPSLib._IFPGetSampleXEvents {

        /// <summary>
        /// Back-reference used to raise the wrapper's .NET events; the multicaster keeps no other
        /// state.
        /// </summary>
        private AxFPGetSampleX parent;
        
        public AxFPGetSampleXEventMulticaster(AxFPGetSampleX parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// Wraps the raw status into an event object and passes the parent as sender, so handlers
        /// see the control rather than this sink.
        /// </summary>
        public virtual void Error(DPSDKOPSLib.AIErrors errcode) {
            _IFPGetSampleXEvents_ErrorEvent e = new _IFPGetSampleXEvents_ErrorEvent(errcode);
            this.parent.RaiseOnError(this.parent, e);
        }
        
        /// <summary>
        ///Occurs when the fingerprint device is connected
        /// </summary>
        public virtual void DevConnected() {
            // A new EventArgs is built on each call even though it carries no data.
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDevConnected(this.parent, e);
        }
        
        /// <summary>
        ///Occurs when the fingerprint device is disconnected
        /// </summary>
        public virtual void DevDisconnected() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDevDisconnected(this.parent, e);
        }
        
        /// <summary>
        /// Wraps pSample without touching it and forwards it through RaiseOnDone, so handlers get
        /// the object reference the control passed in.
        /// </summary>
        public virtual void Done(object pSample) {
            _IFPGetSampleXEvents_DoneEvent e = new _IFPGetSampleXEvents_DoneEvent(pSample);
            this.parent.RaiseOnDone(this.parent, e);
        }
    }

    /// <summary>
    /// Second wrapper, built like AxFPGetSampleX but bound to IFPGetTemplateX and its own CLSID,
    /// with an extra TemplateType property; its Done payload field is named pTemplate.
    /// </summary>
    [System.ComponentModel.DefaultEventAttribute("Done")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{990c0638-306b-476c-8489-5268a51cefa9}")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxFPGetTemplateX : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Null until AttachInterfaces casts GetOcx to IFPGetTemplateX; every member below guards
        /// on it.
        /// </summary>
        private DPSDKOPSLib.IFPGetTemplateX ocx;

        private AxFPGetTemplateXEventMulticaster eventMulticaster;

        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        private _IFPGetTemplateXEvents_ErrorEventHandler AxFPGetTemplateXEvent_error;

        private System.EventHandler AxFPGetTemplateXEvent_devConnect;

        private System.EventHandler AxFPGetTemplateXEvent_devDisconnect;

        /// <summary>
        /// Backing delegate for Done; event accessors lock on this instance while changing it.
        /// </summary>
        private _IFPGetTemplateXEvents_DoneEventHandler AxFPGetTemplateXEvent_done;

        /// <summary>
        /// Supplies this control's CLSID to AxHost, matching the value in ClsidAttribute above.
        /// </summary>
        public AxFPGetTemplateX()
                : 
                base("990c0638-306b-476c-8489-5268a51cefa9") {
        }

        /// <summary>
        /// Same hidden, dispatch-bound SecureMode as the other wrappers; set it in code after the
        /// control is attached.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual DPSDKOPSLib.AISecureModeMask SecureMode {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecureMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SecureMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecureMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SecureMode = value;
            }
        }

        /// <summary>
        /// AITemplateTypes value forwarded to the control; DispId 8, hidden from designer
        /// serialization, and guarded on ocx in both accessors like SecureMode.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual DPSDKOPSLib.AITemplateTypes TemplateType {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TemplateType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TemplateType;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TemplateType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TemplateType = value;
            }
        }

        /// <summary>
        /// Synchronized add and remove keep concurrent subscriptions from losing each other, as in
        /// AxFPGetSampleX.
        /// </summary>
        public event _IFPGetTemplateXEvents_ErrorEventHandler Error {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPGetTemplateXEvent_error = ((_IFPGetTemplateXEvents_ErrorEventHandler)(System.Delegate.Combine(this.AxFPGetTemplateXEvent_error, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPGetTemplateXEvent_error = ((_IFPGetTemplateXEvents_ErrorEventHandler)(System.Delegate.Remove(this.AxFPGetTemplateXEvent_error, value)));
            }
        }

        public event System.EventHandler DevConnected {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPGetTemplateXEvent_devConnect = ((System.EventHandler)(System.Delegate.Combine(this.AxFPGetTemplateXEvent_devConnect, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPGetTemplateXEvent_devConnect = ((System.EventHandler)(System.Delegate.Remove(this.AxFPGetTemplateXEvent_devConnect, value)));
            }
        }

        public event System.EventHandler DevDisconnected {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPGetTemplateXEvent_devDisconnect = ((System.EventHandler)(System.Delegate.Combine(this.AxFPGetTemplateXEvent_devDisconnect, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPGetTemplateXEvent_devDisconnect = ((System.EventHandler)(System.Delegate.Remove(this.AxFPGetTemplateXEvent_devDisconnect, value)));
            }
        }

        public event _IFPGetTemplateXEvents_DoneEventHandler Done {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPGetTemplateXEvent_done = ((_IFPGetTemplateXEvents_DoneEventHandler)(System.Delegate.Combine(this.AxFPGetTemplateXEvent_done, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPGetTemplateXEvent_done = ((_IFPGetTemplateXEvents_DoneEventHandler)(System.Delegate.Remove(this.AxFPGetTemplateXEvent_done, value)));
            }
        }

        /// <summary>
        /// Forwards val unchanged and returns the control's status.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SetNonce(object val) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetNonce", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetNonce(val);
        }

        public virtual DPSDKOPSLib.AIErrors SelectDevice(string serNum) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectDevice", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SelectDevice(serNum);
        }

        /// <summary>
        /// hWnd is passed as a 32-bit int, so a window handle must be converted by the caller.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SetDevicePriority(DPSDKOPSLib.AIDevPriorities priority, int hWnd) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetDevicePriority", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetDevicePriority(priority, hWnd);
        }

        public virtual DPSDKOPSLib.AIErrors Cancel() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Cancel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Cancel();
        }

        /// <summary>
        /// Calls Run with the optional argument omitted, through reflection on IFPGetTemplateX.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors Run() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Run", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Missing.Value stands for the left-out parameter, letting the control pick its
            // default.
            object[] paramsArray = new object[] {
                    System.Reflection.Missing.Value};
            object[] pass = paramsArray;
            System.Type type = typeof(DPSDKOPSLib.IFPGetTemplateX);
            // Lookup by name on the interface type; errors raised by the control come back wrapped
            // in TargetInvocationException.
            System.Reflection.MethodInfo methInfo = type.GetMethod("Run");
            DPSDKOPSLib.AIErrors result = ((DPSDKOPSLib.AIErrors)(methInfo.Invoke(this.ocx, pass)));
            return result;
        }

        /// <summary>
        /// Direct call with a caller-supplied value; exceptions arrive unwrapped here.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors Run(object val) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Run", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Run(val);
        }

        public virtual DPSDKOPSLib.AIErrors CreateOp() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreateOp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CreateOp();
        }

        public virtual DPSDKOPSLib.AIErrors SetHost(string vHost) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHost", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetHost(vHost);
        }

        /// <summary>
        /// Create sink support
        /// </summary>
        protected override void CreateSink() {
            // Advises a new multicaster on ocx for _IFPGetTemplateXEvents; a failure is swallowed
            // and leaves the events silent.
            try  {
                this.eventMulticaster = new AxFPGetTemplateXEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DPSDKOPSLib._IFPGetTemplateXEvents));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Detach sink support
        /// </summary>
        protected override void DetachSink() {
            try  {
                // Throws on a null cookie when CreateSink failed, and the catch below absorbs
                // that.
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Callback to attach interfaces
        /// </summary>
        protected override void AttachInterfaces() {
            try  {
                // A failed cast leaves ocx null, which turns every later call into
                // InvalidActiveXStateException.
                this.ocx = ((DPSDKOPSLib.IFPGetTemplateX)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Called from the multicaster with the wrapper as sender; does nothing when no handler is
        /// attached.
        /// </summary>
        internal void RaiseOnError(object sender, _IFPGetTemplateXEvents_ErrorEvent e) {
            if ((this.AxFPGetTemplateXEvent_error != null)) {
                this.AxFPGetTemplateXEvent_error(sender, e);
            }
        }

        internal void RaiseOnDevConnected(object sender, System.EventArgs e) {
            if ((this.AxFPGetTemplateXEvent_devConnect != null)) {
                this.AxFPGetTemplateXEvent_devConnect(sender, e);
            }
        }

        internal void RaiseOnDevDisconnected(object sender, System.EventArgs e) {
            if ((this.AxFPGetTemplateXEvent_devDisconnect != null)) {
                this.AxFPGetTemplateXEvent_devDisconnect(sender, e);
            }
        }

        /// <summary>
        /// Forwards the Done arguments, including pTemplate, to every attached handler.
        /// </summary>
        internal void RaiseOnDone(object sender, _IFPGetTemplateXEvents_DoneEvent e) {
            if ((this.AxFPGetTemplateXEvent_done != null)) {
                this.AxFPGetTemplateXEvent_done(sender, e);
            }
        }
    }

    /// <summary>
    ///Event class for dispatch interface _IFPGetTemplateXEvents
    /// </summary>
    public class _IFPGetTemplateXEvents_ErrorEvent {
        
        /// <summary>
        /// Status code copied in by the constructor, exposed as a public field.
        /// </summary>
        public DPSDKOPSLib.AIErrors errcode;
        
        public _IFPGetTemplateXEvents_ErrorEvent(DPSDKOPSLib.AIErrors errcode) {
            this.errcode = errcode;
        }
    }
    
    /// <summary>
    /// Carries the payload of this control's Done callback.
    /// </summary>
    public class _IFPGetTemplateXEvents_DoneEvent {
        
        /// <summary>
        /// Typed as object and passed through untouched; handlers cast it themselves.
        /// </summary>
        public object pTemplate;
        
        public _IFPGetTemplateXEvents_DoneEvent(object pTemplate) {
            this.pTemplate = pTemplate;
        }
    }
    
    /// <summary>
    ///Event multicaster class for interface _IFPGetTemplateXEvents
    /// </summary>
    public class AxFPGetTemplateXEventMulticaster : DPSDKOPSLib._IFPGetTemplateXEvents {

        /// <summary>
        /// Back-reference to the owning wrapper, used only to raise its events.
        /// </summary>
        private AxFPGetTemplateX parent;
        
        public AxFPGetTemplateXEventMulticaster(AxFPGetTemplateX parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// Packs errcode into an event object and raises Error with the parent as sender.
        /// </summary>
        public virtual void Error(DPSDKOPSLib.AIErrors errcode) {
            _IFPGetTemplateXEvents_ErrorEvent e = new _IFPGetTemplateXEvents_ErrorEvent(errcode);
            this.parent.RaiseOnError(this.parent, e);
        }
        
        /// <summary>
        ///Occurs when the fingerprint device is connected
        /// </summary>
        public virtual void DevConnected() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDevConnected(this.parent, e);
        }
        
        /// <summary>
        ///Occurs when the fingerprint device is disconnected
        /// </summary>
        public virtual void DevDisconnected() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDevDisconnected(this.parent, e);
        }
        
        /// <summary>
        /// Forwards pTemplate unchanged through RaiseOnDone.
        /// </summary>
        public virtual void Done(object pTemplate) {
            _IFPGetTemplateXEvents_DoneEvent e = new _IFPGetTemplateXEvents_DoneEvent(pTemplate);
            this.parent.RaiseOnDone(this.parent, e);
        }
    }

    /// <summary>
    /// Third wrapper, again shaped like AxFPGetSampleX, but bound to IFPRegisterTemplateX2 with its
    /// own CLSID; it has no SetNonce and adds Learning, Target and UsingXTFTemplate.
    /// </summary>
    [System.ComponentModel.DefaultEventAttribute("Done")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{4fc0d574-21d8-11d4-87e0-0050da196853}")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxFPRegisterTemplateX : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Holds the IFPRegisterTemplateX2 interface; the cast in AttachInterfaces and the
        /// reflection in Run() both use that same interface type.
        /// </summary>
        private DPSDKOPSLib.IFPRegisterTemplateX2 ocx;

        private AxFPRegisterTemplateXEventMulticaster eventMulticaster;

        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        private _IFPRegisterTemplateXEvents_ErrorEventHandler AxFPRegisterTemplateXEvent_error;

        private System.EventHandler AxFPRegisterTemplateXEvent_devConnect;

        private System.EventHandler AxFPRegisterTemplateXEvent_devDisconnect;

        private _IFPRegisterTemplateXEvents_DoneEventHandler AxFPRegisterTemplateXEvent_done;

        /// <summary>
        /// Passes this control's CLSID, matching ClsidAttribute, to AxHost.
        /// </summary>
        public AxFPRegisterTemplateX()
                : 
                base("4fc0d574-21d8-11d4-87e0-0050da196853") {
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual DPSDKOPSLib.AISecureModeMask SecureMode {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecureMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SecureMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecureMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SecureMode = value;
            }
        }

        /// <summary>
        /// Boolean forwarded to the control under DispId 8; hidden from designer serialization, so
        /// it must be set in code once ocx exists.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual bool Learning {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Learning", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Learning;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Learning", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Learning = value;
            }
        }

        /// <summary>
        /// AIRegTargets value forwarded under DispId 9 with the same null guard on get and set.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual DPSDKOPSLib.AIRegTargets Target {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Target", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Target;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Target", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Target = value;
            }
        }

        /// <summary>
        /// Boolean forwarded under DispId 10; it reaches the control unchanged in both directions.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual bool UsingXTFTemplate {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UsingXTFTemplate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UsingXTFTemplate;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UsingXTFTemplate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UsingXTFTemplate = value;
            }
        }

        /// <summary>
        /// Synchronized accessors lock on the instance while the handler list is rebuilt, as in the
        /// other wrappers.
        /// </summary>
        public event _IFPRegisterTemplateXEvents_ErrorEventHandler Error {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPRegisterTemplateXEvent_error = ((_IFPRegisterTemplateXEvents_ErrorEventHandler)(System.Delegate.Combine(this.AxFPRegisterTemplateXEvent_error, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPRegisterTemplateXEvent_error = ((_IFPRegisterTemplateXEvents_ErrorEventHandler)(System.Delegate.Remove(this.AxFPRegisterTemplateXEvent_error, value)));
            }
        }

        public event System.EventHandler DevConnected {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPRegisterTemplateXEvent_devConnect = ((System.EventHandler)(System.Delegate.Combine(this.AxFPRegisterTemplateXEvent_devConnect, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPRegisterTemplateXEvent_devConnect = ((System.EventHandler)(System.Delegate.Remove(this.AxFPRegisterTemplateXEvent_devConnect, value)));
            }
        }

        public event System.EventHandler DevDisconnected {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPRegisterTemplateXEvent_devDisconnect = ((System.EventHandler)(System.Delegate.Combine(this.AxFPRegisterTemplateXEvent_devDisconnect, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPRegisterTemplateXEvent_devDisconnect = ((System.EventHandler)(System.Delegate.Remove(this.AxFPRegisterTemplateXEvent_devDisconnect, value)));
            }
        }

        public event _IFPRegisterTemplateXEvents_DoneEventHandler Done {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.AxFPRegisterTemplateXEvent_done = ((_IFPRegisterTemplateXEvents_DoneEventHandler)(System.Delegate.Combine(this.AxFPRegisterTemplateXEvent_done, value)));
            }
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.AxFPRegisterTemplateXEvent_done = ((_IFPRegisterTemplateXEvents_DoneEventHandler)(System.Delegate.Remove(this.AxFPRegisterTemplateXEvent_done, value)));
            }
        }

        /// <summary>
        /// No SetNonce here; the device-selection call forwards serNum unchanged and returns the
        /// control's status.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SelectDevice(string serNum) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectDevice", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SelectDevice(serNum);
        }

        /// <summary>
        /// Takes the window handle as a 32-bit int, like the other wrappers.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors SetDevicePriority(DPSDKOPSLib.AIDevPriorities priority, int hWnd) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetDevicePriority", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetDevicePriority(priority, hWnd);
        }

        public virtual DPSDKOPSLib.AIErrors Cancel() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Cancel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Cancel();
        }

        /// <summary>
        /// Parameterless Run that leaves the control's optional argument out.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors Run() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Run", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Missing.Value marks the single optional argument as omitted.
            object[] paramsArray = new object[] {
                    System.Reflection.Missing.Value};
            object[] pass = paramsArray;
            // The method is looked up on IFPRegisterTemplateX2, the same interface ocx was cast
            // to, so Invoke targets a matching object.
            System.Type type = typeof(DPSDKOPSLib.IFPRegisterTemplateX2);
            System.Reflection.MethodInfo methInfo = type.GetMethod("Run");
            // Unboxes the returned status; a control error arrives as TargetInvocationException
            // rather than directly.
            DPSDKOPSLib.AIErrors result = ((DPSDKOPSLib.AIErrors)(methInfo.Invoke(this.ocx, pass)));
            return result;
        }

        /// <summary>
        /// Direct call with the caller's value.
        /// </summary>
        public virtual DPSDKOPSLib.AIErrors Run(object val) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Run", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Run(val);
        }

        public virtual DPSDKOPSLib.AIErrors CreateOp() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreateOp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CreateOp();
        }

        public virtual DPSDKOPSLib.AIErrors SetHost(string vHost) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHost", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetHost(vHost);
        }

        /// <summary>
        /// Create sink support
        /// </summary>
        protected override void CreateSink() {
            // Advises the multicaster for _IFPRegisterTemplateXEvents; if this fails, the
            // exception is swallowed and no events reach handlers.
            try  {
                this.eventMulticaster = new AxFPRegisterTemplateXEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DPSDKOPSLib._IFPRegisterTemplateXEvents));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Detach sink support
        /// </summary>
        protected override void DetachSink() {
            try  {
                // A null cookie from a failed CreateSink throws here and is caught, so detaching
                // never propagates an error.
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Callback to attach interfaces
        /// </summary>
        protected override void AttachInterfaces() {
            try  {
                // Casts the COM object to IFPRegisterTemplateX2; failure leaves ocx null and every
                // member then throws InvalidActiveXStateException.
                this.ocx = ((DPSDKOPSLib.IFPRegisterTemplateX2)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Raised from the multicaster with the wrapper as sender; skipped when no handler is
        /// attached.
        /// </summary>
        internal void RaiseOnError(object sender, _IFPRegisterTemplateXEvents_ErrorEvent e) {
            if ((this.AxFPRegisterTemplateXEvent_error != null)) {
                this.AxFPRegisterTemplateXEvent_error(sender, e);
            }
        }

        internal void RaiseOnDevConnected(object sender, System.EventArgs e) {
            if ((this.AxFPRegisterTemplateXEvent_devConnect != null)) {
                this.AxFPRegisterTemplateXEvent_devConnect(sender, e);
            }
        }

        internal void RaiseOnDevDisconnected(object sender, System.EventArgs e) {
            if ((this.AxFPRegisterTemplateXEvent_devDisconnect != null)) {
                this.AxFPRegisterTemplateXEvent_devDisconnect(sender, e);
            }
        }

        /// <summary>
        /// Delivers pTemplate to all Done handlers synchronously inside the COM callback.
        /// </summary>
        internal void RaiseOnDone(object sender, _IFPRegisterTemplateXEvents_DoneEvent e) {
            if ((this.AxFPRegisterTemplateXEvent_done != null)) {
                this.AxFPRegisterTemplateXEvent_done(sender, e);
            }
        }
    }

    /// <summary>
    ///Event class for dispatch interface _IFPRegisterTemplateXEvents
    /// </summary>
    public class _IFPRegisterTemplateXEvents_ErrorEvent {
        
        /// <summary>
        /// Public field holding the status code as reported.
        /// </summary>
        public DPSDKOPSLib.AIErrors errcode;
        
        public _IFPRegisterTemplateXEvents_ErrorEvent(DPSDKOPSLib.AIErrors errcode) {
            this.errcode = errcode;
        }
    }
    
    /// <summary>
    /// Carries the payload of this control's Done callback.
    /// </summary>
    public class _IFPRegisterTemplateXEvents_DoneEvent {
        
        /// <summary>
        /// Object reference from the control, stored without conversion.
        /// </summary>
        public object pTemplate;
        
        public _IFPRegisterTemplateXEvents_DoneEvent(object pTemplate) {
            this.pTemplate = pTemplate;
        }
    }
    
    /// <summary>
    ///Event multicaster class for interface _IFPRegisterTemplateXEvents
    /// </summary>
    public class AxFPRegisterTemplateXEventMulticaster : DPSDKOPSLib._IFPRegisterTemplateXEvents {

        /// <summary>
        /// Back-reference to the owning wrapper; the sink raises events only through it.
        /// </summary>
        private AxFPRegisterTemplateX parent;
        
        public AxFPRegisterTemplateXEventMulticaster(AxFPRegisterTemplateX parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// Packs errcode into an event object and raises Error with the parent as sender.
        /// </summary>
        public virtual void Error(DPSDKOPSLib.AIErrors errcode) {
            _IFPRegisterTemplateXEvents_ErrorEvent e = new _IFPRegisterTemplateXEvents_ErrorEvent(errcode);
            this.parent.RaiseOnError(this.parent, e);
        }
        
        /// <summary>
        ///Occurs when the fingerprint device is connected
        /// </summary>
        public virtual void DevConnected() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDevConnected(this.parent, e);
        }
        
        /// <summary>
        ///Occurs when the fingerprint device is disconnected
        /// </summary>
        public virtual void DevDisconnected() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDevDisconnected(this.parent, e);
        }
        
        /// <summary>
        /// Wraps pTemplate and forwards it via RaiseOnDone with the wrapper as sender.
        /// </summary>
        public virtual void Done(object pTemplate) {
            _IFPRegisterTemplateXEvents_DoneEvent e = new _IFPRegisterTemplateXEvents_DoneEvent(pTemplate);
            this.parent.RaiseOnDone(this.parent, e);
        }
    }
}
