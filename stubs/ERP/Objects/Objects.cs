// Stand-in for the ERP's COM objects: there is no COM and no ERP here. A plain stand-in with only
// what GenerujDokumenty uses: log in (any operator and password), open a session, find a customer
// by the filter "Knt_KntID='<id>'" and add CRM contacts, which Save() appends to a text file: the
// path in the environment variable ERP_KONTAKTY, else kontakty_crm.txt beside this assembly.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text.RegularExpressions;

namespace CDNBase
{
    public class Application
    {
        public void LockApp(int mode, int timeout) { }

        public void UnlockApp() { }

        public ILogin Login(string operatorName, string password, string company)
        {
            return new Login(company);
        }
    }

    public interface ILogin
    {
        AdoSession CreateSession();
    }

    internal class Login : ILogin
    {
        private readonly string company;

        public Login(string company) { this.company = company; }

        public AdoSession CreateSession() { return new AdoSession(company); }
    }

    public class AdoSession : ISession
    {
        internal readonly List<Kontakt> Added = new List<Kontakt>();

        public string Company { get; private set; }

        public AdoSession(string company) { Company = company; }

        public object CreateObject(string name)
        {
            // Only these two names are known in this stub, and any other name throws
            // ArgumentException, while the ERP's session creates many more kinds of object.
            switch (name.ToUpperInvariant())
            {
                case "CDN.KONTAKTY": return new Kontakty(this);
                case "CDN.KONTRAHENCI": return new Kontrahenci();
                default: throw new ArgumentException("Unknown object: " + name);
            }
        }

        public void Save()
        {
            string path = Environment.GetEnvironmentVariable("ERP_KONTAKTY");
            if (string.IsNullOrEmpty(path))
                path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kontakty_crm.txt");
            foreach (Kontakt k in Added)
            {
                File.AppendAllText(path, string.Format("{0:yyyy-MM-dd HH:mm:ss}\t{1}\tPodmiotTyp={2}\tPodID={3}\tTemat={4}\tOpis={5}\n",
                    DateTime.Now, Company, k.PodmiotTyp, k.PodID, k.Temat, (k.Opis ?? "").Replace("\r\n", " | ")));
            }
            Added.Clear();
        }
    }

    internal class Kontrahenci : ICollection
    {
        public object this[object vIndex]
        {
            get
            {
                Match m = Regex.Match(Convert.ToString(vIndex), @"^\s*Knt_KntID\s*=\s*'?(\d+)'?\s*$", RegexOptions.IgnoreCase);
                if (!m.Success) throw new ArgumentException("Unsupported filter: " + vIndex);
                return new CDNHeal.Kontrahent(int.Parse(m.Groups[1].Value));
            }
        }

        /// <summary>
        /// Apart from lookup by filter, each member here throws NotSupportedException, unlike the
        /// ERP's collection, which can be counted, enumerated and added to.
        /// </summary>
        public System.Collections.IEnumerator GetEnumerator() { throw new NotSupportedException(); }
        public ISession Session { get { throw new NotSupportedException(); } }
        public int Count { get { throw new NotSupportedException(); } }
        public object AddNew(object vClone) { throw new NotSupportedException(); }
        public void Delete(object vWhere) { throw new NotSupportedException(); }
        public void Resync(object vWhere) { throw new NotSupportedException(); }
    }

    internal class Kontakty : OP_CCRMLib.Kontakty
    {
        private readonly AdoSession session;

        public Kontakty(AdoSession session) { this.session = session; }

        /// <summary>
        /// vClone is ignored here, and apart from AddNew every member of this collection throws
        /// NotSupportedException, unlike the ERP's contact collection.
        /// </summary>
        public object AddNew(object vClone)
        {
            Kontakt k = new Kontakt();
            session.Added.Add(k);
            return k;
        }

        public System.Collections.IEnumerator GetEnumerator() { throw new NotSupportedException(); }
        public object get_Item(object vIndex) { throw new NotSupportedException(); }
        public int get_Count() { throw new NotSupportedException(); }
        public ISession get_Session() { throw new NotSupportedException(); }
        public void Delete(object vWhere) { throw new NotSupportedException(); }
        public void Resync(object vWhere) { throw new NotSupportedException(); }
        public ADODB.Recordset get_Recordset() { throw new NotSupportedException(); }
        public object get_Bookmark(object vObject) { throw new NotSupportedException(); }
        public void DeleteSoft(object vWhere) { throw new NotSupportedException(); }
        public void Reload() { throw new NotSupportedException(); }
    }

    internal class Kontakt : OP_CCRMLib.Kontakt
    {
        public int PodmiotTyp { get; set; }
        public int PodID { get; set; }
        public string Temat { get; set; }
        public string Opis { get; set; }

        public void InitializeRS(ADODB.Recordset pRS, InitializeType _iReason, string _sPrefix) { throw new NotSupportedException(); }
        public void OnSave(SaveType _iAction) { throw new NotSupportedException(); }
        public void Verify() { throw new NotSupportedException(); }
        public void InitializeClone(ADODB.Recordset _rs) { throw new NotSupportedException(); }
        public void onChangeNumerator() { throw new NotSupportedException(); }
        public void PrzedstawicieleReload() { throw new NotSupportedException(); }
        public void SprawdzDokumenty() { throw new NotSupportedException(); }
    }
}

namespace CDNHeal
{
    public interface IKontrahent
    {
        int PodmiotTyp { get; }
        int ID { get; }
    }

    internal class Kontrahent : IKontrahent
    {
        // The ERP's subject type of a customer.
        public int PodmiotTyp { get { return 1; } }
        public int ID { get; private set; }

        public Kontrahent(int id) { ID = id; }
    }
}
