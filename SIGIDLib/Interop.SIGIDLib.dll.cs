#pragma warning disable 1591

namespace SIGIDLib
{
    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated for this type, so a COM caller
    /// sees only the interfaces it implements, such as _DSigIDEvents, and not a class interface
    /// listing m_dwCookie. Because _DSigIDEvents declares no members, this sink offers the control
    /// nothing to call; it exists to carry a connection and its cookie.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DSigIDEvents_SinkHelper : _DSigIDEvents
    {
        /// <summary>
        /// Holds the connection cookie for this sink. _DSigIDEvents_EventProvider.Finalize passes
        /// it to Unadvise, so it must be the value the connection point issued when this sink was
        /// advised. Each sink in the provider's list therefore needs its own cookie, since one
        /// Unadvise call is made per list entry.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a sink helper, and
        /// each new instance starts without a cookie.
        /// </summary>
        internal _DSigIDEvents_SinkHelper()
        {
            // The cookie starts at zero, and the real value is written into the public field
            // afterwards. Finalize reads whatever value the field holds at teardown, so nothing
            // here guards against a sink that never received a cookie.
            m_dwCookie = 0;
        }
    }

    internal sealed partial class _DSigIDEvents_EventProvider : _DSigIDEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// Must run after the constructor, because it reads m_ConnectionPointContainer. If the
        /// provider was built with a null container, the FindConnectionPoint call below throws
        /// NullReferenceException. On success it leaves the state Finalize expects: a connection
        /// point to unadvise against and an empty, non-null sink list.
        /// </summary>
        void Init()
        {
            // The out result lands in this local first and is copied to the field only after the
            // call returns. A lookup that throws therefore leaves m_ConnectionPoint null, and
            // Finalize then treats the provider as never initialized.
            global::System.Runtime.InteropServices.UCOMIConnectionPoint tmpConnectionPoint = null;
            // FindConnectionPoint looks the connection point up by the IID of the outgoing event
            // interface.
            global::System.Guid g = typeof(_DSigIDEvents).GUID;
            // FindConnectionPoint is declared without PreserveSig, so a failing HRESULT surfaces
            // as an exception rather than a return code. An example is a control that has no
            // connection point for this IID. In that case the exception leaves Init here, and
            // neither field below is assigned.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out tmpConnectionPoint);
            // The field is set only after a successful lookup, so a non-null m_ConnectionPoint
            // means Init got this far. Finalize tests exactly this field to decide whether there
            // is anything to release.
            m_ConnectionPoint = tmpConnectionPoint;
            // The list starts empty. Finalize walks it in index order and unadvises each entry.
            // With no entries that loop does nothing, but Finalize still clears both fields.
            m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }

        /// <summary>
        /// This is the control seen through IConnectionPointContainer. The constructor sets it and
        /// only Init reads it. Finalize does not clear it, so the provider keeps its reference to
        /// the control after teardown.
        /// </summary>
        global::System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sink helpers that Finalize unadvises by cookie. The field is null until Init runs and
        /// null again after Finalize. The foreach in Finalize casts every element to
        /// _DSigIDEvents_SinkHelper, so an element of any other type would throw
        /// InvalidCastException there.
        /// </summary>
        global::System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// The connection point for _DSigIDEvents. It is non-null only between a successful Init
        /// and the next Finalize, and Finalize uses that null state as its only test for whether
        /// cleanup is due.
        /// </summary>
        global::System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Stores the container and does no other work; the connection point lookup waits until
        /// Init. The container is typed as object, so the constructor accepts anything and the cast
        /// below does the checking.
        /// </summary>
        public _DSigIDEvents_EventProvider(object container)
        {
            // For a COM object this cast asks the object for IConnectionPointContainer and throws
            // InvalidCastException if the object does not offer it. A managed object that lacks
            // the interface fails the same way. A null container passes the cast and stays null
            // until Init dereferences it.
            m_ConnectionPointContainer = (global::System.Runtime.InteropServices.UCOMIConnectionPointContainer)container;
        }

        /// <summary>
        /// Teardown runs through Finalize, so disposing a provider whose Init never ran, or one
        /// that is already disposed, returns without touching COM. For example, a second Dispose
        /// finds m_ConnectionPoint null, returns from Finalize at once, and only repeats
        /// SuppressFinalize.
        /// </summary>
        public void Dispose()
        {
            // Unadvising happens first. If it throws, the exception leaves Dispose before
            // SuppressFinalize is reached, and the fields still hold their values.
            Finalize();
            // Tells the garbage collector not to run a finalizer for this object, because the
            // release work has just been done by the call above.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Unadvises every sink in m_aEventSinkHelpers by its cookie and drops the connection
        /// point. Before Init has run there is nothing to release.
        /// </summary>
        public void Finalize()
        {
            // This check also makes a repeat call return early, because the end of this method
            // nulls the same field.
            if (m_ConnectionPoint == null)
            {
                return;
            }
            // The foreach casts each element to _DSigIDEvents_SinkHelper and visits them in index
            // order. For example, with two sinks holding cookies 5 and 9, Unadvise is called with
            // 5 and then with 9. The list must not change while the loop runs, because the
            // ArrayList enumerator throws InvalidOperationException if the list is modified
            // mid-walk.
            foreach (_DSigIDEvents_SinkHelper sink in m_aEventSinkHelpers)
            {
                // Unadvise is declared without PreserveSig, so a failing HRESULT arrives as an
                // exception. That exception stops the loop and skips the two assignments below,
                // leaving both fields with their values.
                m_ConnectionPoint.Unadvise(sink.m_dwCookie);
            }
            // Dropping the list and then the connection point returns the provider to its state
            // before Init, which the null check at the top of this method relies on.
            m_aEventSinkHelpers = null;
            // Clearing this reference is what turns later calls to Finalize or Dispose into
            // no-ops. The container reference in m_ConnectionPointContainer is kept.
            m_ConnectionPoint = null;
        }
    }

    /// <summary>
    /// The control's outgoing dispatch interface. Its IID is the Guid that
    /// _DSigIDEvents_EventProvider.Init looks the connection point up by. The control raises no
    /// events, so it has no members.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.GuidAttribute("AA8C4331-62FD-41D1-91AD-1F2D6C700804")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSigIDEvents
    {
    }

    /// <summary>
    /// The .NET event view of _DSigIDEvents; the event provider wires it to the connection point.
    /// </summary>
    [global::System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(_DSigIDEvents), typeof(_DSigIDEvents_EventProvider))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public interface _DSigIDEvents_Event
    {
    }

    /// <summary>
    /// The coclass interface: it shares the default interface's IID and creates SigIDClass.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.GuidAttribute("D0ECF98C-758B-4188-B5E5-3FF499BDCA29")]
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(SigIDClass))]
    public interface SigID : _DSigID, _DSigIDEvents_Event
    {
    }

    /// <summary>
    /// As an IDispatch interface, every call below is dispatched by DispId and not by vtable slot.
    /// Each DispIdAttribute must therefore match the member ID the control exposes. Renaming a
    /// method is harmless, but changing a DispId calls a different member. PreserveSig on these
    /// members means the declared return type, such as short, bool or string, is the value the
    /// call hands back.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.GuidAttribute("D0ECF98C-758B-4188-B5E5-3FF499BDCA29")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSigID
    {

        #region Functions and Properties

        /// <summary>
        /// On this interface the two properties take DispIds 1 and 2 and the methods take 3 through
        /// 38, in declaration order. AboutBox uses -552, the standard DISPID_ABOUTBOX of OLE
        /// controls. A new member needs the DispId the control actually defines, not simply the
        /// next free number.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        string AutoKeyData
        {
            // Reading AutoKeyData makes a property-get Invoke on DispId 1. The BSTR result is
            // converted into a managed string, and a null BSTR from the control comes back as
            // null.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // Assigning AutoKeyData makes a property-put Invoke on the same DispId 1 and passes
            // the string as a BSTR. The getter and setter share one id and differ only in the
            // Invoke flag.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// EncryptionMode travels as a 16-bit signed value, so anything the caller sets must fit in
        /// -32768 to 32767. Which of those values the control accepts is decided by the control,
        /// not by this declaration.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        short EncryptionMode
        {
            // Reading makes a property-get Invoke on DispId 2 and returns the control's short
            // unchanged, with no mapping or validation on the managed side.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Writing makes a property-put Invoke on DispId 2. A setter has no return value to
            // carry a code, so if the control rejects a value with a failing HRESULT, the caller
            // gets an exception.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <exception cref="T:System.Runtime.InteropServices.COMException">prExportTempFile(System.String filepath, System.Int16 fingernum)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        short prExportTempFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath, short fingernum);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">prValidateTemplateFile(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        short prValidateTemplateFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SensorState(System.Int16 activation)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        short SensorState(short activation);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">prGetFingerprintString()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string prGetFingerprintString();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">prValidateFingerprintString(System.String fingerprintstring)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        short prValidateFingerprintString([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fingerprintstring);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">AutoKeyStart()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        void AutoKeyStart();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">AutoKeyFinish()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        void AutoKeyFinish();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SecurityLevel(System.Int16 level)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        bool SecurityLevel(short level);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteJpgFile(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        bool WriteJpgFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteBmpFile(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        bool WriteBmpFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteTifFile(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        bool WriteTifFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">BmpResolution(System.Int16 resolutionsetting)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        void BmpResolution(short resolutionsetting);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">TifResolution(System.Int16 resolutionsetting)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        void TifResolution(short resolutionsetting);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">JpgResolution(System.Int16 resolutionsetting)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        void JpgResolution(short resolutionsetting);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">GetBitmapBufferBytes()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetBitmapBufferBytes();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteBmp(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(18)]
        short WriteBmp([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteJpg(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(19)]
        short WriteJpg([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteTif(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        short WriteTif([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbDeleteAllUsers()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(21)]
        void dbDeleteAllUsers();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbDeleteUser(System.String username)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(22)]
        void dbDeleteUser([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbEnroll(System.String username)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(23)]
        short dbEnroll([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbIdentify()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(24)]
        short dbIdentify();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbGetIdentifiedUser(bool clearidentify)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(25)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string dbGetIdentifiedUser(bool clearidentify);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbInit(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(26)]
        short dbInit([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbListAllUsers()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(27)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string dbListAllUsers();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbValidateID(System.String username)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(28)]
        short dbValidateID([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SetResultDelay(System.Int32 milliseconds)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(29)]
        void SetResultDelay(int milliseconds);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">GetResultDelay()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(30)]
        int GetResultDelay();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SetTimeout(System.Boolean timeout)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(31)]
        void SetTimeout(bool timeout);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">GetTimeout()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(32)]
        bool GetTimeout();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbExportUserFile(System.String username, System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(33)]
        short dbExportUserFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbImportUserFile(System.String username, System.String filepath, System.Boolean overwrite)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(34)]
        short dbImportUserFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath, bool overwrite);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbExportUserString(System.String username)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(35)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string dbExportUserString([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbImportUserString(System.String username, System.String templatestring, System.Boolean overwrite)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(36)]
        short dbImportUserString([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string templatestring, bool overwrite);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbGetNumberOfUsers()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(37)]
        int dbGetNumberOfUsers();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SetModalDialogs(System.Boolean mode)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(38)]
        void SetModalDialogs(bool mode);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">AboutBox()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-552)]
        void AboutBox();
        #endregion
    }

    /// <summary>
    /// The Guid here is the coclass CLSID that the runtime uses when it creates the control.
    /// ComSourceInterfaces takes a list of event interface names separated and ended by nulls,
    /// which is why the string ends in two null characters. Every extern member in this class is
    /// virtual and has no managed body. The runtime forwards each call to the underlying COM object
    /// by its DispId, so the DispIds here must match those on _DSigID. Calls that pass strings
    /// marshal them as BSTRs. A null string reaches the control as a null BSTR, and what the
    /// control then does is up to it. Returns marked UnmanagedType.Struct come back as a VARIANT
    /// that is unpacked into a managed object, so callers need to check its runtime type before
    /// casting.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("6D051D8F-39E4-4B0F-85A4-BDB67BBCEDA8")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("SIGIDLib._DSigIDEvents\0\0")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FControl | global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ComImport()]
    public class SigIDClass : _DSigID, SigID, _DSigIDEvents_Event
    {
        #region Functions and Properties

        /// <summary>
        /// SigIDClass implements _DSigID and SigID, which share one Guid. A caller holding a
        /// reference of any of these three types therefore reaches the same COM object, and
        /// AutoKeyData read through any of them addresses DispId 1.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern string AutoKeyData
        {
            // The getter is extern and has no managed code. The runtime turns each read into a
            // property-get Invoke on DispId 1 and converts the BSTR result into a managed string,
            // with a null BSTR arriving as null.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter passes the managed string as a BSTR in a property-put Invoke on DispId 1.
            // An empty string becomes a zero-length BSTR while null becomes a null BSTR, so the
            // control receives two different values for the two cases.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// As on _DSigID, this property carries a short, so any value set must lie within -32768 to
        /// 32767. Because the member is virtual, a subclass override would replace the call into
        /// the control.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern short EncryptionMode
        {
            // Each read is a fresh property-get Invoke on DispId 2, and nothing on the managed
            // side caches the value. Two reads can therefore differ if the control changes the
            // value between them.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Each write is a property-put Invoke on DispId 2 that hands the short to the control
            // as is. Any rejection comes back as an exception from this call, because there is no
            // return value to carry one.
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <exception cref="T:System.Runtime.InteropServices.COMException">prExportTempFile(System.String filepath, System.Int16 fingernum)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern short prExportTempFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath, short fingernum);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">prValidateTemplateFile(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern short prValidateTemplateFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SensorState(System.Int16 activation)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern short SensorState(short activation);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">prGetFingerprintString()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string prGetFingerprintString();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">prValidateFingerprintString(System.String fingerprintstring)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern short prValidateFingerprintString([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fingerprintstring);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">AutoKeyStart()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void AutoKeyStart();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">AutoKeyFinish()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void AutoKeyFinish();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SecurityLevel(System.Int16 level)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern bool SecurityLevel(short level);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteJpgFile(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern bool WriteJpgFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteBmpFile(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern bool WriteBmpFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteTifFile(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual extern bool WriteTifFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">BmpResolution(System.Int16 resolutionsetting)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void BmpResolution(short resolutionsetting);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">TifResolution(System.Int16 resolutionsetting)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern void TifResolution(short resolutionsetting);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">JpgResolution(System.Int16 resolutionsetting)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual extern void JpgResolution(short resolutionsetting);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">GetBitmapBufferBytes()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetBitmapBufferBytes();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteBmp(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(18)]
        public virtual extern short WriteBmp([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteJpg(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(19)]
        public virtual extern short WriteJpg([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">WriteTif(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        public virtual extern short WriteTif([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbDeleteAllUsers()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(21)]
        public virtual extern void dbDeleteAllUsers();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbDeleteUser(System.String username)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(22)]
        public virtual extern void dbDeleteUser([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbEnroll(System.String username)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(23)]
        public virtual extern short dbEnroll([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbIdentify()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(24)]
        public virtual extern short dbIdentify();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbGetIdentifiedUser(System.Boolean clearidentify)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(25)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string dbGetIdentifiedUser(bool clearidentify);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbInit(System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(26)]
        public virtual extern short dbInit([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbListAllUsers()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(27)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string dbListAllUsers();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbValidateID(System.String username)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(28)]
        public virtual extern short dbValidateID([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SetResultDelay(System.Int32 milliseconds)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(29)]
        public virtual extern void SetResultDelay(int milliseconds);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">GetResultDelay()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(30)]
        public virtual extern int GetResultDelay();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SetTimeout(System.Boolean timeout)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(31)]
        public virtual extern void SetTimeout(bool timeout);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">GetTimeout()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(32)]
        public virtual extern bool GetTimeout();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbExportUserFile(System.String username, System.String filepath)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(33)]
        public virtual extern short dbExportUserFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbImportUserFile(System.String username, System.String filepath, System.Boolean overwrite)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(34)]
        public virtual extern short dbImportUserFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string filepath, bool overwrite);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbExportUserString(System.String username)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(35)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string dbExportUserString([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbImportUserString(System.String username, System.String templatestring, System.Boolean overwrite)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(36)]
        public virtual extern short dbImportUserString([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string username, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string templatestring, bool overwrite);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">dbGetNumberOfUsers()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(37)]
        public virtual extern int dbGetNumberOfUsers();

        /// <exception cref="T:System.Runtime.InteropServices.COMException">SetModalDialogs(System.Boolean mode)</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(38)]
        public virtual extern void SetModalDialogs(bool mode);

        /// <exception cref="T:System.Runtime.InteropServices.COMException">AboutBox()</exception>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-552)]
        public virtual extern void AboutBox();
        #endregion
    }
}
#pragma warning restore 1591
