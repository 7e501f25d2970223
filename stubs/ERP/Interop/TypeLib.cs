// Stand-in for the ERP's type libraries (CDNBase, CDNLib) and ADO's (ADODB): there is no COM and
// no ERP here. Only the types and members that the classes of OP_CCRMLib implement or take.
namespace ADODB
{
    public interface Recordset
    {
    }
}

namespace CDNBase
{
    public enum InitializeType
    {
    }

    public enum SaveType
    {
    }

    public interface ISession
    {
    }

    public interface ICollection
    {
        System.Collections.IEnumerator GetEnumerator();
        object this[object vIndex] { get; }
        int Count { get; }
        object AddNew([System.Runtime.InteropServices.Optional] object vClone);
        void Delete(object vWhere);
        void Resync([System.Runtime.InteropServices.Optional] object vWhere);
        ISession Session { get; }
    }

    [System.Runtime.InteropServices.Guid("FE50EF9C-A6A1-49CC-BBC8-EF71F8263061")]
    public interface IAdoCollection
    {
        System.Collections.IEnumerator GetEnumerator();
        object get_Item(object vIndex);
        int get_Count();
        object AddNew([System.Runtime.InteropServices.Optional] object vClone);
        void Delete(object vWhere);
        void Resync([System.Runtime.InteropServices.Optional] object vWhere);
        ISession get_Session();
        ADODB.Recordset get_Recordset();
        object get_Bookmark(object vObject);
        void DeleteSoft(object vWhere);
        void Reload();
    }
}

namespace CDNLib
{
    public interface IProvideClassInfo
    {
        void GetClassInfo(out System.Type ppTI);
    }

    public interface IProvideClassInfo2
    {
        void GetClassInfo(out System.Type ppTI);
        void GetGUID(uint dwGuidKind, out System.Guid pGUID);
    }
}
