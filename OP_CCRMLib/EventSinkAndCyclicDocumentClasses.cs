/*
 * Declares the managed bindings for a COM component: a hidden event sink helper, an event provider
 * that finds a connection point on a COM object, and several ComImport coclasses whose extern
 * members the runtime forwards to the COM objects behind them. Creating one of the coclasses with
 * new makes the runtime instantiate the COM class named by its GuidAttribute. Each call on it then
 * crosses into that object, with arguments marshaled as the attributes specify. The event provider
 * is used in a fixed order: the constructor stores a COM object that exposes
 * IConnectionPointContainer, Init resolves the connection point and creates the sink-helper list,
 * and Dispose runs the finalization logic and then suppresses the finalizer.
 */
namespace OP_CCRMLib
{
    /// <summary>
    /// FHidden keeps this type out of type-library browsers. ClassInterfaceType.None stops the
    /// runtime from generating a class interface, so COM callers reach the helper only through the
    /// interfaces it implements, here _IKontaktEvents.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _IKontaktEvents_SinkHelper : OP_CCRMLib._IKontaktEvents
    {
        
        /// <summary>
        /// In the COM connection-point pattern, a field like this holds the cookie that
        /// IConnectionPoint.Advise returns and that Unadvise needs to detach the sink. It is
        /// public, so code outside the helper can write the value.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The constructor is internal, so only code in this assembly can create helpers; COM
        /// clients receive them rather than constructing them.
        /// </summary>
        internal _IKontaktEvents_SinkHelper()
        {
            // Zero is already the default for an int field, so this line states the starting value
            // rather than changing it.
            this.m_dwCookie = 0;
        }
    }
    
    internal sealed partial class _IKontaktEvents_EventProvider : OP_CCRMLib._IKontaktEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Set only by the constructor and read by Init; it is the object asked for the connection
        /// point, so it must stay valid until Init has run.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Stays null until Init runs. Init replaces it with a new empty list on each call.
        /// ArrayList is untyped, so elements read back must be cast to the sink helper type.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null until Init succeeds; it holds the connection point that matches the interface
        /// identifier built in Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Resolves the connection point for one fixed event interface and prepares an empty helper
        /// list. It depends on m_ConnectionPointContainer being set, so it can only run after the
        /// constructor.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Guid(byte[]) requires exactly 16 bytes and throws ArgumentException otherwise. It
            // reads the first three groups little-endian, so the byte order differs from the
            // Guid's string form.
            System.Guid tmp = new System.Guid(new byte[] {
                        155,
                        120,
                        244,
                        190,
                        200,
                        78,
                        5,
                        66,
                        174,
                        72,
                        148,
                        226,
                        19,
                        33,
                        137,
                        229});
            // The interop signature takes the identifier by ref. If the container has no matching
            // connection point, the failing HRESULT surfaces as an exception, and the two
            // assignments below do not run.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out pCP);
            // Assigned before the list is created, so if list creation ever threw, the connection
            // point would still be recorded.
            this.m_ConnectionPoint = pCP;
            // A new list is created even when Init has run before, so any helpers held in the
            // previous list are no longer reachable through this field.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Performs no COM calls; it only keeps the container for Init. The connection point and
        /// helper list stay null until Init runs.
        /// </summary>
        public _IKontaktEvents_EventProvider(object container)
        {
            // The cast throws InvalidCastException when the object does not implement
            // IConnectionPointContainer. A null argument passes the cast unchanged, and the
            // failure then appears later as a NullReferenceException inside Init.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Runs the same cleanup the finalizer would, but at a time the caller chooses.
        /// </summary>
        public void Dispose()
        {
            // The cleanup runs here first, so it completes before the finalizer is switched off.
            this.Finalize();
            // Removes the object from the finalization queue, so the garbage collector does not
            // run the same cleanup a second time.
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// A ComImport coclass: new creates the COM object whose CLSID is in GuidAttribute, and
    /// FCanCreate marks the class as creatable. The body holds only extern declarations; the
    /// runtime routes each call through the matching COM interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("84C1DB42-A415-427A-87B5-1FB62B6F7323")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class DokCyklicznyClass : OP_CCRMLib.IDokCykliczny, OP_CCRMLib.DokCykliczny, CDNLib.IProvideClassInfo, CDNLib.IProvideClassInfo2
    {
        
        /// <summary>
        /// The argument is marshaled as a raw IUnknown pointer, so any COM-visible object can be
        /// passed; the COM object decides which interfaces it then queries for.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern void AdviseProgress([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object _Progress);
        
        /// <summary>
        /// Takes no argument, unlike AdviseProgress, so callers cannot name which object to detach.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void UnAdviseProgress();
        
        /// <summary>
        /// The ids on this class run 1, 2, 4, 7, 8, 9, 10. They need not be consecutive, because
        /// each only has to match the id the COM object reports for that member. Both arguments are
        /// plain ints passed by value.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void Generuj([global::System.Runtime.InteropServices.InAttribute()] int faCyklId, [global::System.Runtime.InteropServices.InAttribute()] int rzucWyjatek);
        
        /// <summary>
        /// The string is marshaled as a BSTR allocated for the call. A null string goes across as a
        /// null BSTR rather than an empty one.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void SendMessagePrv([global::System.Runtime.InteropServices.InAttribute()] int _Status, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string _Message);
        
        /// <summary>
        /// Same single-BSTR shape as the two members below; only the dispatch id (8, 9, 10) tells
        /// them apart for late-bound callers.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void WillActionPrv([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string _Message);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void ActionCompletedPrv([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string _Message);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern void ActionFailedPrv([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string _Message);
        
        /// <summary>
        /// TypeToTypeInfoMarshaler turns the ITypeInfo returned by COM into a System.Type, so
        /// managed callers get type metadata instead of a raw interface pointer.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        /// <summary>
        /// CDNLib.IProvideClassInfo2 declares its own GetClassInfo slot. This explicit member fills
        /// that slot, and the public method serves CDNLib.IProvideClassInfo.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void CDNLib.IProvideClassInfo2.GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        /// <summary>
        /// Under the standard IProvideClassInfo2 contract, dwGuidKind 1
        /// (GUIDKIND_DEFAULT_SOURCE_DISPIID) asks for the IID of the object's default outgoing
        /// dispatch interface. The result comes back through the out Guid.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetGUID([global::System.Runtime.InteropServices.InAttribute()] uint dwGuidKind, out System.Guid pGUID);
    }
    
    /// <summary>
    /// Creatable COM coclass with the same class-info members as the other coclasses here. Its own
    /// members set up the object from an ADO recordset, save it, verify it and clone it.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("061074CB-EA1F-4392-8B53-3956F8F1DB80")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class FaCyklicznaClass : OP_CCRMLib.IFaCykliczna, OP_CCRMLib.FaCykliczna, CDNLib.IProvideClassInfo, CDNLib.IProvideClassInfo2
    {
        
        /// <summary>
        /// Passes the ADODB.Recordset as an interface pointer, the enum by value and the prefix as
        /// a BSTR. Dispatch id 7 recurs on the coclasses below for this same signature.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void InitializeRS([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [global::System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        /// <summary>
        /// The enum has no InAttribute, but a value type passed by value only travels into the call
        /// either way.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void OnSave(CDNBase.SaveType _iAction);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void Verify();
        
        /// <summary>
        /// Takes only a recordset, unlike InitializeRS, which also carries a reason and a prefix.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern void InitializeClone([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset _rs);
        
        /// <summary>
        /// Dispatch id 382 lies far outside the small ids used for the other members, which is
        /// fine, because ids only have to match the COM object's own.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(382)]
        public virtual extern void onChangeNumerator();
        
        /// <summary>
        /// Same TypeToTypeInfoMarshaler conversion as the other coclasses in this namespace.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        /// <summary>
        /// Fills the separate GetClassInfo slot that CDNLib.IProvideClassInfo2 declares.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void CDNLib.IProvideClassInfo2.GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetGUID([global::System.Runtime.InteropServices.InAttribute()] uint dwGuidKind, out System.Guid pGUID);
    }
    
    /// <summary>
    /// Creatable coclass that shares ids 6, 7, 9 and 14 with FaCyklicznaKntClass and
    /// FaCyklicznaTwrKntClass. A late-bound caller can therefore use one member name and id on any
    /// of the three.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("2E513CA7-2666-4B4C-9320-E7D9F70FDE8B")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class FaCyklicznaElementClass : OP_CCRMLib.IFaCyklicznaElement, OP_CCRMLib.FaCyklicznaElement, CDNLib.IProvideClassInfo, CDNLib.IProvideClassInfo2
    {
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void InitializeRS([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [global::System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void OnSave(CDNBase.SaveType _iAction);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void Verify();
        
        /// <summary>
        /// The parent is marshaled as an IDispatch pointer, so the object passed must support late
        /// binding.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void InitializeParent([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object _rParent);
        
        /// <summary>
        /// Id 401 is also used by AddTwrKnt on FaCyklicznaKntClass. The two do not collide, because
        /// the COM side resolves dispatch ids per object.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(401)]
        public virtual extern void UsunTwrKnt();
        
        /// <summary>
        /// Ids 1145 and 1146 pair this member with WillDelete. Both take the affected collection as
        /// IDispatch.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1145)]
        public virtual extern void DeleteCompleted([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pCollection);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1146)]
        public virtual extern void WillDelete([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pCollection);
        
        /// <summary>
        /// Same class-info marshaling as the other coclasses.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void CDNLib.IProvideClassInfo2.GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        /// <summary>
        /// Same GetGUID contract as on the other coclasses: the kind selects which GUID is
        /// returned.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetGUID([global::System.Runtime.InteropServices.InAttribute()] uint dwGuidKind, out System.Guid pGUID);
    }
    
    /// <summary>
    /// Creatable coclass with the same lifecycle members and ids as FaCyklicznaElementClass, but
    /// with AddTwrKnt in place of UsunTwrKnt.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("B96CE31A-FD82-45AA-A46D-2FC8241F6A24")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class FaCyklicznaKntClass : OP_CCRMLib.IFaCyklicznaKnt, OP_CCRMLib.FaCyklicznaKnt, CDNLib.IProvideClassInfo, CDNLib.IProvideClassInfo2
    {
        
        /// <summary>
        /// Same signature and id 7 as the InitializeRS members above.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void InitializeRS([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [global::System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void OnSave(CDNBase.SaveType _iAction);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void Verify();
        
        /// <summary>
        /// The parent must be a COM object that exposes IDispatch.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void InitializeParent([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object _rParent);
        
        /// <summary>
        /// No arguments and no return value; any result must be read from the object's state
        /// afterwards.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(401)]
        public virtual extern void AddTwrKnt();
        
        /// <summary>
        /// Same IDispatch collection argument and id as the matching member on
        /// FaCyklicznaElementClass.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1145)]
        public virtual extern void DeleteCompleted([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pCollection);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1146)]
        public virtual extern void WillDelete([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pCollection);
        
        /// <summary>
        /// TypeToTypeInfoMarshaler conversion, as on the other coclasses.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void CDNLib.IProvideClassInfo2.GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetGUID([global::System.Runtime.InteropServices.InAttribute()] uint dwGuidKind, out System.Guid pGUID);
    }
    
    /// <summary>
    /// Creatable coclass with the smallest member set here: recordset setup, save, verify, parent
    /// wiring and class info.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("FF7E01E4-E96E-40B8-9049-D2510247AA13")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class FaCyklicznaTwrKntClass : OP_CCRMLib.IFaCyklicznaTwrKnt, OP_CCRMLib.FaCyklicznaTwrKnt, CDNLib.IProvideClassInfo, CDNLib.IProvideClassInfo2
    {
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void InitializeRS([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [global::System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void OnSave(CDNBase.SaveType _iAction);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void Verify();
        
        /// <summary>
        /// Id 14, as on the two sibling coclasses, so parent wiring is reached the same way on all
        /// three.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void InitializeParent([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object _rParent);
        
        /// <summary>
        /// Class info converted from ITypeInfo to System.Type.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void CDNLib.IProvideClassInfo2.GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetGUID([global::System.Runtime.InteropServices.InAttribute()] uint dwGuidKind, out System.Guid pGUID);
    }
    
    /// <summary>
    /// A creatable COM collection. Its members are declared twice: public ones for
    /// CDNBase.IAdoCollection and explicit ones for CDNBase.ICollection. Both sets lead to the same
    /// COM object.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("AE19689E-FE30-4312-A2BD-8C671EF08D8E")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class FaCykliczneClass : CDNBase.IAdoCollection, OP_CCRMLib.FaCykliczne, CDNBase.ICollection, CDNLib.IProvideClassInfo, CDNLib.IProvideClassInfo2
    {
        
        /// <summary>
        /// Dispatch id -4 is the standard DISPID_NEWENUM. The marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, which lets foreach walk the collection.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler," +
            " CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d5" +
            "0a3a")]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Dispatch id 0 is the standard DISPID_VALUE, so late-bound callers reach this member as
        /// the collection's default item. The index travels as a VARIANT, so it can be a number or
        /// another variant type.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [global::System.Runtime.CompilerServices.SpecialNameAttribute()]
        [global::System.Runtime.InteropServices.DispIdAttribute(0)]
        public virtual extern object get_Item([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex);
        
        /// <summary>
        /// SpecialNameAttribute with the get_ prefix marks this as a property accessor rather than
        /// an ordinary method.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.CompilerServices.SpecialNameAttribute()]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern int get_Count();
        
        /// <summary>
        /// The clone argument is optional at the COM level. A C# caller omits it by passing
        /// Type.Missing, and the element comes back as an IDispatch pointer.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object AddNew([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vClone);
        
        /// <summary>
        /// The selector is a VARIANT. Its accepted forms are decided by the COM object, not by this
        /// declaration.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Delete([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vWhere);
        
        /// <summary>
        /// vWhere is optional, as in AddNew; pass Type.Missing to leave it out.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void Resync([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vWhere);
        
        /// <summary>
        /// Returns the session as a CDNBase.ISession interface pointer.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.SpecialNameAttribute()]
        [global::System.Runtime.InteropServices.DispIdAttribute(23)]
        public virtual extern CDNBase.ISession get_Session();
        
        /// <summary>
        /// Exposes the ADO recordset behind the collection as an interface pointer.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.SpecialNameAttribute()]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern ADODB.Recordset get_Recordset();
        
        /// <summary>
        /// Takes an object as a VARIANT and returns a VARIANT, so the caller must inspect the
        /// runtime type of the result.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        [global::System.Runtime.CompilerServices.SpecialNameAttribute()]
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern object get_Bookmark([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vObject);
        
        /// <summary>
        /// Ids 51 and 52 place DeleteSoft and Reload apart from the collection's core ids 0 to 4.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(51)]
        public virtual extern void DeleteSoft([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vWhere);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(52)]
        public virtual extern void Reload();
        
        /// <summary>
        /// Explicit copy of GetEnumerator for CDNBase.ICollection, with the same
        /// IEnumVARIANT-to-IEnumerator marshaling. A cast to that interface selects this one.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler," +
            " CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d5" +
            "0a3a")]
        extern System.Collections.IEnumerator CDNBase.ICollection.GetEnumerator();
        
        /// <summary>
        /// Read-only indexer; the element is returned as IDispatch and the index travels as a
        /// VARIANT.
        /// </summary>
        extern object CDNBase.ICollection.this[[global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex]
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }
        
        /// <summary>
        /// Only reachable after casting to CDNBase.ICollection; the public get_Count serves
        /// IAdoCollection.
        /// </summary>
        extern int CDNBase.ICollection.Count
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Explicit AddNew; the optional argument is handled the same way as in the public one.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        extern object CDNBase.ICollection.AddNew([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vClone);
        
        /// <summary>
        /// Explicit Delete for CDNBase.ICollection with the same VARIANT selector.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void CDNBase.ICollection.Delete([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vWhere);
        
        /// <summary>
        /// Explicit Resync; vWhere stays optional.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void CDNBase.ICollection.Resync([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vWhere);
        
        /// <summary>
        /// Read-only Session for CDNBase.ICollection, returned as an interface pointer.
        /// </summary>
        extern CDNBase.ISession CDNBase.ICollection.Session
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Same TypeToTypeInfoMarshaler conversion as the other coclasses.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        /// <summary>
        /// Fills the GetClassInfo slot declared on CDNLib.IProvideClassInfo2.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void CDNLib.IProvideClassInfo2.GetClassInfo([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers" +
            ", Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out global::System.Type ppTI);
        
        /// <summary>
        /// The GUID kind is a uint and the result comes back through the out Guid, as on every
        /// coclass in this namespace.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetGUID([global::System.Runtime.InteropServices.InAttribute()] uint dwGuidKind, out System.Guid pGUID);
    }
}
