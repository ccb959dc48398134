/*
 * Checks and opens the connections to the configuration, contact and inventory services, using
 * settings read once from the DTA configuration in the GConnecter constructor. Each Connect method
 * validates the shared client, user and password fields plus its own URL. It then stores the
 * service in a GGlobal field and makes one probing call, turning any failure into an entry in
 * GGlobal.GDTAI.Error and a false result. ConnectInventory also rebuilds GGlobal.catalogInfoList,
 * pairing every catalog with its contractor fetched through getContractor, which needs
 * GGlobal.InvServ already set. ContractorCatalogue holds one such pair with a bracketed display
 * name.
 */
namespace GarsaRen
{
    using DALTALIN.InventoryService;
    using GBasic;
    using GBasicCS;
    using Microsoft.VisualBasic;
    using System;
    using System.Collections.Generic;
    using System.Reflection;

    public partial class GImporter
    {
        /// <summary>
        /// Numeric text keys for the importer; Lbl names mark labels and Err names mark error
        /// messages.
        /// </summary>
        private enum GImporter_Text
        {
            ErrBooleanAttribute = 3,
            ErrEmptyCatalog = 9,
            ErrNoCurrency = 12,
            ErrNoPrintMask = 51,
            ErrNoTimePeriod = 8,
            ErrNotFountConsumer = 5,
            ErrNotFountPriceGroup = 7,
            ErrNotFountProductType = 4,
            ErrNotFountValidity = 6,
            ErrNotSupportedAttributeType = 56,
            ErrTicketWitoutValidity = 55,
            ErrTooMuchConsumer = 11,
            ErrTooMuchCurrency = 13,
            ErrTooMuchProductType = 10,
            ErrUnmanagedDataType = 57,
            LblCashDeskModel = 1,
            LblCheckContractor = 47,
            LblControlledTicket = 52,
            LblCreateAttributes = 28,
            LblCreateCalendar = 39,
            LblCreateConsumerCat = 35,
            LblCreateMedium = 31,
            LblCreatePriceCat = 42,
            LblCreatePricePeriod = 41,
            LblCreatePrintMask = 32,
            LblCreateProdCat = 38,
            LblCreateProduct = 26,
            LblCreateProductGroup = 24,
            LblCreateRefList = 29,
            LblCreateSaleProfile = 22,
            LblCreateTax = 36,
            LblCreateValCat = 33,
            LblCreateValidity = 34,
            LblCurrency = 19,
            LblCustomer = 16,
            LblErrorSummary = 59,
            LblGroupOfSellableProduct = 2,
            LblImportContractor = 20,
            LblMediumForCancel = 50,
            LblMerchandize = 54,
            LblNone = 48,
            LblPackage = 61,
            LblPaperTicket = 53,
            LblPriceCategory = 18,
            LblPrintMask = 14,
            LblProductType = 17,
            LblSummary = 58,
            LblUnit = 15,
            LblUnvalidProduct = 21,
            LblUpdateCalendar = 40,
            LblUpdateConsumerCat = 45,
            LblUpdatePriceCat = 43,
            LblUpdateProdCat = 46,
            LblUpdateProduct = 27,
            LblUpdateProductGroup = 25,
            LblUpdateRefList = 30,
            LblUpdateSaleProfile = 23,
            LblUpdateTax = 37,
            LblUpdateValidity = 44,
            LblVersionOK = 49,
            LblWarnSummary = 60
        }
        /// <summary>
        /// Handler shape for passing a single message string to listeners.
        /// </summary>
        public delegate void MessageEventEventHandler(string message);

        /// <summary>
        /// Handler shape for progress: the total number of objects and the current object's
        /// position.
        /// </summary>
        public delegate void ProgressEventEventHandler(int TotalObjects, int CurrentObject);
    }

    public class GConnecter
    {
        /// <summary>
        /// Connection settings copied from the DTA configuration; all stay null when another access
        /// control type is active.
        /// </summary>
        private string ClientName;
        private string ConfigUrl;
        private string ContactUrl;
        private string InventoryUrl;
        private GSDControl.GAccessControl.EncodingModeEnum Mode;
        private string Password;
        private string PointOfSaleName;
        private string UserName;

        /// <summary>
        /// Only the DTA access control type fills the settings; with any other type every Connect
        /// method stops at its empty-settings check and reports EConfigEmpty.
        /// </summary>
        public GConnecter()
        {
            if (GSDControl.GAccessControl.CurrentAccessControlType == GSDControl.GAccessControl.AccessControlTypeEnum.DTA)
            {
                DALTALIN.GCConfig config = DALTALIN.GDataProxy.GetConfig();
                this.InventoryUrl = config.InventoryServiceURL;
                this.ContactUrl = config.ContactServiceURL;
                this.ConfigUrl = config.SalesConfigurationServiceURL;
                this.ClientName = config.ShortName;
                this.UserName = config.UserName;
                this.Password = config.Password;
                this.Mode = config.EncodingMode;
                // An empty point-of-sale name is not copied, so PointOfSale then returns null
                // rather than an empty string.
                if (!string.IsNullOrEmpty(config.PointOfSaleName))
                {
                    this.PointOfSaleName = config.PointOfSaleName;
                }
            }
        }

        /// <summary>
        /// Returns the client short name from the configuration; null when the constructor did not
        /// read one.
        /// </summary>
        internal string SaleChannel()
        {
            return this.ClientName;
        }

        /// <summary>
        /// Validates the settings, then probes the sales configuration service with GetVersion;
        /// returns true only if that call does not throw. The error for each failing step is
        /// recorded in the shared error object before returning false.
        /// </summary>
        public bool ConnectConfiguration()
        {
            // The emptiness check runs first, so a missing URL yields EConfigEmpty, not EBadUrl.
            if (((string.IsNullOrEmpty(this.ClientName) || string.IsNullOrEmpty(this.UserName)) || string.IsNullOrEmpty(this.Password)) || string.IsNullOrEmpty(this.ConfigUrl))
            {
                GGlobal.GDTAI.Error.Init(ref GGlobal.MMessage, (int)GDeclaration.EGarsaRenDomain.EConnector, (int)EError_Code.EConfigEmpty, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                return false;
            }
            // RelativeOrAbsolute accepts relative forms too, so this rejects only strings that are
            // not well formed as either kind.
            if (!Uri.IsWellFormedUriString(this.ConfigUrl, UriKind.RelativeOrAbsolute))
            {
                GGlobal.GDTAI.Error.Init(ref GGlobal.MMessage, (int)GDeclaration.EGarsaRenDomain.EConnector, (int)EError_Code.EBadUrl, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                return false;
            }
            // The service is assigned before the probe, so GGlobal.ConfigServ is set even when the
            // probe then fails; the URL field itself is not passed here.
            GGlobal.ConfigServ = DALTALIN.GAccessControlDTA.GetSalesConfigurationService();
            try
            {
                // The version response is discarded; the call only proves that the service
                // answers.
                GGlobal.ConfigServ.GetVersion(new DALTALIN.SalesConfigurationService.GetVersionRequest());
            }
            catch (System.Exception exception)
            {
                string str = exception.Message;
                GGlobal.GDTAI.Error.InitWithString(ref str, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                return false;
            }
            return true;
        }

        /// <summary>
        /// Same sequence as ConnectConfiguration, but checks the contact URL and probes with a
        /// contact search.
        /// </summary>
        public bool ConnectContact()
        {
            if (((string.IsNullOrEmpty(this.ClientName) || string.IsNullOrEmpty(this.UserName)) || string.IsNullOrEmpty(this.Password)) || string.IsNullOrEmpty(this.ContactUrl))
            {
                GGlobal.GDTAI.Error.Init(ref GGlobal.MMessage, (int)GDeclaration.EGarsaRenDomain.EConnector, (int)EError_Code.EConfigEmpty, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                return false;
            }
            if (!Uri.IsWellFormedUriString(this.ContactUrl, UriKind.RelativeOrAbsolute))
            {
                GGlobal.GDTAI.Error.Init(ref GGlobal.MMessage, (int)GDeclaration.EGarsaRenDomain.EConnector, (int)EError_Code.EBadUrl, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                return false;
            }
            GGlobal.ContactServ = DALTALIN.GAccessControlDTA.GetContactService(-1);
            DALTALIN.ContactService.GetContactsRequest request = new DALTALIN.ContactService.GetContactsRequest();
            request.ContactSearchCriteria = new DALTALIN.ContactService.ContactSearchCriteria();
            // A fixed name criterion gives the search something to run on; the result is ignored
            // and only an exception counts as failure.
            request.ContactSearchCriteria.AllNames = "toto";
            try
            {
                GGlobal.ContactServ.GetContacts(request);
            }
            catch (System.Exception exception)
            {
                string str = exception.Message;
                GGlobal.GDTAI.Error.InitWithString(ref str, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                return false;
            }
            return true;
        }

        /// <summary>
        /// Besides probing the inventory service, this rebuilds GGlobal.catalogInfoList from the
        /// returned catalog infos.
        /// </summary>
        public bool ConnectInventory()
        {
            if ((string.IsNullOrEmpty(this.ClientName) || string.IsNullOrEmpty(this.UserName)) || (string.IsNullOrEmpty(this.Password) || string.IsNullOrEmpty(this.InventoryUrl)))
            {
                GGlobal.GDTAI.Error.Init(ref GGlobal.MMessage, (int)GDeclaration.EGarsaRenDomain.EConnector, (int)EError_Code.EConfigEmpty, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                return false;
            }
            if (!Uri.IsWellFormedUriString(this.InventoryUrl, UriKind.RelativeOrAbsolute))
            {
                // Unlike the other Connect methods, this passes the bad URL along as context.
                GGlobal.GDTAI.Error.Init(ref GGlobal.MMessage, (int)GDeclaration.EGarsaRenDomain.EConnector, (int)EError_Code.EBadUrl, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, this.InventoryUrl, "", 0, "");
                return false;
            }
            string str;
            // Context text joined with pipes: url, client C and user U give "url|C|U"; the
            // password is left out.
            string errorContext = this.InventoryUrl + "|" + this.ClientName + "|" + this.UserName;
            GetCatalogInfosRequest request = new GetCatalogInfosRequest();
            GetCatalogInfosResponse response;
            try
            {
                GGlobal.InvServ = DALTALIN.GAccessControlDTA.GetInventoryService(-1);
                response = GGlobal.InvServ.GetCatalogInfos(request);
                GGlobal.Trace.PrintObject(TraceLevel.Level_4, "ConnectInventory - GetCatalogInfos:", response);
                // The list is replaced before the empty check, so a failed call leaves it empty or
                // holding only the catalogs added before the failure.
                GGlobal.catalogInfoList = new List<ContractorCatalogue>();
                // A null or a zero-length catalog array both count as no catalog and fail the
                // connection.
                if ((response.CatalogInfos == null) || (response.CatalogInfos.Length == 0))
                {
                    str = "No catalog found";
                    GGlobal.GDTAI.Error.InitWithString(ref str, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, errorContext, "", 0, "");
                    return false;
                }
                foreach (CatalogInfo info in response.CatalogInfos)
                {
                    // One service call per catalog; the first contractor that cannot be fetched
                    // stops the loop and returns false, after getContractor has already recorded
                    // its own error.
                    Contractor contractor = this.getContractor(info.ContractorId);
                    if (contractor == null)
                    {
                        str = "GetContractor failed";
                        GGlobal.GDTAI.Error.InitWithString(ref str, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, errorContext + " ContractorId=" + info.ContractorId, "", 0, "");
                        return false;
                    }
                    // The ContractorCatalogue constructor indexes contractor.Name[0], so a
                    // contractor with a null or empty name array throws here and lands in the
                    // catch below.
                    GGlobal.catalogInfoList.Add(new ContractorCatalogue(contractor, info.CatalogId, info.Name));
                }
            }
            catch (System.Exception exception)
            {
                // Exceptions are reported through the shared error facility, so the caller only sees
                // the false result.
                GGlobal.Trace.Print(TraceLevel.Level_1, "Error ConnectInventory:" + exception.ToString());
                // The full exception text, including the stack trace, is recorded, whereas the
                // other Connect methods record only the message.
                str = exception.ToString();
                GGlobal.GDTAI.Error.InitWithString(ref str, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, errorContext, "", 0, "");
                return false;
            }
            return true;
        }

        /// <summary>
        /// Fetches one contractor by id through GGlobal.InvServ, which ConnectInventory must have
        /// assigned first. Returns null after recording the exception message and tracing the full
        /// exception; a null Contractor in a successful response is also returned as it is.
        /// </summary>
        internal DALTALIN.InventoryService.Contractor getContractor(string contractorId)
        {
            GetContractorRequest request = new GetContractorRequest();
            GetContractorResponse response;
            request.ContractorId = contractorId;
            try
            {
                response = GGlobal.InvServ.GetContractor(request);
            }
            catch (System.Exception exception)
            {
                string str = exception.Message;
                GGlobal.GDTAI.Error.InitWithString(ref str, GBasic.GDeclaration.EErrorLevel.ERROR_SHOW, this.GetType().Name, MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                GGlobal.Trace.Print(TraceLevel.Level_1, exception.ToString());
                return null;
            }
            return response.Contractor;
        }

        /// <summary>
        /// Encoding mode copied from the configuration; it keeps the enum default when the
        /// configuration was not read.
        /// </summary>
        internal GSDControl.GAccessControl.EncodingModeEnum EncodingMode
        {
            get
            {
                return this.Mode;
            }
        }

        /// <summary>
        /// Null when the configuration had no point-of-sale name or was not read.
        /// </summary>
        internal string PointOfSale
        {
            get
            {
                return this.PointOfSaleName;
            }
        }

        /// <summary>
        /// Codes passed to Error.Init together with the EConnector domain.
        /// </summary>
        private enum EError_Code
        {
            EBadUrl = 2,
            EConfigEmpty = 1
        }
    }

    /// <summary>
    /// Pairs a contractor with one of its catalogs for GGlobal.catalogInfoList.
    /// </summary>
    internal class ContractorCatalogue
    {
        public string CatalogId;
        public string CatalogName;
        public DALTALIN.InventoryService.Contractor contractor;
        /// <summary>
        /// Display label in brackets: a contractor whose first name text is North and a catalog
        /// named Summer give "[North-Summer]".
        /// </summary>
        public string Name;

        public ContractorCatalogue(DALTALIN.InventoryService.Contractor contractor, string catalogId, string catalogName)
        {
            this.CatalogId = catalogId;
            this.CatalogName = catalogName;
            this.contractor = contractor;
            // Only the first entry of the contractor's Name array goes into the label.
            this.Name = "[" + contractor.Name[0].Text + "-" + catalogName + "]";
        }
    }
}
