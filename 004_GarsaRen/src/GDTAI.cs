namespace GarsaRen
{
    /// <summary>
    /// The importer's link to the program: the company the catalogues are imported into, the last
    /// error and the connector to the sale channel's services.
    /// </summary>
    public class GDTAI
    {
        public GData.GCompany Company;
        public GBasic.GError Error = new GBasic.GError();
        public GConnecter Connector;

        public GDTAI()
        {
            Reset();
        }

        /// <summary>Takes the main data base's first company (made when the model holds none).</summary>
        public void Reset()
        {
            Company = null;
            Connector = null;
        }

        internal bool FindCompany()
        {
            if (Company != null) return true;
            var all = GData.GCompany.GetAllCompanies();
            if (all != null && all.Count > 0)
            {
                Company = all[0];
                return true;
            }
            Company = new GData.GCompany();
            Company.Code.Value = "1";
            Company.Name.Value = "DTA";
            bool h = false;
            return Company.AddNew(ref h);
        }

        /// <summary>Connects the sales configuration service through a new connector.</summary>
        public bool ConnectConfig()
        {
            if (Connector == null) Connector = new GConnecter();
            return Connector.ConnectConfiguration();
        }
    }
}
