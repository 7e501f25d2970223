/*
 * Declares managed views of COM objects so .NET code can call a native library through the
 * runtime's interop layer, with no logic of its own apart from event cleanup. The I-prefixed
 * interfaces fix each method's dispatch ID and how its arguments cross the boundary: strings as
 * BSTR, recordsets as interface pointers, and indexes and filters as VARIANT. The plain-named
 * interfaces reuse those GUIDs and carry a CoClass attribute, so `new Kontakt()` and similar
 * expressions create the named class. KontaktClass and KontaktyClass have only extern members,
 * which the runtime forwards to the live COM object. The event types tie _IKontaktEvents to a
 * provider, and that provider's Finalize detaches every sink it registered.
 */
namespace OP_CCRMLib
{

    /// <summary>
    /// ComImport makes the runtime treat this as an existing COM interface identified by the Guid
    /// attribute, and call its methods through the native object rather than through managed code.
    /// The runtime maps members to native slots in declaration order, so reordering, inserting or
    /// removing members here would make calls land on the wrong native method. The DispId values
    /// only steer late-bound (IDispatch) calls.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("2F7520E1-BC8D-4943-9188-E45A87F8863A")]
    public interface IDokCykliczny
    {
        
        /// <summary>
        /// The argument is marshaled as a raw IUnknown pointer, so any COM-visible object can be
        /// passed. UnAdviseProgress takes no argument, so it cannot choose among several registered
        /// objects; it relies on whatever state this call leaves behind on the native side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void AdviseProgress([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object _Progress);
        
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void UnAdviseProgress();
        
        /// <summary>
        /// Both arguments are plain 32-bit integers passed by value, so the second one takes an
        /// int, not a bool; callers must pass the integer value the native side expects.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void Generuj([System.Runtime.InteropServices.InAttribute()] int faCyklId, [System.Runtime.InteropServices.InAttribute()] int rzucWyjatek);
        
        /// <summary>
        /// The string is marshaled as a BSTR. The interop layer allocates it before the call and
        /// frees it afterwards, so the native side must not keep the pointer past the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void SendMessagePrv([System.Runtime.InteropServices.InAttribute()] int _Status, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _Message);

        /// <summary>
        /// WillActionPrv, ActionCompletedPrv and ActionFailedPrv share one shape, a single BSTR
        /// message with no status argument, while SendMessagePrv alone also carries an int status.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void WillActionPrv([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _Message);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void ActionCompletedPrv([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _Message);
        
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        void ActionFailedPrv([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _Message);
    }

    /// <summary>
    /// This is a separate COM interface from IFaCyklicznaElement and the others, even though it
    /// shares InitializeRS, OnSave and Verify with them. Turning one of these objects into another
    /// interface type goes through QueryInterface on the native object, and the cast fails if the
    /// object does not expose that GUID.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("BB15B4BD-F8EB-453C-BDD3-18A63D653EE8")]
    public interface IFaCykliczna
    {
        
        /// <summary>
        /// The recordset crosses as an ADODB interface pointer, so the native object works on the
        /// caller's live recordset, not a copy of its rows. The CDNBase enum travels as its
        /// underlying integer, and the prefix is a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void InitializeRS([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void OnSave([System.Runtime.InteropServices.InAttribute()] CDNBase.SaveType _iAction);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void Verify();
        
        /// <summary>
        /// Receives a recordset through the same interface-pointer marshaling as InitializeRS, but
        /// without the reason and prefix arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        void InitializeClone([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset _rs);
        
        [System.Runtime.InteropServices.DispIdAttribute(382)]
        void onChangeNumerator();
    }

    /// <summary>
    /// This has the same three leading members as IFaCykliczna, but from slot four on it takes a
    /// parent object and delete notifications instead of clone and numerator calls. Its slot layout
    /// therefore differs from IFaCykliczna's after Verify.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("E9018379-AC6F-4273-BF3C-3F6D45211F5B")]
    public interface IFaCyklicznaElement
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void InitializeRS([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void OnSave([System.Runtime.InteropServices.InAttribute()] CDNBase.SaveType _iAction);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void Verify();
        
        /// <summary>
        /// The parent is marshaled as IDispatch, so the native side reaches it only through
        /// late-bound calls. Passing an object that lacks IDispatch makes marshaling fail before
        /// the call is made.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        void InitializeParent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object _rParent);
        
        [System.Runtime.InteropServices.DispIdAttribute(401)]
        void UsunTwrKnt();
        
        /// <summary>
        /// DeleteCompleted and WillDelete both take the collection as an IDispatch pointer rather
        /// than a typed collection interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1145)]
        void DeleteCompleted([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pCollection);
        
        [System.Runtime.InteropServices.DispIdAttribute(1146)]
        void WillDelete([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pCollection);
    }

    /// <summary>
    /// This reuses dispatch ID 401 for AddTwrKnt, the same number IFaCyklicznaElement gives
    /// UsunTwrKnt. Dispatch IDs are scoped to a single interface, so the two do not collide, but a
    /// late-bound call by ID reaches a different method depending on which interface is queried.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("341933F6-61B1-4AA9-A539-CED0095E9B2B")]
    public interface IFaCyklicznaKnt
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void InitializeRS([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void OnSave([System.Runtime.InteropServices.InAttribute()] CDNBase.SaveType _iAction);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void Verify();
        
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        void InitializeParent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object _rParent);
        
        [System.Runtime.InteropServices.DispIdAttribute(401)]
        void AddTwrKnt();
        
        [System.Runtime.InteropServices.DispIdAttribute(1145)]
        void DeleteCompleted([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pCollection);
        
        [System.Runtime.InteropServices.DispIdAttribute(1146)]
        void WillDelete([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pCollection);
    }

    /// <summary>
    /// This declares only the four members common to the element interfaces: InitializeRS, OnSave,
    /// Verify and InitializeParent. It has no delete notifications and no extra action method.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("593AB2A2-B13D-41B8-8A6A-45A95D92E862")]
    public interface IFaCyklicznaTwrKnt
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void InitializeRS([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void OnSave([System.Runtime.InteropServices.InAttribute()] CDNBase.SaveType _iAction);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void Verify();
        
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        void InitializeParent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object _rParent);
    }

    /// <summary>
    /// This interface carries the same first five members, in the same order and with the same
    /// dispatch IDs, as IFaCykliczna. After those it adds PrzedstawicieleReload and
    /// SprawdzDokumenty, so its native layout extends IFaCykliczna's layout by two slots.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("9E8B4E76-BE3C-4482-A06E-740263BE6751")]
    public interface IKontakt
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void InitializeRS([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void OnSave([System.Runtime.InteropServices.InAttribute()] CDNBase.SaveType _iAction);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void Verify();
        
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        void InitializeClone([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset _rs);
        
        [System.Runtime.InteropServices.DispIdAttribute(382)]
        void onChangeNumerator();
        
        [System.Runtime.InteropServices.DispIdAttribute(401)]
        void PrzedstawicieleReload();
        
        /// <summary>
        /// Dispatch ID 2682 is used only for late binding. Early-bound callers reach this method
        /// through its position as the seventh member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2682)]
        void SprawdzDokumenty();
    }

    /// <summary>
    /// ClassInterfaceType.None stops the runtime from generating a class interface, so callers must
    /// use one of the listed interfaces. The source-interface string names the event interface,
    /// separated and ended by null characters as the attribute's format requires. Instances are
    /// normally created through `new Kontakt()`, which the CoClass attribute on Kontakt redirects
    /// here.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfaces("OP_CCRMLib._IKontaktEvents\0\0")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("07A33B68-98B6-4201-97DA-C74DC7374A30")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    public class KontaktClass : IKontakt, Kontakt, _IKontaktEvents_Event, CDNLib.IProvideClassInfo, CDNLib.IProvideClassInfo2
    {
        
        /// <summary>
        /// Every member of this class is extern with no body. The runtime binds each one to the COM
        /// interface that declares it and forwards the call to the native object. A call fails at
        /// run time if the object does not implement that interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void InitializeRS([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset pRS, [System.Runtime.InteropServices.InAttribute()] CDNBase.InitializeType _iReason, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _sPrefix);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void OnSave([System.Runtime.InteropServices.InAttribute()] CDNBase.SaveType _iAction);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void Verify();
        
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern void InitializeClone([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ADODB.Recordset _rs);
        
        [System.Runtime.InteropServices.DispIdAttribute(382)]
        public virtual extern void onChangeNumerator();
        
        [System.Runtime.InteropServices.DispIdAttribute(401)]
        public virtual extern void PrzedstawicieleReload();
        
        [System.Runtime.InteropServices.DispIdAttribute(2682)]
        public virtual extern void SprawdzDokumenty();
        
        /// <summary>
        /// PodmiotTyp, PodID, Temat and Opis implement the properties that Kontakt adds on top of
        /// IKontakt. They carry no DispId attribute, so their dispatch IDs come from the native
        /// type information.
        /// </summary>
        public virtual extern int PodmiotTyp { get; set; }
        
        public virtual extern int PodID { get; set; }
        
        public virtual extern string Temat { get; set; }
        
        public virtual extern string Opis { get; set; }
        
        /// <summary>
        /// TypeToTypeInfoMarshaler turns the native ITypeInfo into a System.Type. This public
        /// method satisfies IProvideClassInfo, while the explicit one below satisfies
        /// IProvideClassInfo2's inherited slot, so a call reaches the native object whichever
        /// interface it is made through.
        /// </summary>
        public virtual extern void GetClassInfo([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers, " +
            "Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out System.Type ppTI);

        /// <summary>
        /// This explicit implementation is reachable only through a reference typed as
        /// CDNLib.IProvideClassInfo2. Calls made directly on the class go to the public overload
        /// above.
        /// </summary>
        extern void CDNLib.IProvideClassInfo2.GetClassInfo([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomMarshalers, " +
            "Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out System.Type ppTI);

        /// <summary>
        /// The GUID kind arrives as an unsigned integer, and the matching GUID is returned through
        /// the out parameter. The native object decides which kinds it supports.
        /// </summary>
        public virtual extern void GetGUID([System.Runtime.InteropServices.InAttribute()] uint dwGuidKind, out System.Guid pGUID);
    }

    /// <summary>
    /// This collection class exposes each CDNBase.ICollection operation twice: once as a public
    /// method for calls on the class, and once as an explicit member for calls through the
    /// interface. Both routes are extern, so the native object serves them.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("2C543444-840C-488E-A6F4-011A486BB4F8")]
    public class KontaktyClass : CDNBase.IAdoCollection, Kontakty, CDNBase.ICollection, CDNLib.IProvideClassInfo, CDNLib.IProvideClassInfo2
    {

        /// <summary>
        /// Dispatch ID -4 is the COM standard ID for a new enumerator.
        /// EnumeratorToEnumVariantMarshaler wraps the native IEnumVARIANT as an IEnumerator, which
        /// lets `foreach` walk the collection.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomM" +
            "arshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Dispatch ID 0 marks the default member, which late-bound callers reach with indexer
        /// syntax. The index travels as a VARIANT, so callers may pass any type the native
        /// collection accepts. The item comes back as an IDispatch object that the caller must
        /// cast.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object get_Item([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern int get_Count();

        /// <summary>
        /// The optional argument is a VARIANT. Callers that have nothing to clone pass
        /// System.Type.Missing, which marshals as an omitted parameter, instead of null.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object AddNew([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] [System.Runtime.InteropServices.OptionalAttribute()] object vClone);
        
        /// <summary>
        /// The selector is a VARIANT, so what counts as a match is decided by the native
        /// collection, not by this declaration. Delete, DeleteSoft and Resync all take the same
        /// kind of selector.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Delete([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vWhere);
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void Resync([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] [System.Runtime.InteropServices.OptionalAttribute()] object vWhere);
        
        /// <summary>
        /// Returns the session as a typed CDNBase.ISession interface pointer rather than IDispatch,
        /// so callers get early-bound access to it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern CDNBase.ISession get_Session();
        
        /// <summary>
        /// Returns the collection's ADODB recordset as an interface pointer. Changes made through
        /// it reach the same native object that backs the collection.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ADODB.Recordset get_Recordset();
        
        /// <summary>
        /// Both the object argument and the bookmark it returns are VARIANTs, so the bookmark's
        /// type is whatever the native recordset uses.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object get_Bookmark([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vObject);
        
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        public virtual extern void DeleteSoft([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vWhere);
        
        /// <summary>
        /// Reload takes no arguments and returns nothing. Any refreshed state shows only through
        /// later calls on the collection or its recordset.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(52)]
        public virtual extern void Reload();
        
        /// <summary>
        /// These explicit CDNBase.ICollection members mirror the public methods above. They are
        /// used only when the object is typed as that interface, and each one still forwards to the
        /// native object.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomM" +
            "arshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        extern System.Collections.IEnumerator CDNBase.ICollection.GetEnumerator();
        
        /// <summary>
        /// The interface indexer marshals its VARIANT index and IDispatch result the same way
        /// get_Item does.
        /// </summary>
        extern object CDNBase.ICollection.this[[System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex] { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]get; }
        
        extern int CDNBase.ICollection.Count { get; }
        
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        extern object CDNBase.ICollection.AddNew([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] [System.Runtime.InteropServices.OptionalAttribute()] object vClone);
        
        extern void CDNBase.ICollection.Delete([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vWhere);
        
        extern void CDNBase.ICollection.Resync([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] [System.Runtime.InteropServices.OptionalAttribute()] object vWhere);
        
        extern CDNBase.ISession CDNBase.ICollection.Session { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]get; }
        
        /// <summary>
        /// This is the same TypeToTypeInfoMarshaler pairing as in KontaktClass: a public method for
        /// IProvideClassInfo and an explicit one for IProvideClassInfo2.
        /// </summary>
        public virtual extern void GetClassInfo([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomM" +
            "arshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out System.Type ppTI);
        
        extern void CDNLib.IProvideClassInfo2.GetClassInfo([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.TypeToTypeInfoMarshaler, CustomM" +
            "arshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] out System.Type ppTI);
        public virtual extern void GetGUID([System.Runtime.InteropServices.InAttribute()] uint dwGuidKind, out System.Guid pGUID);
    }

    /// <summary>
    /// This interface reuses IDokCykliczny's GUID and adds no members. Its CoClass attribute makes
    /// `new DokCykliczny()` create DokCyklicznyClass and return it typed as this interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("2F7520E1-BC8D-4943-9188-E45A87F8863A")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(DokCyklicznyClass))]
    public interface DokCykliczny : IDokCykliczny
    {
    }

    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("BB15B4BD-F8EB-453C-BDD3-18A63D653EE8")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(FaCyklicznaClass))]
    public interface FaCykliczna : IFaCykliczna
    {
    }

    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("E9018379-AC6F-4273-BF3C-3F6D45211F5B")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(FaCyklicznaElementClass))]
    public interface FaCyklicznaElement : IFaCyklicznaElement
    {
    }

    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("341933F6-61B1-4AA9-A539-CED0095E9B2B")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(FaCyklicznaKntClass))]
    public interface FaCyklicznaKnt : IFaCyklicznaKnt
    {
    }

    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("593AB2A2-B13D-41B8-8A6A-45A95D92E862")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(FaCyklicznaTwrKntClass))]
    public interface FaCyklicznaTwrKnt : IFaCyklicznaTwrKnt
    {
    }

    /// <summary>
    /// This interface adds nothing to CDNBase.IAdoCollection. Its CoClass attribute lets `new
    /// FaCykliczne()` create FaCykliczneClass typed as the plain collection interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("FE50EF9C-A6A1-49CC-BBC8-EF71F8263061")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(FaCykliczneClass))]
    public interface FaCykliczne : CDNBase.IAdoCollection
    {
    }

    /// <summary>
    /// This interface adds four properties to IKontakt and also inherits the event interface. Code
    /// that creates a Kontakt can therefore set PodmiotTyp, PodID, Temat and Opis and hook events
    /// through one reference.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("9E8B4E76-BE3C-4482-A06E-740263BE6751")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(KontaktClass))]
    public interface Kontakt : IKontakt, _IKontaktEvents_Event
    {
        
        int PodmiotTyp { get; set; }
        
        int PodID { get; set; }
        
        string Temat { get; set; }
        
        string Opis { get; set; }
    }

    /// <summary>
    /// Like FaCykliczne, this interface adds nothing to CDNBase.IAdoCollection. Its CoClass
    /// attribute makes `new Kontakty()` create KontaktyClass.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("FE50EF9C-A6A1-49CC-BBC8-EF71F8263061")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(KontaktyClass))]
    public interface Kontakty : CDNBase.IAdoCollection
    {
    }

    /// <summary>
    /// This is the native source interface for the contact's events. It declares no members, so no
    /// callbacks are defined on it.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4096)))]
    [System.Runtime.InteropServices.GuidAttribute("BEF4789B-4EC8-4205-AE48-94E2132189E5")]
    public interface _IKontaktEvents
    {
    }

    /// <summary>
    /// ComEventInterface pairs this managed event interface with the source interface and with
    /// _IKontaktEvents_EventProvider. The runtime creates that provider when events on a Kontakt
    /// object are hooked.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(_IKontaktEvents), typeof(_IKontaktEvents_EventProvider))]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(16)))]
    public interface _IKontaktEvents_Event
    {
    }

    internal sealed partial class _IKontaktEvents_EventProvider
    {
        
        /// <summary>
        /// Unadvises every sink helper still attached and releases the connection point.
        /// </summary>
        public void Finalize()
        {
            // The lock is taken on the provider itself, so any other code that locks this same
            // instance waits until all sinks are detached.
            System.Threading.Monitor.Enter(this);
            try
            {
                // The connection point is set to null at the end of this block, so a second call
                // skips the block and does nothing.
                if (this.m_ConnectionPoint != null)
                {
                    // Each registered sink helper is detached in turn. If none were registered,
                    // the loop does nothing and only the connection point is released.
                    foreach (_IKontaktEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    {
                        // The cookie is the value the connection point gave back when the sink was
                        // advised. If Unadvise fails, the exception leaves the loop, the release
                        // below is skipped, and the finally block still frees the lock.
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    // ReleaseComObject lowers the runtime wrapper's reference count on the
                    // connection point, so the native object is not left waiting for garbage
                    // collection.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    // Both fields are cleared so that a later call sees no connection point and
                    // skips unadvising sinks a second time.
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                // Exit runs in finally, so the lock is released even when Unadvise or
                // ReleaseComObject throws.
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
