/*
 * Hosts a native ActiveX control inside Windows Forms and exposes its members through managed
 * wrappers. AxHost creates the native instance and calls AttachInterfaces, which stores it in the
 * ocx field. Each property and method checks that field first and then forwards its arguments and
 * result to the native object without changing them. CreateSink connects an
 * AxSigIDEventMulticaster to the control's event interface, and DetachSink disconnects it later
 * through the stored cookie. If the native object is not attached, every wrapper throws
 * InvalidActiveXStateException instead of calling through.
 */
using System.ComponentModel;
using Microsoft.Win32;
using System;
using System.Drawing.Design;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Security.Permissions;
using System.Windows.Forms;
using AxHost = System.Windows.Forms.AxHost;

namespace AxSIGIDLib {
    /// <summary>
    /// DesignTimeVisible makes the wrapper show in designer toolboxes. The Clsid attribute names
    /// the COM class to create, and it must match the GUID passed to the base constructor.
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{6d051d8f-39e4-4b0f-85a4-bdb67bbceda8}")]
    public class AxSigID : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Stays null until AttachInterfaces casts the object from GetOcx. Every public member
        /// tests it before calling through, so any call made before the control is created, or
        /// after a failed cast, ends in InvalidActiveXStateException.
        /// </summary>
        private SIGIDLib._DSigID ocx;
        
        /// <summary>
        /// Built in CreateSink and handed to the connection point as the object that receives the
        /// control's native callbacks.
        /// </summary>
        private AxSigIDEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Kept only so that DetachSink can break the event connection that CreateSink made. It
        /// stays null if CreateSink failed before assigning it.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The base constructor takes the same CLSID as the class attribute, written without
        /// braces, and AxHost uses it to create the native instance.
        /// </summary>
        public AxSigID() : 
                base("6d051d8f-39e4-4b0f-85a4-bdb67bbceda8") {
            // Registers AboutBox with AxHost so the designer's About command calls the wrapper
            // method below. That method throws if the native object is not yet attached.
            this.SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
        }
        
        /// <summary>
        /// The dispatch ID is the member number this property has on the control's automation
        /// interface. The Hidden visibility keeps the designer from writing the value into
        /// generated form code, so it is only read or set at run time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string AutoKeyData {
            // The getter and setter raise exceptions of different kinds (PropertyGet and
            // PropertySet), so a caller can tell which direction of access failed.
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoKeyData", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
            // Returns whatever string the native property yields, with no copy or check in this
            // layer.
            return this.ocx.AutoKeyData;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoKeyData", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes straight to the native property, and any validation is the
                // control's own.
                this.ocx.AutoKeyData = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short EncryptionMode {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EncryptionMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
            return this.ocx.EncryptionMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EncryptionMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EncryptionMode = value;
            }
        }
        

        /// <summary>
        /// Also serves as the about-box delegate registered in the constructor. It uses
        /// MethodInvoke as the failure kind, like every other method wrapper.
        /// </summary>
        public virtual void AboutBox() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// Forwards the flag unchanged. The wrapper keeps no copy of it, so the native control
        /// holds the only state.
        /// </summary>
        public virtual void SetModalDialogs(bool mode) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetModalDialogs", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetModalDialogs(mode);
        }
        
        /// <summary>
        /// Returns the native count as an int, without caching it, so each call asks the control
        /// again.
        /// </summary>
        public virtual int dbGetNumberOfUsers() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbGetNumberOfUsers", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbGetNumberOfUsers();
        }
        
        /// <summary>
        /// All three arguments are passed in order. The short status comes back uninterpreted, so
        /// callers must read its meaning from the control.
        /// </summary>
        public virtual short dbImportUserString(string username, string templatestring, bool overwrite) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbImportUserString", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbImportUserString(username, templatestring, overwrite);
        }
        
        /// <summary>
        /// Returns the native string for the given user name as is. The wrapper does not check
        /// whether that user exists.
        /// </summary>
        public virtual string dbExportUserString(string username) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbExportUserString", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbExportUserString(username);
        }
        
        /// <summary>
        /// Same shape as dbImportUserString, but it passes a file path instead of the template
        /// text, and it returns the native status code.
        /// </summary>
        public virtual short dbImportUserFile(string username, string filepath, bool overwrite) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbImportUserFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbImportUserFile(username, filepath, overwrite);
        }
        
        /// <summary>
        /// Passes the user name and file path unchanged. Any file-system errors come from the
        /// native side, reported through the short result or a COM exception.
        /// </summary>
        public virtual short dbExportUserFile(string username, string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbExportUserFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbExportUserFile(username, filepath);
        }
        
        /// <summary>
        /// Reads back the flag that SetTimeout writes. Both calls go to the native object, and
        /// neither stores the value in the wrapper.
        /// </summary>
        public virtual bool GetTimeout() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTimeout", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetTimeout();
        }
        
        public virtual void SetTimeout(bool timeout) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetTimeout", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetTimeout(timeout);
        }
        
        /// <summary>
        /// Pairs with SetResultDelay. The int is passed through, and the wrapper imposes no unit or
        /// range of its own.
        /// </summary>
        public virtual int GetResultDelay() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetResultDelay", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetResultDelay();
        }
        
        /// <summary>
        /// Forwards the millisecond count as given, so zero or negative values reach the control
        /// unchecked.
        /// </summary>
        public virtual void SetResultDelay(int milliseconds) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetResultDelay", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetResultDelay(milliseconds);
        }
        
        /// <summary>
        /// Returns the control's short status for the named user without translating it.
        /// </summary>
        public virtual short dbValidateID(string username) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbValidateID", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbValidateID(username);
        }
        
        /// <summary>
        /// Returns one string from the control. Splitting it into individual names is left to the
        /// caller.
        /// </summary>
        public virtual string dbListAllUsers() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbListAllUsers", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbListAllUsers();
        }
        
        /// <summary>
        /// Forwards the path to the control. The wrapper does not enforce that this runs before the
        /// other db methods, so any ordering rule lives in the native code.
        /// </summary>
        public virtual short dbInit(string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbInit", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbInit(filepath);
        }
        
        /// <summary>
        /// The bool is passed through unchanged, and the user string is returned exactly as the
        /// control reports it.
        /// </summary>
        public virtual string dbGetIdentifiedUser(bool clearidentify) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbGetIdentifiedUser", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbGetIdentifiedUser(clearidentify);
        }
        
        /// <summary>
        /// Returns the native short status directly. The matched user is fetched separately through
        /// dbGetIdentifiedUser.
        /// </summary>
        public virtual short dbIdentify() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbIdentify", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbIdentify();
        }
        
        /// <summary>
        /// Passes the user name and returns the native status without looking at it.
        /// </summary>
        public virtual short dbEnroll(string username) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbEnroll", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.dbEnroll(username);
        }
        
        /// <summary>
        /// Returns nothing, so this wrapper gives no success or failure signal other than a
        /// possible COM exception.
        /// </summary>
        public virtual void dbDeleteUser(string username) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbDeleteUser", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.dbDeleteUser(username);
        }
        
        public virtual void dbDeleteAllUsers() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dbDeleteAllUsers", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.dbDeleteAllUsers();
        }
        
        /// <summary>
        /// Returns a short status, while WriteTifFile returns a bool. Both forward the path
        /// unchanged, and the wrapper does not relate one to the other.
        /// </summary>
        public virtual short WriteTif(string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteTif", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteTif(filepath);
        }
        
        public virtual short WriteJpg(string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteJpg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteJpg(filepath);
        }
        
        public virtual short WriteBmp(string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteBmp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteBmp(filepath);
        }
        
        /// <summary>
        /// Declared as object because the native member returns a variant. Callers must cast the
        /// result to the type the COM marshaller produces.
        /// </summary>
        public virtual object GetBitmapBufferBytes() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBitmapBufferBytes", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetBitmapBufferBytes();
        }
        
        /// <summary>
        /// Like TifResolution and BmpResolution, it forwards a short setting with no validation or
        /// stored state here.
        /// </summary>
        public virtual void JpgResolution(short resolutionsetting) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("JpgResolution", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.JpgResolution(resolutionsetting);
        }
        
        public virtual void TifResolution(short resolutionsetting) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TifResolution", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TifResolution(resolutionsetting);
        }
        
        public virtual void BmpResolution(short resolutionsetting) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BmpResolution", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.BmpResolution(resolutionsetting);
        }
        
        /// <summary>
        /// The bool result comes straight from the native call. The wrapper neither checks the path
        /// nor creates folders.
        /// </summary>
        public virtual bool WriteTifFile(string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteTifFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteTifFile(filepath);
        }
        
        public virtual bool WriteBmpFile(string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteBmpFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteBmpFile(filepath);
        }
        
        public virtual bool WriteJpgFile(string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteJpgFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteJpgFile(filepath);
        }
        
        /// <summary>
        /// Sends the level and returns the control's bool answer. The wrapper reads nothing else
        /// from the call.
        /// </summary>
        public virtual bool SecurityLevel(short level) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecurityLevel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SecurityLevel(level);
        }
        
        /// <summary>
        /// Counterpart to AutoKeyStart. The wrapper does not track whether a start came first, so
        /// calls reach the control in whatever order the caller makes them.
        /// </summary>
        public virtual void AutoKeyFinish() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoKeyFinish", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AutoKeyFinish();
        }
        
        public virtual void AutoKeyStart() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoKeyStart", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AutoKeyStart();
        }
        
        /// <summary>
        /// Returns the control's status for the given string, without any parsing in managed code.
        /// </summary>
        public virtual short prValidateFingerprintString(string fingerprintstring) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("prValidateFingerprintString", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.prValidateFingerprintString(fingerprintstring);
        }
        
        public virtual string prGetFingerprintString() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("prGetFingerprintString", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.prGetFingerprintString();
        }
        
        /// <summary>
        /// Sends the short argument and returns the short answer, both unchanged.
        /// </summary>
        public virtual short SensorState(short activation) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SensorState", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SensorState(activation);
        }
        
        public virtual short prValidateTemplateFile(string filepath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("prValidateTemplateFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.prValidateTemplateFile(filepath);
        }
        
        /// <summary>
        /// Both the path and the short number are forwarded as given, and the native status is
        /// returned.
        /// </summary>
        public virtual short prExportTempFile(string filepath, short fingernum) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("prExportTempFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.prExportTempFile(filepath, fingernum);
        }
        
        /// <summary>
        /// Relies on ocx having been set by AttachInterfaces. Any failure is swallowed, leaving
        /// cookie unset, and then no native events reach the multicaster.
        /// </summary>
        protected override void CreateSink() {
            // Create a new instance of our event multicaster class.
            // The event multicaster populates a .NET event based on the native 
            // event callbacks from the native OLE container control.
            try {
                this.eventMulticaster = new AxSigIDEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(SIGIDLib._DSigIDEvents));
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// If CreateSink failed, cookie is null, and the resulting exception is caught here.
        /// Detaching therefore never throws to AxHost.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// GetOcx returns the native instance that AxHost created, and the cast selects the
        /// interface used by every wrapper. If the cast fails, the exception is swallowed, ocx
        /// stays null, and later calls throw InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((SIGIDLib._DSigID)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }
    
    /// <summary>
    /// Implements the control's event interface so that ConnectionPointCookie can register it as
    /// the sink.
    /// </summary>
    public class AxSigIDEventMulticaster : SIGIDLib._DSigIDEvents {
        
        /// <summary>
        /// The wrapper that owns this sink, given once at construction. Nothing in this class
        /// reassigns it.
        /// </summary>
        private AxSigID parent;
        
        public AxSigIDEventMulticaster(AxSigID parent) {
            this.parent = parent;
        }
    }
}
