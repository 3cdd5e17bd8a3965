/*
 * Hosts a COM ActiveX control inside a Windows Forms control by deriving from AxHost, which
 * creates the COM object from the CLSID given to the base constructor. AttachInterfaces casts that
 * object to the control's dispatch interface and caches it in ocx. Every property and method then
 * forwards to ocx, but first checks it for null and throws InvalidActiveXStateException, naming
 * the member and the kind of access. CreateSink reads ocx to connect an event multicaster to the
 * control's event connection point, so it depends on AttachInterfaces having set ocx first.
 * DetachSink later uses the stored cookie to break that connection.
 */
namespace AxQUICKTIMESIMPLELib {
    
    
    /// <summary>
    /// The CLSID in ClsidAttribute must match the string passed to the base constructor, because
    /// the designer and AxHost both identify the COM class by it.
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{486d6b4b-0aa1-41be-ad2f-349148a0610e}")]
    public class AxQuickTimeSimple : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Stays null until AttachInterfaces succeeds. The null test on it in every member is the
        /// only guard against use before the COM control exists.
        /// </summary>
        private QUICKTIMESIMPLELib._DQuickTimeSimple ocx;
        
        /// <summary>
        /// Built in CreateSink with a reference to this wrapper, so that events coming in from the
        /// COM object can be raised on this control.
        /// </summary>
        private AxQuickTimeSimpleEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Kept so DetachSink can disconnect the event sink. It is still null if CreateSink failed
        /// before assigning it.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// AxHost uses this CLSID string to create the COM object. Registering AboutBox as the
        /// about-box delegate lets the design-time about-box command reach the control's own
        /// dialog.
        /// </summary>
        public AxQuickTimeSimple() : 
                base("486d6b4b-0aa1-41be-ad2f-349148a0610e") {
            SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
        }
        
        /// <summary>
        /// Hidden serialization keeps the designer from writing this property into generated code,
        /// which matters because reading it before the control exists would throw. The DispId
        /// numbers follow the COM interface, not the order of declaration here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string MovieName {
            // Throwing InvalidActiveXStateException with PropertyGet gives callers the member name
            // and access kind, rather than a bare NullReferenceException from ocx.
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MovieName;
            }
            // The value goes straight to the COM object. The wrapper keeps no copy and does no
            // range checking, so any validation is left to the control.
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MovieName = value;
            }
        }
        
        /// <summary>
        /// Same forwarding pattern as MovieName. Its DispId is 3, while MovieWidth below is 4.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual int MovieHeight {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MovieHeight;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MovieHeight = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual int MovieWidth {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MovieWidth;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MovieWidth = value;
            }
        }
        
        /// <summary>
        /// This property has DispId 2, so dispatch ids are not sequential in source order.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual bool PlayOnOpen {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PlayOnOpen", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PlayOnOpen;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PlayOnOpen", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PlayOnOpen = value;
            }
        }
        
        /// <summary>
        /// The wrapper passes this int through unchanged, and no unit conversion happens on this
        /// side.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual int MovieTime {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MovieTime;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MovieTime = value;
            }
        }
        
        /// <summary>
        /// Settable like every other property here. Whether the control accepts a new duration
        /// depends on the COM object, not on this wrapper.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual int MovieDuration {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieDuration", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MovieDuration;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MovieDuration", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MovieDuration = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual bool Stretch {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Stretch", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Stretch;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Stretch", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Stretch = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual bool ShowControls {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowControls", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowControls;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowControls", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowControls = value;
            }
        }
        
        /// <summary>
        /// Returns the COM method's bool result unchanged. Unlike the properties, these methods
        /// carry no DispId attribute and are called through the typed interface.
        /// </summary>
        public virtual bool OpenMovie() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenMovie", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.OpenMovie();
        }
        
        /// <summary>
        /// Each movie method below uses MethodInvoke as the access kind when it throws before the
        /// control exists.
        /// </summary>
        public virtual void PlayMovie() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PlayMovie", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PlayMovie();
        }
        
        public virtual void PauseMovie() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PauseMovie", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PauseMovie();
        }
        
        public virtual void ResumeMovie() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResumeMovie", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ResumeMovie();
        }
        
        public virtual void StopMovie() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StopMovie", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.StopMovie();
        }
        
        public virtual void CloseMovie() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseMovie", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CloseMovie();
        }
        
        /// <summary>
        /// Also reached through the delegate registered in the constructor, so calling it before
        /// the control is created throws as well.
        /// </summary>
        public virtual void AboutBox() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// The multicaster must exist before the cookie is created, since it is the sink object
        /// handed to the connection point. The event interface type selects which connection point
        /// to join. Any exception is swallowed, which leaves cookie null and means no events are
        /// raised, with no error reported.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxQuickTimeSimpleEventMulticaster(this);
                // Uses ocx, so if AttachInterfaces left it null this constructor call fails, and
                // the catch below absorbs the failure.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(QUICKTIMESIMPLELib._DQuickTimeSimpleEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// If CreateSink never assigned cookie, the call below throws a NullReferenceException,
        /// which the empty catch absorbs.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// GetOcx returns the underlying COM object. A failed cast is swallowed and leaves ocx
        /// null, so every later member call throws InvalidActiveXStateException instead of reaching
        /// the control.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((QUICKTIMESIMPLELib._DQuickTimeSimple)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
    }
}
