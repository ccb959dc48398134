/*
 * Checks each contractor catalogue from the inventory service before import and supplies the
 * lookup and labelling helpers the importer uses. CheckContractors walks GGlobal.catalogInfoList
 * and can skip catalogues whose version TestVersion accepts. For the rest it fetches the catalog
 * with GetCatalog, runs CheckContractor to resolve the contractor currency into the GData main
 * currency, then CheckCatalog. Failures fill GGlobal.GDTAI.Error, print a trace and usually raise
 * ErrorEventEvent, while progress text goes to MessageEventEvent. The other helpers replace
 * localized labels on GData objects language by language, call the inventory service, and find
 * GData records by external references built with GGBasic.FormatId.
 */
using System;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using InventoryService = DALTALIN.InventoryService;

namespace GarsaRen
{
    public partial class GImporter
    {
        /// <summary>
        /// NothingToDo starts equal to WithVersionCheck and is cleared once a catalogue fails
        /// TestVersion. The result is !NothingToDo unless a check fails earlier. So with version
        /// checking and every catalogue already up to date (or a null list), it returns false with
        /// NothingToDo true. Any check failure returns false with NothingToDo false, because the
        /// flag was already cleared for that catalogue or never set. Without version checking, a
        /// null or empty list returns true.
        /// </summary>
        public bool CheckContractors(bool WithVersionCheck, ref bool NothingToDo)
        {
            NothingToDo = WithVersionCheck;
            if (GGlobal.catalogInfoList is not null)
            {
                foreach (ContractorCatalogue cont in GGlobal.catalogInfoList)
                {
                    // Counts every catalogue visited, including those skipped as up to date.
                    // Convert.ToInt16 throws an OverflowException past 32767.
                    NumberOfContractors = Convert.ToInt16(NumberOfContractors + 1);
                    if (WithVersionCheck)
                    {
                        if (TestVersion(cont.CatalogId))
                        {
                            GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceAlways, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblVersionOK) + " " + cont.Name);
                            if (MessageEventEvent != null)
                                MessageEventEvent(GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblVersionOK) + " " + cont.Name);
                            // An up-to-date catalogue is not fetched or checked, and it does not
                            // clear NothingToDo.
                            continue;
                        }

                        // Reached only when this catalogue's version differs, so there is work to
                        // do and a false result from here on means a failure.
                        NothingToDo = false;
                    }

                    // Overwritten for each catalogue that is checked, so after the loop it holds
                    // the language of the last contractor processed.
                    GGlobal.ContractorLanguage = cont.contractor.DefaultLanguageCode;

                    if (MessageEventEvent != null)
                        MessageEventEvent(GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCheckContractor) + " " + cont.Name);
                    GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceAlways, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblCheckContractor) + " " + cont.Name);
                    // GetCatalog returns null after a service exception, having already set the
                    // error and sent the message. The whole run then stops with false.
                    var catalog = GetCatalog(cont.CatalogId);
                    if (catalog is null)
                    {
                        return false;
                    }

                    // The currency check runs before the catalog check, and any failure ends the
                    // loop, so later catalogues are not examined.
                    if (!CheckContractor(cont.contractor, catalog))
                    {
                        return false;
                    }

                    if (!CheckCatalog(cont.CatalogId, catalog))
                    {
                        return false;
                    }
                }
            }

            return !NothingToDo;
        }

        /// <summary>
        /// Fails only on a null catalog. Otherwise it always returns true, and a missing print mask
        /// only produces a warning.
        /// </summary>
        private bool CheckCatalog(string ContractorId, InventoryService.Catalog Cat)
        {
            bool ProductTicket;
            if (Cat is null)
            {
                string message = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrEmptyCatalog);
                GGlobal.GDTAI.Error.InitWithString(ref message, GBasic.GDeclaration.EErrorLevel.errNormal, GetType().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrEmptyCatalog));
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.GDTAI.Error);
                return false;
            }
            else
            {
                ProductTicket = false;
                // The product scan runs only when the catalog has no print masks. So ProductTicket
                // ends true only if there are ticket products and nothing to print them with.
                if (Cat.PrintMasks is null || Cat.PrintMasks.Length == 0)
                    if (Cat.Products is not null)
                        foreach (var prod in Cat.Products)
                        {
                            if (prod is InventoryService.TicketProduct)
                                ProductTicket = true;
                        }

                if (ProductTicket)
                {
                    GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceWarning, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNoPrintMask));
                    if (MessageEventEvent != null)
                        MessageEventEvent(GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNoPrintMask));
                }

                return true;
            }
        }

        /// <summary>
        /// Picks one service currency for the contractor and binds it to the GData main currency.
        /// The contractor's DefaultCurrency wins; otherwise the first supported currency that
        /// CheckCurrency accepts for this catalog is used. The first import creates or reuses the
        /// main currency. Later imports must match its ISO code or the check fails.
        /// </summary>
        private bool CheckContractor(InventoryService.Contractor Contractor, InventoryService.Catalog Cat)
        {
            string message;
            // A contractor with no supported currencies is rejected before any currency is chosen.
            if (Contractor.SupportedCurrencies is null || Contractor.SupportedCurrencies.Length == 0)
            {
                message = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNoCurrency);
                GGlobal.GDTAI.Error.InitWithString(ref message, GBasic.GDeclaration.EErrorLevel.errNormal, GetType().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNoCurrency));
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.GDTAI.Error);
                return false;
            }

            InventoryService.Currency Curr = null;
            // Supported currencies are tried in array order, and each try may fetch every
            // referenced price list from the service.
            if (Contractor.DefaultCurrency is null)
            {
                foreach (var sup in Contractor.SupportedCurrencies)
                {
                    if (CheckCurrency(Contractor.Id, Cat, sup))
                    {
                        Curr = sup;
                        break;
                    }
                }
            }
            else
            {
                // A default currency is taken as is, without checking it against the catalog
                // prices.
                Curr = Contractor.DefaultCurrency;
            }

            // Reached when no supported currency is priced in every priced product of the catalog.
            if (Curr is null)
            {
                message = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNoCurrency);
                GGlobal.GDTAI.Error.InitWithString(ref message, GBasic.GDeclaration.EErrorLevel.errNormal, GetType().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, "Currency check failed");
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.GDTAI.Error);
                return false;
            }

            GData.GCurrency gCurr = new GData.GCurrency();
            // An empty ExternalRef on the main currency means no contractor currency has been
            // bound yet, so this run sets it.
            if (string.IsNullOrEmpty(GGlobal.MyGdata.GD.MainCurrency.ExternalRef.Value))
            {
                GBasic.GBString currCode = new GBasic.GBString(Curr.CurrencyCode.ToString());
                // An existing GData currency with the same ISO code is reused and refreshed from
                // the service data.
                if (GGlobal.MyGdata.GD.FindCurrencyByCodeIso(currCode, ref gCurr))
                {
                    TransfertCurrency(Curr, ref gCurr);
                }
                else
                {
                    // Otherwise a fresh currency record gets the next generated currency code,
                    // filled in through the ref argument.
                    gCurr = new GData.GCurrency();
                    string code = gCurr.Code.Value;
                    bool codeFound = GData.GCodeGenerator.GetNextCurrencyCode(GGlobal.GDTAI.Company, ref code);
                    gCurr.Code.Value = code;
                    if (codeFound == false)
                    {
                        GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.GDTAI.Error.message.Message);
                        if (ErrorEventEvent != null)
                            ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                        return false;
                    }

                    gCurr.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
                    TransfertCurrency(Curr, ref gCurr);
                    // The new record is stored with AddNew before it becomes the main currency and
                    // is updated below.
                    gCurr.AddNew(false);
                }

                GGlobal.MyGdata.GD.MainCurrency = gCurr;

                GGlobal.MyGdata.GD.GDConfig.MainCurrency_Code.Value = gCurr.Code.Value;
                // The configuration keeps the main currency code, so later runs load the same
                // currency.
                GGlobal.MyGdata.GD.GDConfig.Update(false);

                // Tagging the external reference with the contractor Id and ISO code makes the
                // next run take the matching branch below instead of this one.
                GGlobal.MyGdata.GD.MainCurrency.ExternalRef.Value = GBasic.GGBasic.FormatId(new GBasic.GBString(Contractor.Id), GGlobal.MyGdata.GD.MainCurrency.CodeIso);
                if (!GGlobal.MyGdata.GD.MainCurrency.Update(false))
                {
                    GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.MyGdata.GD.Error.message.Message);
                    if (ErrorEventEvent != null)
                        ErrorEventEvent(GGlobal.GDTAI.Error);
                    return false;
                }

                // DefaultCurrency keeps the ISO text of the currency just bound.
                DefaultCurrency = currCode.Value;
            }
            else if (Curr.CurrencyCode.ToString() == GGlobal.MyGdata.GD.MainCurrency.CodeIso.Value)
            {
                // Same ISO code as the bound main currency: its fields are refreshed from the
                // service currency and saved.
                TransfertCurrency(Curr, ref GGlobal.MyGdata.GD.MainCurrency);
                if (!GGlobal.MyGdata.GD.MainCurrency.Update(false))
                {
                    GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.MyGdata.GD.Error.message.Message);
                    if (ErrorEventEvent != null)
                        ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                    return false;
                }

                DefaultCurrency = Curr.CurrencyCode.ToString();
            }
            else
            {
                // For example, with CHF bound by an earlier import and this contractor resolving
                // to EUR, the import stops with "Contractor currency EUR don't match previously
                // imported CHF".
                message = "Contractor currency " + Curr.CurrencyCode.ToString() + " don't match previously imported " + GGlobal.MyGdata.GD.MainCurrency.CodeIso.Value;
                GGlobal.GDTAI.Error.InitWithString(ref message, GBasic.GDeclaration.EErrorLevel.errNormal, GetType().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, "Contractor currency " + Curr.CurrencyCode.ToString() + " don't match previously imported " + GGlobal.MyGdata.GD.MainCurrency.CodeIso.Value);
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.GDTAI.Error);
                return false;
            }

            return true;
        }

        /// <summary>
        /// Accepts curr only if every product with at least one price map has a price-list item
        /// priced in curr, in any of its price lists. Products with null PriceMaps are ignored. A
        /// null catalog or product list is an error and returns false. Example: a product whose two
        /// price lists hold items in EUR and CHF passes for both EUR and CHF.
        /// </summary>
        private bool CheckCurrency(string ContractorId, InventoryService.Catalog Catalogue, InventoryService.Currency curr)
        {
            if (Catalogue is null || Catalogue.Products is null)
            {
                string message = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrEmptyCatalog);
                GGlobal.GDTAI.Error.InitWithString(ref message, GBasic.GDeclaration.EErrorLevel.errNormal, GetType().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.GDTAI.Error.message.Message);
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.GDTAI.Error);
                return false;
            }
            else
            {
                bool found;
                foreach (var prod in Catalogue.Products)
                {
                    if (prod.PriceMaps is not null)
                    {
                        // Reset for each product, so one product's match does not carry over to
                        // the next.
                        found = false;
                        foreach (var priceMap in prod.PriceMaps)
                        {
                            if (priceMap.PriceListId is not null)
                            {
                                foreach (var itemId in priceMap.PriceListId)
                                {
                                    // Each price-list Id is fetched from the service, with no
                                    // caching across products. A list that cannot be fetched
                                    // counts as having no match.
                                    var item = GetPriceList(itemId);
                                    if (item is not null && item.PriceListItems is not null)
                                    {
                                        foreach (var priceItem in item.PriceListItems)
                                        {
                                            if (priceItem.UnitPrice.CurrencyCode == curr.CurrencyCode)
                                                found = true;
                                        }
                                    }
                                }
                            }
                        }

                        // An empty PriceMaps array leaves found false but is still accepted,
                        // because of the length test.
                        if (found == false && prod.PriceMaps.Length > 0)
                        {
                            return false;
                        }
                    }
                }

                return true;
            }
        }

        /// <summary>
        /// Returns an empty string when GData has no language string for Language, and the label
        /// helpers skip such languages.
        /// </summary>
        private string GetMessage(GImporter_Text Code, GData.GDeclaration.EListLanguage Language)
        {
            string str = GGlobal.MyGdata.GD.GetLanguageString(Language);
            if (string.IsNullOrEmpty(str))
            {
                return "";
            }
            else
            {
                return GGlobal.MMessage.FindMessageWithLanguage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)Code, str);
            }
        }

        /// <summary>
        /// Labels the ticket from the product texts alone, with no consumer text appended.
        /// </summary>
        private void LabelTicket(GData.GTicket Ticket, InventoryService.LocalizedText[] dtaProduct) => LabelTicket(Ticket, dtaProduct, null);

        /// <summary>
        /// For each non-empty product text in a language GGlobal.TryGetG7Lang can map, the ticket's
        /// label in that language is replaced. When consumer texts are given, the consumer text for
        /// the same language code is appended after a space, for example "Day pass" and "Adult"
        /// give "Day pass Adult".
        /// </summary>
        private void LabelTicket(GData.GTicket Ticket, InventoryService.LocalizedText[] dtaProduct, InventoryService.LocalizedText[] dtaConsumer)
        {
            if (dtaProduct is not null)
            {
                foreach (var lb in dtaProduct)
                {
                    if (!string.IsNullOrEmpty(lb.Text))
                    {
                        GData.GDeclaration.EListLanguage lang = default(GData.GDeclaration.EListLanguage);
                        // Language codes that do not map to a GData language are skipped, and the
                        // ticket keeps any label it has in them.
                        if (GGlobal.TryGetG7Lang(lb.LanguageCode, ref lang))
                        {
                            string newLabel = lb.Text;
                            if (dtaConsumer is not null)
                            {
                                newLabel += " " + GGlobal.GetText(dtaConsumer, lb.LanguageCode);
                            }

                            // The new label is added only when deleting the old one in that
                            // language succeeds.
                            if (Ticket.DeleteLocalizedLabel(lang, false))
                            {
                                Ticket.AddNewLocalizedLabel(new GData.GLabelView(newLabel, lang), false);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Replaces the customer type's label in each mapped language that has a non-empty consumer
        /// text, only after the old label is deleted.
        /// </summary>
        private void LabelCustomer(GData.GCustomerType Consumer, InventoryService.LocalizedText[] dtaConsumer)
        {
            if (dtaConsumer is not null)
            {
                foreach (var lb in dtaConsumer)
                {
                    if (!string.IsNullOrEmpty(lb.Text))
                    {
                        GData.GDeclaration.EListLanguage lang = default(GData.GDeclaration.EListLanguage);
                        if (GGlobal.TryGetG7Lang(lb.LanguageCode, ref lang))
                        {
                            string newLabel = lb.Text;
                            if (Consumer.DeleteLocalizedLabel(lang, false))
                            {
                                Consumer.AddNewLocalizedLabel(new GData.GLabelView(newLabel, lang), false);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Fallback when there are no consumer texts: all labels are cleared, then the LblNone
        /// message is added in every GData language that has a message for it.
        /// </summary>
        private void LabelCustomer(GData.GCustomerType Consumer)
        {
            if (Consumer.DeleteLocalizedLabels(false))
            {
                foreach (GData.GDeclaration.EListLanguage lang in Enum.GetValues(typeof(GData.GDeclaration.EListLanguage)))
                {
                    var msg = GetMessage(GImporter_Text.LblNone, lang);
                    if (!string.IsNullOrEmpty(msg))
                        Consumer.AddNewLocalizedLabel(new GData.GLabelView(msg, lang), false);
                }
            }
        }

        /// <summary>
        /// Replaces the product type label in each mapped language from the given texts, using the
        /// delete-then-add order of the other label helpers.
        /// </summary>
        private void LabelProductType(GData.GProductType productType, InventoryService.LocalizedText[] loct1)
        {
            if (loct1 is not null)
            {
                foreach (var lb in loct1)
                {
                    if (!string.IsNullOrEmpty(lb.Text))
                    {
                        GData.GDeclaration.EListLanguage lang = default(GData.GDeclaration.EListLanguage);
                        if (GGlobal.TryGetG7Lang(lb.LanguageCode, ref lang))
                        {
                            string newLabel = lb.Text;
                            if (productType.DeleteLocalizedLabel(lang, false))
                            {
                                productType.AddNewLocalizedLabel(new GData.GLabelView(newLabel, lang), false);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Builds each label as the Loct2 text for the same language code, a hyphen, then the loct1
        /// text, for example "Adult" and "Day pass" give "Adult-Day pass". With Loct2 null the
        /// label is the loct1 text alone.
        /// </summary>
        private void LabelProductType(GData.GProductType productType, InventoryService.LocalizedText[] loct1, InventoryService.LocalizedText[] Loct2)
        {
            if (loct1 is not null)
            {
                foreach (var lb in loct1)
                {
                    if (!string.IsNullOrEmpty(lb.Text))
                    {
                        GData.GDeclaration.EListLanguage lang = default(GData.GDeclaration.EListLanguage);
                        if (GGlobal.TryGetG7Lang(lb.LanguageCode, ref lang))
                        {
                            string newLabel = string.Empty;
                            if (Loct2 is not null)
                            {
                                newLabel = GGlobal.GetText(Loct2, lb.LanguageCode) + "-";
                            }

                            newLabel += lb.Text;
                            if (productType.DeleteLocalizedLabel(lang, false))
                            {
                                productType.AddNewLocalizedLabel(new GData.GLabelView(newLabel, lang), false);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Fallback naming: clears all labels and writes the LblProductType message in every
        /// language that has one.
        /// </summary>
        private void LabelProductType(GData.GProductType productType)
        {
            if (productType.DeleteLocalizedLabels(false))
            {
                foreach (GData.GDeclaration.EListLanguage lang in Enum.GetValues(typeof(GData.GDeclaration.EListLanguage)))
                {
                    var msg = GetMessage(GImporter_Text.LblProductType, lang);
                    if (!string.IsNullOrEmpty(msg))
                        productType.AddNewLocalizedLabel(new GData.GLabelView(msg, lang), false);
                }
            }
        }

        /// <summary>
        /// With MultiplePriceCategories the price's own texts name the category. Otherwise the
        /// contractor texts do, so a single category is named after the contractor.
        /// </summary>
        private void LabelPriceCategory(GData.GPriceGroup priceCategory, InventoryService.LocalizedText[] dtaPrice, InventoryService.LocalizedText[] dtaContractor)
        {
            InventoryService.LocalizedText[] Loct;
            if (MultiplePriceCategories)
            {
                Loct = dtaPrice;
            }
            else
            {
                Loct = dtaContractor;
            }

            LabelPriceCategory(priceCategory, Loct);
        }

        /// <summary>
        /// Replaces the price group label in each mapped language that has non-empty text.
        /// </summary>
        private void LabelPriceCategory(GData.GPriceGroup priceCategory, InventoryService.LocalizedText[] locn)
        {
            if (locn is not null)
            {
                foreach (var lb in locn)
                {
                    if (!string.IsNullOrEmpty(lb.Text))
                    {
                        GData.GDeclaration.EListLanguage lang = default(GData.GDeclaration.EListLanguage);
                        if (GGlobal.TryGetG7Lang(lb.LanguageCode, ref lang))
                        {
                            string newLabel = lb.Text;
                            if (priceCategory.DeleteLocalizedLabel(lang, false))
                            {
                                priceCategory.AddNewLocalizedLabel(new GData.GLabelView(newLabel, lang), false);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Replaces the validity label in each mapped language that has non-empty text.
        /// </summary>
        private void LabelValidity(GData.GValidity Validity, InventoryService.LocalizedText[] dtaValidity)
        {
            if (dtaValidity is not null)
            {
                foreach (var lb in dtaValidity)
                {
                    if (!string.IsNullOrEmpty(lb.Text))
                    {
                        GData.GDeclaration.EListLanguage lang = default(GData.GDeclaration.EListLanguage);
                        if (GGlobal.TryGetG7Lang(lb.LanguageCode, ref lang))
                        {
                            string newLabel = lb.Text;
                            if (Validity.DeleteLocalizedLabel(lang, false))
                            {
                                Validity.AddNewLocalizedLabel(new GData.GLabelView(newLabel, lang), false);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Fallback: clears all validity labels and writes the LblNone message in every language
        /// that has one.
        /// </summary>
        private void LabelValidity(GData.GValidity Validity)
        {
            if (Validity.DeleteLocalizedLabels(false))
            {
                foreach (GData.GDeclaration.EListLanguage lang in Enum.GetValues(typeof(GData.GDeclaration.EListLanguage)))
                {
                    var msg = GetMessage(GImporter_Text.LblNone, lang);
                    if (!string.IsNullOrEmpty(msg))
                        Validity.AddNewLocalizedLabel(new GData.GLabelView(msg, lang), false);
                }
            }
        }

        /// <summary>
        /// Returns null both on a null response and on any exception, which is swallowed without
        /// setting an error or raising an event.
        /// </summary>
        private InventoryService.PriceList GetPriceList(string Id)
        {
            var request = new InventoryService.GetPriceListRequest();
            request.PriceListId = Id;
            try
            {
                InventoryService.GetPriceListResponse response = GGlobal.InvServ.GetPriceList(request);
                if (response is not null)
                {
                    return response.PriceList;
                }
            }
            catch (Exception)
            {
            }

            return null;
        }

        /// <summary>
        /// Looks up the GData group whose external reference is built from the contractor Id and
        /// group Id. A null collection means the lookup itself failed and GD.Error is reported. An
        /// empty one reports the not-found message with GroupId as detail. Otherwise the item at
        /// index 1 is returned, even when several groups match.
        /// </summary>
        private GData.GGroup GetGdataGroup(string ContractorId, string GroupId)
        {
            var Groups = GData.GGroup.FindByExternalRef(new GBasic.GBString(GBasic.GGBasic.FormatId(new GBasic.GBString(ContractorId), new GBasic.GBString(GroupId))));
            if (Groups is null)
            {
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.MyGdata.GD.Error.message.Message);
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                return null;
            }
            else if (Groups.Count == 0)
            {
                string message = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNotFountPriceGroup);
                GGlobal.GDTAI.Error.InitWithString(ref message, GBasic.GDeclaration.EErrorLevel.errNormal, GetType().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, GroupId, "", 0, "");
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.GDTAI.Error.message.Message);
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.GDTAI.Error);
                return null;
            }
            else
            {
                return Groups[1];
            }
        }

        /// <summary>
        /// Requests the catalog without the special use case. IncludeSpecialUseCaseSpecified must
        /// be true, or the serializer omits the false value.
        /// </summary>
        private InventoryService.Catalog GetCatalog(string CatalogId)
        {
            InventoryService.GetCatalogResponse response;
            InventoryService.GetCatalogRequest request = new InventoryService.GetCatalogRequest();
            request.CatalogId = CatalogId;
            request.IncludeSpecialUseCase = false;
            request.IncludeSpecialUseCaseSpecified = true;
            try
            {
                response = GGlobal.InvServ.GetCatalog(request);
            }
            catch (Exception ex)
            {
                // A service exception is recorded in GDTAI.Error and sent through
                // MessageEventEvent rather than ErrorEventEvent, then null is returned.
                string message = ex.Message;
                GGlobal.GDTAI.Error.InitWithString(ref message, GBasic.GDeclaration.EErrorLevel.errNormal, GetType().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, "", "", 0, "");
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, ex.ToString());
                if (MessageEventEvent != null)
                    MessageEventEvent(ex.ToString());
                return null;
            }

            return response.Catalog;
        }

        /// <summary>
        /// Asks the service for the gross best price of one unit of prod in the main currency,
        /// ordered now and valid from today. The price comes back through UnitPrice. On false,
        /// UnitPrice is left unchanged.
        /// </summary>
        private bool GetPrice(InventoryService.Product prod, string consumerId, string priceId, ref decimal UnitPrice)
        {
            bool result;
            InventoryService.CalculatePriceRequest request = new InventoryService.CalculatePriceRequest();
            // Consumer and price category are sent only when given, so the service applies its own
            // defaults otherwise.
            if (!string.IsNullOrEmpty(consumerId))
            {
                request.ConsumerCategoryId = consumerId;
            }

            // Enum.Parse runs outside the try block, so a main currency ISO code that is not a
            // CurrencyCodeEnum name throws to the caller instead of returning false.
            request.CurrencyCode = (InventoryService.CurrencyCodeEnum)Enum.Parse(typeof(InventoryService.CurrencyCodeEnum), GGlobal.MyGdata.GD.MainCurrency.CodeIso.Value);
            request.DepotTicket = false;
            // Both dates are sent in UTC, with the Specified flags set so they are serialized.
            request.OrderDate = DateAndTime.Now.ToUniversalTime();
            request.OrderDateSpecified = true;
            if (!string.IsNullOrEmpty(priceId))
            {
                request.PriceCategoryId = priceId;
            }

            request.ProductId = prod.Id;
            request.Quantity = 1UL;
            request.QuantitySpecified = true;
            request.ValidityStart = DateAndTime.Today.ToUniversalTime();
            request.ValidityStartSpecified = true;
            // Any exception from the call or from reading the nested price result returns false.
            try
            {
                InventoryService.CalculatePriceResponse response = GGlobal.InvServ.CalculatePrice(request);
                UnitPrice = response.CalculatedPrice.BestPrice.AmountGross;
                result = true;
            }
            catch (Exception)
            {
                result = false;
            }

            return result;
        }

        /// <summary>
        /// Linear search with a case-sensitive CompareString. It returns the first attribute type
        /// whose Id equals AttTypeId, or null when none does or the catalog has none.
        /// </summary>
        private InventoryService.AttributeType GetAttributeType(InventoryService.Catalog Catalog, string AttTypeId)
        {
            if (Catalog.AttributeTypes is not null)
            {
                foreach (var attType in Catalog.AttributeTypes)
                {
                    if (Operators.CompareString(AttTypeId, attType.Id, false) == 0)
                    {
                        return attType;
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Scans every product's attributes for a variable attribute whose key equals AttributeKey.
        /// It looks up the GData extra info by the external reference built from the catalog Id,
        /// attribute type Id and key. The first lookup with exactly one match is returned. Zero or
        /// several matches move on to later attributes. A failed lookup reports GD.Error and
        /// returns null.
        /// </summary>
        private GData.GMoreInfo GetMoreInfoFromAttributeKey(ContractorCatalogue ContCat, InventoryService.Catalog Cat, string AttributeKey)
        {
            GBasic.GGenericCollection<GData.GMoreInfo> More;
            if (Cat.Products is not null && Cat.Products.Length > 0)
            {
                foreach (var prod in Cat.Products)
                {
                    if (prod.Attributes is not null && prod.Attributes.Length > 0)
                    {
                        foreach (var attI in prod.Attributes)
                        {
                            if (attI.Value.Attribute.IsVariable == true && attI is not null && !string.IsNullOrEmpty(attI.Value.Attribute.Key))
                            {
                                if (attI.Value.Attribute.Key == AttributeKey)
                                {
                                    More = GData.GMoreInfo.FindByExternalRef(DALTALIN.GAccessControlDTA.CreateExternalRefForMoreInfo(ContCat.CatalogId, attI.Value.Attribute.AttributeTypeId, attI.Value.Attribute.Key));
                                    if (More is null)
                                    {
                                        GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.MyGdata.GD.Error.message.Message);
                                        if (ErrorEventEvent != null)
                                            ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                                        return null;
                                    }
                                    else if (More.Count == 1)
                                    {
                                        return More[1];
                                    }
                                }
                            }
                        }
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Returns the first print mask whose Id equals PrintMaskId, case-sensitive, or null.
        /// </summary>
        private InventoryService.PrintMask GetPrintMask(InventoryService.Catalog Catalog, string PrintMaskId)
        {
            if (Catalog.PrintMasks is not null)
            {
                foreach (var elem in Catalog.PrintMasks)
                {
                    if (Operators.CompareString(elem.Id, PrintMaskId, false) == 0)
                    {
                        return elem;
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Finds the GData tax by the external reference built from the catalog Id and TaxId. It
        /// returns true only for exactly one match. Zero or several matches return false with no
        /// event, and Tax keeps its value.
        /// </summary>
        private bool GetTax(ContractorCatalogue ContCat, string TaxId, ref GData.GTax Tax)
        {
            var TaxList = GData.GTax.FindByExternalRef(new GBasic.GBString(GBasic.GGBasic.FormatId(new GBasic.GBString(ContCat.CatalogId), new GBasic.GBString(TaxId))));
            if (TaxList is null)
            {
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.MyGdata.GD.Error.message.Message);
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                return false;
            }
            else if (TaxList.Count == 1)
            {
                Tax = TaxList[1];
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Same lookup pattern for the catalog's main product group, keyed by the catalog Id and
        /// MAINPROD. It returns true only when exactly one group matches.
        /// </summary>
        private bool GetMainProductGroup(ContractorCatalogue ContCat, ref GData.GGroup group)
        {
            var GroupList = GData.GGroup.FindByExternalRef(new GBasic.GBString(GBasic.GGBasic.FormatId(new GBasic.GBString(ContCat.CatalogId), new GBasic.GBString(MAINPROD))));
            if (GroupList is null)
            {
                GGlobal.Trace.Print(GBasicCS.TraceLevel.TraceError, GGlobal.MyGdata.GD.Error.message.Message);
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                return false;
            }
            else if (GroupList.Count == 1)
            {
                group = GroupList[1];
                return true;
            }
            else
            {
                return false;
            }
        }
    }
}
