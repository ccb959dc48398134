/*
 * Imports the sale channel's catalogues into the model. Import connects the message file, the
 * company and the three services, checks the contractors, updates the company and cash desk, then
 * walks GGlobal.catalogInfoList. It skips each catalogue whose stored version matches the server's
 * and imports the rest through ImportCatalogue. ImportCatalogue sets GGlobal.ContractorLanguage,
 * which every label lookup reads. It then makes the reference rows before saving tickets, because
 * SaveTicket looks up the tax and price group rows made there. The catalogue's version is stored
 * only after all its tickets are saved.
 */
namespace GarsaRen
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using DALTALIN.InventoryService;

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
        /// <summary>
        /// SaveTicket compares a ticket's consumer reference with CONSCAT and passes "" to GetPrice
        /// in that case.
        /// </summary>
        private const string CONSCAT = "Consumer Category";
        /// <summary>
        /// ImportReferences appends DEFPRICAT to the catalogue's price categories, so each
        /// catalogue gets this price group and product group even when it has no price categories.
        /// SaveTicket maps it to an empty price id.
        /// </summary>
        private const string DEFPRICAT = "Artificial Price category";
        private const string VALFORMERC = "Validity For Merchandize";

        public delegate void ErrorEventEventHandler(GBasic.GError Err);

        /// <summary>
        /// The events below only add to and remove from these fields, which stay null with no
        /// subscriber, so every raise checks for null or uses ?.Invoke.
        /// </summary>
        private ErrorEventEventHandler ErrorEventEvent;
        private MessageEventEventHandler MessageEventEvent;
        private ProgressEventEventHandler ProgressEventEvent;

        public event ErrorEventEventHandler ErrorEvent { add { ErrorEventEvent += value; } remove { ErrorEventEvent -= value; } }
        public event MessageEventEventHandler MessageEvent { add { MessageEventEvent += value; } remove { MessageEventEvent -= value; } }
        public event ProgressEventEventHandler ProgressEvent { add { ProgressEventEvent += value; } remove { ProgressEventEvent -= value; } }

        private bool firstShot = true;
        private short NumberOfContractors;
        /// <summary>
        /// Reset to 0 by Import; its value picks LblSummary when 0 and LblErrorSummary otherwise,
        /// and it ends the summary text.
        /// </summary>
        private int ErrCpt;
        /// <summary>
        /// Set by ImportReferences to the support of the catalogue's first ticket medium, or null
        /// when it has none; GetMedium falls back to it.
        /// </summary>
        private GData.GSupport DefaultSupport;
        private string DefaultCurrency = "";
        /// <summary>
        /// Recomputed for each catalogue: true only when it has two or more price categories.
        /// </summary>
        private bool MultiplePriceCategories;
        /// <summary>Deposit tickets: the tickets made are sold as deposits.</summary>
        private readonly bool Deposit;

        public GImporter(bool deposit)
        {
            // Read by SaveTicket, where it gates DepositAllowed together with the product's own
            // DepotPossible.
            Deposit = deposit;
        }

        /// <summary>
        /// Opens the messages, finds the company and connects the configuration, contact and inventory
        /// services; the inventory's catalogues land in GGlobal.catalogInfoList.
        /// </summary>
        public bool Connect()
        {
            // A message file that fails to open stops Connect before any company or service is
            // touched.
            if (!GGlobal.MMessage.Init(new GBasic.GBGlobal().GB.G7Path + "\\Message\\GMGarsaRen.mdb")) return false;
            if (!GGlobal.GDTAI.FindCompany()) return false;
            // A new connector on each call, so the connection settings are read again from the
            // configuration.
            GGlobal.GDTAI.Connector = new GConnecter();
            // The && chain stops at the first failing service; inventory comes last and is the
            // step that fills GGlobal.catalogInfoList.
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
            // When CheckContractors fails but sets nothingToDo, Import shows LblVersionOK and
            // returns true; otherwise it returns false.
            if (!CheckContractors(true, ref nothingToDo))
            {
                if (nothingToDo && MessageEventEvent != null) MessageEventEvent(GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblVersionOK));
                return nothingToDo;
            }
            UpdateCompany(GetSaleChanelName());
            ImportCashDeskName();
            int current = 0;
            foreach (ContractorCatalogue cont in GGlobal.catalogInfoList)
            {
                // Progress is raised before the version test, so skipped catalogues advance it
                // too: with 3 catalogues the calls are (3,1), (3,2), (3,3).
                ProgressEventEvent?.Invoke(GGlobal.catalogInfoList.Count, ++current);
                if (TestVersion(cont.CatalogId)) continue;
                // The first failing catalogue ends the import. Those before it keep their stored
                // versions and those after it are not tried.
                if (!ImportCatalogue(cont)) return false;
            }
            string summary = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)(ErrCpt == 0 ? GImporter_Text.LblSummary : GImporter_Text.LblErrorSummary)) + " " + ErrCpt;
            GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceAlways, summary);
            MessageEventEvent?.Invoke(summary);
            return true;
        }

        private bool ImportCatalogue(ContractorCatalogue cont)
        {
            // Set before any label is read, because GetLocText and GGlobal.GetText fall back to
            // this language.
            GGlobal.ContractorLanguage = cont.contractor.DefaultLanguageCode;
            MessageEventEvent?.Invoke(GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblImportContractor) + " " + cont.Name);
            var cat = GetCatalog(cont.CatalogId);
            if (cat == null) return false;
            MultiplePriceCategories = cat.PriceCategories != null && cat.PriceCategories.Length > 1;
            // The || chain stops at the first step that fails, and ImportReferences has to run
            // before the tickets below are saved.
            if (!CreateSaleProfile(cont) || !CreateGroup(cont, cat) || !ImportValidityCalendar(cont, cat) || !ImportReferences(cont, cat)) return false;
            if (cat.Products != null)
                foreach (var prod in cat.Products)
                {
                    MessageEventEvent?.Invoke(GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCreateProduct) + " " + GetLocText(prod.Name));
                    foreach (DTicket t in MakeTicketCodes(cont, cat, prod, true))
                        if (!SaveTicket(cont, cat, prod, t)) return false;
                }
            // Reached only when every ticket was saved. A catalogue that failed earlier keeps its
            // old version, so TestVersion lets the next run import it again.
            var local = DALTALIN.GContractorCatalogue.GetContractor(GGlobal.GDTAI.Company.Code, new GBasic.GBString(cont.CatalogId));
            // An unreadable version gives "", and TestVersion treats an empty stored version as
            // not imported yet.
            string version = CatalogVersion(cont.CatalogId);
            if (local == null)
                return new DALTALIN.GContractorCatalogue(GGlobal.GDTAI.Company.Code.Value, cont.contractor.Id, cont.CatalogId, cont.Name, true, version).AddNew(true);
            local.CatalogVersion.Value = version;
            local.Name.Value = cont.Name;
            return local.Update(true);
        }

        /// <summary>The external reference of a catalogue's item.</summary>
        private static GBasic.GBString ExtRef(ContractorCatalogue cont, string id)
        {
            // Built from the catalogue id and the item id, so each catalogue's rows are looked up
            // under their own references.
            return new GBasic.GBString(GBasic.GGBasic.FormatId(new GBasic.GBString(cont.CatalogId), new GBasic.GBString(id)));
        }

        /// <summary>A new row's code and company, and the row added, when none has its external reference yet.</summary>
        private bool AddOnce<T>(GBasic.GGenericCollection<T> found, string table, GBasic.GBString extRef, T row, Action<T> label)
        {
            // A row already found under the reference is kept as it is; neither its label nor its
            // fields are rewritten.
            if (found != null && found.Count > 0) return true;
            string code = "";
            GData.GCodeGenerator.GetNextCode(table, GGlobal.GDTAI.Company, ref code);
            // The model types are reached through dynamic: Code, CompanyCode, ExternalRef and
            // AddNew are bound by name at run time, so a type without them throws there.
            dynamic r = row;
            r.Code.Value = code;
            r.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
            r.ExternalRef.Value = extRef.Value;
            bool isNew = false;
            // GGroup is added through its AddNew(bool) overload; every other row uses AddNew(ref
            // isNew).
            if (!(row is GData.GGroup g ? g.AddNew(false) : r.AddNew(ref isNew))) return false;
            // The label callback runs only for rows added here.
            label?.Invoke(row);
            return true;
        }

        /// <summary>
        /// The rows the tickets are made of, one per item of the catalogue (made when missing): supports
        /// of the ticket media, product types of the product categories (and the default one), customer
        /// types of the consumer categories, price groups and their product groups of the price
        /// categories (and the default one), validities of the ticket products and packages, taxes.
        /// </summary>
        private bool ImportReferences(ContractorCatalogue cont, Catalog cat)
        {
            // ok &= lets every row be tried after a failure, while the result is still false if
            // any add failed.
            bool ok = true;
            foreach (var m in cat.TicketMedias ?? new TicketMedia[0])
                ok &= AddOnce(GData.GSupport.FindByExternalRef(ExtRef(cont, m.Id)), "Support", ExtRef(cont, m.Id), new GData.GSupport { Label = new GBasic.GBString(GetLocText(m.Name)) }, null);
            // Taken after the supports are added, so the first medium's support already exists
            // when GetMedium looks it up.
            DefaultSupport = cat.TicketMedias != null && cat.TicketMedias.Length > 0 ? GetMedium(ExtRef(cont, cat.TicketMedias[0].Id)) : null;
            foreach (var c in cat.ProductCategories ?? new Category[0])
                ok &= AddOnce(GData.GProductType.FindByExternalRef(ExtRef(cont, c.Id)), "ProductType", ExtRef(cont, c.Id), new GData.GProductType { Label = new GBasic.GBString(GetLocText(c.Name)) }, pt => LabelProductType(pt, c.Name));
            ok &= AddOnce(GData.GProductType.FindByExternalRef(ExtRef(cont, DEFPROCAT)), "ProductType", ExtRef(cont, DEFPROCAT), new GData.GProductType { Label = new GBasic.GBString(DEFPROCAT) }, pt => LabelProductType(pt));
            // Only pure merchandise products get a product type of their own, labelled with their
            // name and their category's name when one matches.
            foreach (var p in (cat.Products ?? new Product[0]).Where(x => x is MerchandizeProduct and not TicketProduct and not PackageProduct))
                ok &= AddOnce(GData.GProductType.FindByExternalRef(ExtRef(cont, p.Id)), "ProductType", ExtRef(cont, p.Id), new GData.GProductType { Label = new GBasic.GBString(GetLocText(p.Name)) }, pt => LabelProductType(pt, p.Name, cat.ProductCategories?.FirstOrDefault(c => c.Id == p.ProductCategoryId)?.Name));
            foreach (var c in cat.ConsumerCategories ?? new Category[0])
                ok &= AddOnce(GData.GCustomerType.FindByExternalRef(ExtRef(cont, c.Id)), "CustomerType", ExtRef(cont, c.Id), new GData.GCustomerType { Label = new GBasic.GBString(GetLocText(c.Name)) }, ct => LabelCustomer(ct, c.Name));
            // The default price category has a null Name, which makes its labels fall back to the
            // id and skips LabelPriceCategory.
            var priceCategories = (cat.PriceCategories ?? new Category[0]).Select(c => new { c.Id, c.Name }).Concat(new[] { new { Id = DEFPRICAT, Name = (LocalizedText[])null } });
            foreach (var c in priceCategories)
            {
                ok &= AddOnce(GData.GPriceGroup.FindByExternalRef(ExtRef(cont, c.Id)), "PriceGroup", ExtRef(cont, c.Id), new GData.GPriceGroup { Label = new GBasic.GBString(c.Name == null ? c.Id : GetLocText(c.Name)) }, pg => { if (c.Name != null) LabelPriceCategory(pg, c.Name); });
                // The price group and its product group share the same external reference, each in
                // its own table.
                ok &= AddOnce(GData.GGroup.FindByExternalRef(ExtRef(cont, c.Id)), "TGroup", ExtRef(cont, c.Id), new GData.GGroup { Label = new GBasic.GBString(c.Name == null ? c.Id : GetLocText(c.Name)), GroupType_Code = GGlobal.MyGdata.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.cPRODUCT) }, null);
            }
            foreach (var p in (cat.Products ?? new Product[0]).OfType<MerchandizeProduct>())
            {
                var tp = p as TicketProduct;
                // Only ticket and package products get a validity. A ticket product whose validity
                // category is not in the catalogue is skipped.
                if (tp == null && !(p is PackageProduct)) continue;
                var vc = tp == null ? null : (cat.ValidityCategories ?? new Category[0]).OfType<ValidityCategory>().FirstOrDefault(v => v.Id == tp.ValidityCategoryId);
                if (tp != null && vc == null) continue;
                var validity = new GData.GValidity { Label = new GBasic.GBString(vc == null ? GetLocText(p.Name) : GetLocText(vc.Name)) };
                // A validity category's main validity gives the usage, for example a ValidityValue
                // of 3 gives 3; packages and categories without one get 1.
                validity.Usage = vc == null || vc.MainValidity == null ? 1 : (int)vc.MainValidity.ValidityValue;
                ok &= AddOnce(GData.GValidity.FindByExternalRef(ExtRef(cont, p.Id)), "Validity", ExtRef(cont, p.Id), validity, v => { if (vc != null) LabelValidity(v, vc.Name); else LabelValidity(v); });
            }
            foreach (var t in cat.Taxes ?? new Tax[0])
            {
                var tax = new GData.GTax { Label = new GBasic.GBString(t.ShortName) };
                // Only the first tax rate is copied; a tax without rates keeps the rate of a new
                // GTax.
                if (t.TaxRates != null && t.TaxRates.Length > 0) tax.Rate.Value = (double)t.TaxRates[0].Value;
                ok &= AddOnce(GData.GTax.FindByExternalRef(ExtRef(cont, t.Id)), "Tax", ExtRef(cont, t.Id), tax, null);
            }
            return ok;
        }

        /// <summary>
        /// The ticket as MakeTicketCodes made it, kept in the model once with its label, tax and deposit,
        /// and its price in its price group (the catalogue's price for its consumer and price category).
        /// </summary>
        private bool SaveTicket(ContractorCatalogue cont, Catalog cat, Product prod, DTicket t)
        {
            // For a consumer reference that is no catalogue category, such as CONSCAT, GetConsumer
            // gives null and GetText gives "", so the label ends with a blank.
            t.Label.Value = GetLocText(prod.Name) + " " + GetLocText(GetConsumer(cat, t.Consumer_ExternalRef)?.Name);
            t.ExternalRef.Value = ExtRef(cont, prod.Id).Value;
            t.DepositAllowed.Value = Deposit && prod is TicketProduct && ((TicketProduct)prod).DepotPossible;
            var model = cat.TaxModels?.FirstOrDefault(m => m.Id == prod.TaxModelId);
            // Takes the first short name of the product's tax model that names a tax of the
            // catalogue; null when the model or no such tax exists.
            var taxId = model?.TaxShortNames?.Select(n => cat.Taxes?.FirstOrDefault(x => x.ShortName == n.TaxShortName)?.Id).FirstOrDefault(id => id != null);
            GData.GTax tax = null;
            if (taxId != null && GetTax(cont, taxId, ref tax))
            {
                t.TaxCode.Value = tax.Code.Value;
                t.Tax_CompanyCode.Value = tax.CompanyCode.Value;
            }
            decimal price = 0;
            string priceId = t.PriceGroup_ExternalRef == DEFPRICAT ? "" : t.PriceGroup_ExternalRef;
            // The default consumer and price category are passed as "", so GetPrice looks for a
            // price without them.
            if (!GetPrice(prod, t.Consumer_ExternalRef == CONSCAT ? "" : t.Consumer_ExternalRef, priceId, ref price))
                MessageEventEvent?.Invoke(GetLocText(prod.Name) + ": no price");
            bool isNew = false;
            // A ticket already stored with the same company, code and minimum unit is not added
            // again or updated, but it is still labelled and priced below.
            if (GData.GDataProxy.GetTicket(new GBasic.GTicketCodeUsage(t.CompanyCode.Value, t.Code.Value, t.MinUnit)) == null && !t.AddNew(ref isNew)) return false;
            LabelTicket(t, prod.Name, GetConsumer(cat, t.Consumer_ExternalRef)?.Name);
            var pg = new GData.GPriceGroup();
            // False when the ticket's price group is not in the model; otherwise the price is
            // added in the main currency.
            return GGlobal.MyGdata.GD.FindPriceGroup(new GBasic.GBString(t.PriceGroup_CompanyCode), new GBasic.GBString(t.PriceGroup_Code), ref pg)
                && pg.AddTicket(t, (double)price, GGlobal.MyGdata.GD.MainCurrency.Code.Value);
        }

        /// <summary>The catalogue's version on the server, or "" when it can't be read.</summary>
        private string CatalogVersion(string catalogId)
        {
            // Any failure of the call, including a missing service, is traced and turned into "".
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
            // With no stored version the catalogue is always imported.
            if (local == null || string.IsNullOrEmpty(local.CatalogVersion.Value)) return false;
            // Asks the server on every call; an unreadable server version ("") never matches a
            // stored non-empty one.
            return local.CatalogVersion.Value == CatalogVersion(catalogId);
        }

        /// <summary>The contractor's currency copied into the model's currency.</summary>
        private void TransfertCurrency(DALTALIN.InventoryService.Currency curr, ref GData.GCurrency gCurr)
        {
            // The same currency code text fills both the ISO and the alpha code.
            gCurr.CodeIso.Value = curr.CurrencyCode.ToString();
            gCurr.CodeAlpha.Value = curr.CurrencyCode.ToString();
            // A label already set is kept.
            if (string.IsNullOrEmpty(gCurr.Label.Value)) gCurr.Label.Value = curr.CurrencyCode.ToString();
        }

        /// <summary>The text in the contractor's language.</summary>
        private string GetLocText(DALTALIN.InventoryService.LocalizedText[] texts)
        {
            return GGlobal.GetText(texts, GGlobal.ContractorLanguage);
        }
    }
}
