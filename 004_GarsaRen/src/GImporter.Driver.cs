namespace GarsaRen
{
    using System;
    using System.Collections.Generic;

    /// <summary>
    /// The importer's driver: its constants, state and events, and the public Import that connects
    /// the sale channel's services, checks the contractors and imports each catalogue into the model.
    /// </summary>
    public partial class GImporter
    {
        // External-ref ids of what the import makes once per company or catalogue.
        private const string DEFSALPROF = "Default Sale Profile";
        private const string MAINPROD = "Main Product Group";
        private const string DEFPROCAT = "Default Product Category";
        private const string CONSCAT = "Consumer Category";
        private const string DEFPRICAT = "Artificial Price category";
        private const string VALFORMERC = "Validity For Merchandize";

        public delegate void ErrorEventEventHandler(GBasic.GError Err);

        private ErrorEventEventHandler ErrorEventEvent;
        private MessageEventEventHandler MessageEventEvent;
        private ProgressEventEventHandler ProgressEventEvent;

        public event ErrorEventEventHandler ErrorEvent { add { ErrorEventEvent += value; } remove { ErrorEventEvent -= value; } }
        public event MessageEventEventHandler MessageEvent { add { MessageEventEvent += value; } remove { MessageEventEvent -= value; } }
        public event ProgressEventEventHandler ProgressEvent { add { ProgressEventEvent += value; } remove { ProgressEventEvent -= value; } }

        private bool firstShot = true;
        private short NumberOfContractors;
        private int ErrCpt;
        private GData.GSupport DefaultSupport;
        private string DefaultCurrency = "";
        private bool MultiplePriceCategories;
        /// <summary>Deposit tickets: the tickets made are sold as deposits.</summary>
        private readonly bool Deposit;

        public GImporter(bool deposit)
        {
            Deposit = deposit;
        }

        /// <summary>
        /// Opens the messages, finds the company and connects the configuration, contact and inventory
        /// services; the inventory's catalogues land in GGlobal.catalogInfoList.
        /// </summary>
        public bool Connect()
        {
            if (!GGlobal.MMessage.Init(new GBasic.GBGlobal().GB.G7Path + "\\Message\\GMGarsaRen.mdb")) return false;
            if (!GGlobal.GDTAI.FindCompany()) return false;
            GGlobal.GDTAI.Connector = new GConnecter();
            return GGlobal.GDTAI.Connector.ConnectConfiguration()
                && GGlobal.GDTAI.Connector.ConnectContact()
                && GGlobal.GDTAI.Connector.ConnectInventory();
        }

        /// <summary>Imports every catalogue whose version differs from the one imported before.</summary>
        public bool Import()
        {
            if (!Connect()) return false;
            bool nothingToDo = false;
            ErrCpt = 0;
            if (!CheckContractors(true, ref nothingToDo))
            {
                if (nothingToDo && MessageEventEvent != null) MessageEventEvent(GGlobal.MMessage.FindMessage(4, 49));
                return nothingToDo;
            }
            UpdateCompany(GetSaleChanelName());
            ImportCashDeskName();
            int current = 0;
            foreach (ContractorCatalogue cont in GGlobal.catalogInfoList)
            {
                ProgressEventEvent?.Invoke(GGlobal.catalogInfoList.Count, ++current);
                if (TestVersion(cont.CatalogId)) continue;
                if (!ImportCatalogue(cont)) return false;
            }
            string summary = GGlobal.MMessage.FindMessage(4, ErrCpt == 0 ? 58 : 59) + " " + ErrCpt;
            GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceAlways, summary);
            MessageEventEvent?.Invoke(summary);
            return true;
        }

        private bool ImportCatalogue(ContractorCatalogue cont)
        {
            GGlobal.ContractorLanguage = cont.contractor.DefaultLanguageCode;
            MessageEventEvent?.Invoke(GGlobal.MMessage.FindMessage(4, 20) + " " + cont.Name);
            var cat = GetCatalog(cont.CatalogId);
            if (cat == null) return false;
            MultiplePriceCategories = cat.PriceCategories != null && cat.PriceCategories.Length > 1;
            if (!CreateSaleProfile(cont) || !CreateGroup(cont, cat) || !ImportValidityCalendar(cont, cat)) return false;
            if (cat.Products != null)
                foreach (var prod in cat.Products)
                {
                    MessageEventEvent?.Invoke(GGlobal.MMessage.FindMessage(4, 26) + " " + GetLocText(prod.Name));
                    MakeTicketCodes(cont, cat, prod, true);
                }
            var local = DALTALIN.GContractorCatalogue.GetContractor(GGlobal.GDTAI.Company.Code, new GBasic.GBString(cont.CatalogId));
            string version = CatalogVersion(cont.CatalogId);
            if (local == null)
                return new DALTALIN.GContractorCatalogue(GGlobal.GDTAI.Company.Code.Value, cont.contractor.Id, cont.CatalogId, cont.Name, true, version).AddNew(true);
            local.CatalogVersion.Value = version;
            local.Name.Value = cont.Name;
            return local.Update(true);
        }

        /// <summary>The catalogue's version on the server, or "" when it can't be read.</summary>
        private string CatalogVersion(string catalogId)
        {
            try
            {
                var request = new DALTALIN.InventoryService.GetCatalogVersionRequest();
                request.CatalogId = catalogId;
                return GGlobal.InvServ.GetCatalogVersion(request).CatalogVersion;
            }
            catch (Exception ex)
            {
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, ex.Message);
                return "";
            }
        }

        /// <summary>True when the catalogue's version on the server is the one imported before.</summary>
        private bool TestVersion(string catalogId)
        {
            var local = DALTALIN.GContractorCatalogue.GetContractor(GGlobal.GDTAI.Company.Code, new GBasic.GBString(catalogId));
            if (local == null || string.IsNullOrEmpty(local.CatalogVersion.Value)) return false;
            return local.CatalogVersion.Value == CatalogVersion(catalogId);
        }

        /// <summary>The contractor's currency copied into the model's currency.</summary>
        private void TransfertCurrency(DALTALIN.InventoryService.Currency curr, ref GData.GCurrency gCurr)
        {
            gCurr.CodeIso.Value = curr.CurrencyCode.ToString();
            gCurr.CodeAlpha.Value = curr.CurrencyCode.ToString();
            if (string.IsNullOrEmpty(gCurr.Label.Value)) gCurr.Label.Value = curr.CurrencyCode.ToString();
        }

        /// <summary>The text in the contractor's language.</summary>
        private string GetLocText(DALTALIN.InventoryService.LocalizedText[] texts)
        {
            return GGlobal.GetText(texts, GGlobal.ContractorLanguage);
        }
    }
}
