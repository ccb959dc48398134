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

        /// <summary>Forgets the company and the connector (the model was made anew).</summary>
        public void Reset()
        {
            Company = null;
            Connector = null;
        }

        /// <summary>Takes the main data base's first company (made, with the Config table's code, when the model holds none).</summary>
        public bool FindCompany()
        {
            if (Company != null) return true;
            var all = GData.GCompany.GetAllCompanies();
            if (all != null && all.Count > 0)
            {
                Company = all[1];
                return true;
            }
            Company = new GData.GCompany();
            Company.Code.Value = GGlobal.MyGdata.GD.CompanyCode.Value == "" ? "C1" : GGlobal.MyGdata.GD.CompanyCode.Value;
            Company.Name.Value = "DTA";
            bool isNew = false;
            return Company.AddNew(ref isNew);
        }

        /// <summary>Connects the sales configuration service through a new connector.</summary>
        public bool ConnectConfig()
        {
            if (Connector == null) Connector = new GConnecter();
            return Connector.ConnectConfiguration();
        }
    }
}
