/*
 * Turns one inventory-service product into the list of ticket records (DTicket) to import, or an
 * empty list when the import of that product has to be cancelled. It first resolves one product
 * type from the product's category, its default category or its own id. It then builds one draft
 * ticket per matching customer type and resolves one validity and a support medium, which it
 * stamps onto every draft. Next it clones each draft once per resolved price group. When
 * PersistanceDone is set, it links the results to price-category or main-product groups and to a
 * company-level group chosen by product kind. Failures are reported through the error and message
 * events, the trace, and in most cases ErrCpt.
 */
using System;
using GData;
using GBasic;
using DALTALIN;
using GSDControl;
using GBasicCS;
using GDevice;

namespace GarsaRen
{
    public partial class GImporter
    {
        /// <summary>
        /// Builds the ticket records for Prod in the context of ContCat and cat. PersistanceDone
        /// gates every Group.LinkTicket call, so with false the records are built, priced and given
        /// attributes and linked items, but not attached to any group. Any failing lookup returns a
        /// new empty collection instead of a partial result. An empty return therefore means either
        /// "nothing to import" (no consumer passed the checks, or no price category resolved) or
        /// "cancelled", and only ErrCpt or the events tell the two apart.
        /// </summary>
        private GGenericCollection<DTicket> MakeTicketCodes(ContractorCatalogue ContCat, DALTALIN.InventoryService.Catalog cat, DALTALIN.InventoryService.Product Prod, bool PersistanceDone)
        {
            // Result handed back at the end; it stays empty unless every step through the final
            // group lookup succeeds.
            GGenericCollection<DTicket> TicketCodesOut = new GGenericCollection<DTicket>();
            // One draft per accepted customer type, without a price group yet; these drafts get
            // their code, validity and support filled in before being cloned.
            GGenericCollection<DTicket> TicketCodesCreated = new GGenericCollection<DTicket>();
            // Clones of the drafts, one per draft and resolved price group. With 2 customer types
            // and 3 known price categories this ends with 6 records.
            GGenericCollection<DTicket> TicketCodesFilled = new GGenericCollection<DTicket>();
            DTicket TicketCodeDTA;
            // Reused for every external-reference lookup below. After the validity step it still
            // holds the validity reference, and that value is later copied into each ticket's
            // Validity_ExternalRef.
            GBString StrFormatedId = new GBString();
            GProductType ProdType;
            GGenericCollection<GProductType> ProdTypes = new GGenericCollection<GProductType>();
            String sError = string.Empty;
            string sMessage;
            GCustomerType CustomerType;
            GGenericCollection<GCustomerType> CustomerTypes;
            GValidity Validity;
            GGenericCollection<GValidity> Validities;
            // MerchVal marks that the validity came from the merchandise branch, which makes the
            // tickets non-printable. IsMerchandize is first the additional-only flag and later the
            // group-kind flag.
            bool MerchVal = false;
            bool IsMerchandize = false;
            GSupport Support;
            GPriceGroup PriceGroup;
            GGenericCollection<GPriceGroup> PriceGroups;
            GGroup Group;
            bool IsPaperTicket;
            bool IsPackage;
            string GroupCode;

            // A category id is only honoured for ticket and package products; merchandise products
            // always fall through to the branch that keys on their own id, even when they have a
            // category.
            if (!string.IsNullOrEmpty(Prod.ProductCategoryId)
                && (Prod is DALTALIN.InventoryService.TicketProduct || Prod is DALTALIN.InventoryService.PackageProduct))
            {
                // External references in this import are the catalog id combined with an item id
                // by FormatId; the same pattern is used for customer types, validities, price
                // groups and media below.
                StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(Prod.ProductCategoryId)));
                ProdTypes = GProductType.FindByExternalRef(StrFormatedId);
            }
            else
            {
                // Without a usable category, ticket products use the DEFPROCAT product type of
                // this catalog.
                if (Prod is DALTALIN.InventoryService.TicketProduct)
                {
                    StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(DEFPROCAT)));
                }
                else if (Prod is DALTALIN.InventoryService.PackageProduct)
                {
                    // Packages must pass CheckPackage before they fall back to DEFPROCAT. A
                    // rejected package is reported to both the error and the message handlers.
                    if (!CheckPackage(ContCat, cat, (DALTALIN.InventoryService.PackageProduct)Prod, true))
                    {
                        sError = "Package rejected by conformity check : " + GetLocText(Prod.Name);
                        GGlobal.GDTAI.Error.InitWithString(ref sError, GBasic.GDeclaration.EErrorLevel.elWarning, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                        if (ErrorEventEvent != null)
                        {
                            ErrorEventEvent(GGlobal.GDTAI.Error);
                        }
                        GGlobal.Trace.Print(TraceLevel.tlCritical, sError);
                        if (MessageEventEvent != null)
                        {
                            MessageEventEvent(sError);
                        }
                        // critical error
                        ErrCpt++;

                        // cancel import
                        return new GGenericCollection<DTicket>();
                    }

                    StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(DEFPROCAT)));
                }
                else if (Prod is DALTALIN.InventoryService.MerchandizeProduct)
                {
                    // Merchandise products are mapped one to one: their product type reference is
                    // built from the product's own id.
                    StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(Prod.Id)));
                }
                else
                {
                    // Any other product class is reported with its runtime type name and cancels
                    // this product.
                    sError = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrUnmanagedDataType) + " (" + Prod.GetType().FullName + ") : " + GetLocText(Prod.Name);
                    GGlobal.GDTAI.Error.InitWithString(ref sError, GBasic.GDeclaration.EErrorLevel.elWarning, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                    if (ErrorEventEvent != null)
                    {
                        ErrorEventEvent(GGlobal.GDTAI.Error);
                    }
                    GGlobal.Trace.Print(TraceLevel.tlCritical, sError);
                    if (MessageEventEvent != null)
                    {
                        MessageEventEvent(sError);
                    }
                    // critical error
                    ErrCpt++;

                    // cancel import
                    return new GGenericCollection<DTicket>();
                }

                // The lookup is shared by the three typed fallbacks; the unmanaged case has
                // already returned.
                ProdTypes = GProductType.FindByExternalRef(StrFormatedId);
            }

            // A null collection means the lookup itself failed. The reason is read from the data
            // layer's error object rather than built here, and this path does not increment
            // ErrCpt.
            if (ProdTypes == null)
            {
                // critical error
                GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.MyGdata.GD.Error.message.Message);
                if (ErrorEventEvent != null)
                    ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                return new GGenericCollection<DTicket>();
            }
            else
            {
                // Both zero and several matches are rejected: a ticket must be tied to exactly one
                // product type.
                if (ProdTypes.Count != 1)
                {
                    // no unambiguous DTA Product type for the DTP product
                    sMessage = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNotFountProductType);
                    GGlobal.GDTAI.Error.InitWithString(ref sMessage, GBasic.GDeclaration.EErrorLevel.elCritical, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                    GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.GDTAI.Error.message.Message);
                    if (ErrorEventEvent != null)
                    {
                        ErrorEventEvent(GGlobal.GDTAI.Error);
                    }

                    // critical error
                    ErrCpt++;

                    // cancel import
                    return new GGenericCollection<DTicket>();
                }

                // Takes the single matching product type, at the index this code uses for the
                // first entry of every collection.
                ProdType = ProdTypes[1];

                CustomerType = new GCustomerType();
                CustomerTypes = new GGenericCollection<GCustomerType>();

                // With explicit consumer categories, each one may produce a draft ticket. Without
                // them, a single draft is built for the CONSCAT customer type in the else branch.
                if (Prod.ConsumerCategoryIds != null && Prod.ConsumerCategoryIds.Length > 0)
                {
                    foreach(string consumer in Prod.ConsumerCategoryIds)
                    {
                        // Reset per consumer so that one category's price map never counts for the
                        // next.
                        bool PriceMapFound = false;
                        //si la categorie existe dans le catalogue, on cree
                        if (GetConsumer(cat, consumer) != null)
                        {
                            // A product without price maps is skipped for this consumer with a
                            // message only; the loop goes on and ErrCpt is untouched.
                            if (Prod.PriceMaps == null)
                            {
                                string err = string.Format("Product <{0}> has no PriceMap", GetLocText(Prod.Name));
                                GGlobal.Trace.Print(TraceLevel.tlCritical, err);
                                if (MessageEventEvent != null)
                                    MessageEventEvent(err);
                                continue;
                            }

                            //on verifie si la categorie comporte au moins un pricemap
                            foreach (DALTALIN.InventoryService.PriceMap m in Prod.PriceMaps)
                            {
                                // A price map with an empty consumer category applies to every
                                // consumer. So a product with one such map accepts all consumer
                                // categories found in the catalog.
                                if (string.IsNullOrEmpty(m.ConsumerCategoryId) || m.ConsumerCategoryId == consumer)
                                {
                                    PriceMapFound = true;
                                    break;
                                }
                            }

                            // Consumers that are missing from the catalog or have no applicable
                            // price map produce no draft and no error.
                            if (PriceMapFound)
                            {
                                // Unlike the other lookups, the consumer's reference is built from
                                // the raw consumer id, and that same raw id is stored on the
                                // ticket as Consumer_ExternalRef.
                                StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(consumer)));
                                CustomerTypes = GCustomerType.FindByExternalRef(StrFormatedId);

                                if (CustomerTypes == null)
                                {
                                    // critical error
                                    GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.MyGdata.GD.Error.message.Message);
                                    if (ErrorEventEvent != null)
                                        ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                                    ErrCpt++;

                                    // cancel import
                                    return new GGenericCollection<DTicket>();
                                }
                                else
                                {
                                    TicketCodeDTA = new DTicket();

                                    // The consumer exists in the catalog but has no imported
                                    // customer type, which cancels the whole product, not only
                                    // this consumer.
                                    if (CustomerTypes.Count == 0)
                                    {
                                        // no DTA customer type found
                                        sMessage = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNotFountConsumer);
                                        GGlobal.GDTAI.Error.InitWithString(ref sMessage, GBasic.GDeclaration.EErrorLevel.elCritical, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                                        GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.GDTAI.Error.message.Message);
                                        if (ErrorEventEvent != null)
                                        {
                                            ErrorEventEvent(GGlobal.GDTAI.Error);
                                        }

                                        // critical error
                                        ErrCpt++;

                                        // cancel import
                                        return new GGenericCollection<DTicket>();
                                    }

                                    // If several customer types share the reference, the first one
                                    // is taken without complaint, unlike the product-type and
                                    // validity checks.
                                    CustomerType = CustomerTypes[1];

                                    // Provisional code made by concatenating the product type code
                                    // and the customer type code. It is replaced by the
                                    // generator's code once the validity is known.
                                    TicketCodeDTA.Code.Value = ProdType.Code.Value + CustomerType.Code.Value;
                                    TicketCodeDTA.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
                                    TicketCodeDTA.CustomerType_Code.Value = CustomerType.Code.Value;
                                    // Keeps the consumer id so the additional-product matching
                                    // further down can compare against it.
                                    TicketCodeDTA.Consumer_ExternalRef = consumer;
                                    TicketCodeDTA.CustomerType_CompanyCode.Value = CustomerType.CompanyCode.Value;
                                    TicketCodeDTA.ProductType_Code.Value = ProdType.Code.Value;
                                    TicketCodeDTA.ProductType_CompanyCode.Value = ProdType.CompanyCode.Value;
                                    TicketCodeDTA.Product_ExternalRef = ProdType.ExternalRef.Value;

                                    // The three nulls leave the collection's optional Add
                                    // arguments unset, as in every Add in this method.
                                    TicketCodesCreated.Add(TicketCodeDTA, null, null, null);
                                }
                            }
                        }
                    }
                }
                else
                {
                    // Products without consumer categories all share the catalog's CONSCAT
                    // customer type.
                    StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(CONSCAT)));
                    CustomerTypes = GCustomerType.FindByExternalRef(StrFormatedId);

                    if (CustomerTypes == null)
                    {
                        // critical error
                        GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.MyGdata.GD.Error.message.Message);
                        if (ErrorEventEvent != null)
                            ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                        ErrCpt++;

                        // cancel import
                        return new GGenericCollection<DTicket>();
                    }

                    if (CustomerTypes.Count == 0)
                    {
                        // The missing CONSCAT customer type is created on demand and looked up
                        // again. If creation fails, the count check below reports it as not found.
                        if (CreateCustomerType(ContCat))
                        {
                            CustomerTypes = GCustomerType.FindByExternalRef(StrFormatedId);
                        }
                    }
                    
                    if (CustomerTypes.Count == 0)
                    {
                        // no DTA customer type found
                        sMessage = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNotFountConsumer);
                        GGlobal.GDTAI.Error.InitWithString(ref sMessage, GBasic.GDeclaration.EErrorLevel.elCritical, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                        GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.GDTAI.Error.message.Message);
                        if (ErrorEventEvent != null)
                        {
                            ErrorEventEvent(GGlobal.GDTAI.Error);
                        }

                        // critical error
                        ErrCpt++;

                        // cancel import
                        return new GGenericCollection<DTicket>();
                    }

                    CustomerType = CustomerTypes[1];

                    TicketCodeDTA = new DTicket();
                    TicketCodeDTA.Code.Value = ProdType.Code.Value + CustomerType.Code.Value;
                    TicketCodeDTA.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
                    TicketCodeDTA.CustomerType_Code.Value = CustomerType.Code.Value;
                    // Stores the CONSCAT constant rather than a consumer id, so additional-product
                    // maps with a consumer category only match if that category is a suffix of
                    // CONSCAT.
                    TicketCodeDTA.Consumer_ExternalRef = CONSCAT;
                    TicketCodeDTA.CustomerType_CompanyCode.Value = CustomerType.CompanyCode.Value;
                    TicketCodeDTA.ProductType_Code.Value = ProdType.Code.Value;
                    TicketCodeDTA.ProductType_CompanyCode.Value = ProdType.CompanyCode.Value;
                    TicketCodeDTA.Product_ExternalRef = ProdType.ExternalRef.Value;
                    TicketCodesCreated.Add(TicketCodeDTA, null, null, null);        
                }

                // Reset before the product-kind branches because each branch sets only the values
                // it needs.
                Validities = null;
                MerchVal = false;
                IsMerchandize = false;
                if (Prod is DALTALIN.InventoryService.MerchandizeProduct)
                {
                    // Only merchandise can be additional-only. That flag later skips
                    // price-category pricing and group linking.
                    IsMerchandize = Prod.IsAdditionalProductOnly;
                }
                // Null means "use DefaultSupport", applied after the validity is confirmed.
                Support = null;

                if (Prod is DALTALIN.InventoryService.TicketProduct)
                {
                    DALTALIN.InventoryService.TicketProduct p = (DALTALIN.InventoryService.TicketProduct)Prod;
                    // A ticket with no ValidityCategoryId leaves Validities null, which is
                    // rejected just below. Note that the validity is looked up by the product's
                    // own id, not by the category id.
                    if (!string.IsNullOrEmpty(p.ValidityCategoryId))
                    {
                        StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(p.Id)));
                        Validities = GValidity.FindByExternalRef(StrFormatedId);
                    }

                    // The media reference goes into its own variable, so StrFormatedId keeps the
                    // validity reference. When no medium is given or GetMedium finds none, the
                    // default support is used.
                    if (!string.IsNullOrEmpty(p.DefaultTicketMediaId))
                    {
                        GBString MediaFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(p.DefaultTicketMediaId)));
                        Support = GetMedium(MediaFormatedId);
                    }
                }
                else if (Prod is DALTALIN.InventoryService.PackageProduct)
                {
                    // Packages always look up a validity keyed on the package id, with no
                    // precondition.
                    StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(Prod.Id)));
                    Validities = GValidity.FindByExternalRef(StrFormatedId);
                }
                else
                {
                    // Only merchandise reaches this branch, since unmanaged types returned
                    // earlier. These tickets get the shared VALFORMERC validity and are marked
                    // non-printable later.
                    MerchVal = true;
                    StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(VALFORMERC)));
                    Validities = GValidity.FindByExternalRef(StrFormatedId);
                    if (Validities == null)
                    {
                        // critical error
                        GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.MyGdata.GD.Error.message.Message);
                        if (ErrorEventEvent != null)
                            ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                        ErrCpt++;

                        // cancel import
                        return new GGenericCollection<DTicket>();
                    }


                    // As with CONSCAT, a missing merchandise validity is created and then fetched
                    // again. The empty string is passed through to CreateValidityForMerchandize as
                    // given.
                    if (Validities.Count == 0)
                    {
                        if (CreateValidityForMerchandize(ContCat, ""))
                        {
                            Validities = GValidity.FindByExternalRef(StrFormatedId);
                        }
                    }
                    else if (Validities.Count == 1)
                    {
                        // This early assignment is overwritten by the common assignment after the
                        // count check below.
                        Validity = Validities[1];
                    }
                }


                // Reached mainly by ticket products without a validity category; the product name
                // is appended to the trace so it can be found.
                if (Validities == null)
                {
                    // critical error
                    sMessage = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrTicketWitoutValidity);
                    GGlobal.GDTAI.Error.InitWithString(ref sMessage, GBasic.GDeclaration.EErrorLevel.elCritical, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                    GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.GDTAI.Error.message.Message + " (" + GetLocText(Prod.Name) + ")");
                    if (ErrorEventEvent != null)
                    {
                        ErrorEventEvent(GGlobal.GDTAI.Error);
                    }
                    // critical error
                    ErrCpt++;

                    return new GGenericCollection<DTicket>();
                }
                else
                {
                    // Zero or several validities both cancel the product: every ticket must carry
                    // exactly one validity.
                    if (Validities.Count != 1)
                    {
                        // critical error
                        sMessage = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNotFountValidity);
                        GGlobal.GDTAI.Error.InitWithString(ref sMessage, GBasic.GDeclaration.EErrorLevel.elCritical, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                        GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.GDTAI.Error.message.Message );
                        if (ErrorEventEvent != null)
                        {
                            ErrorEventEvent(GGlobal.GDTAI.Error);
                        }
                        // critical error
                        ErrCpt++;

                        return new GGenericCollection<DTicket>();
                    }
                    else
                    {
                        Validity = Validities[1];
                        // DefaultSupport covers packages, merchandise and tickets without a known
                        // medium. Merchandise tickets never read it because MerchVal skips the
                        // support fields.
                        if(Support == null)
                            Support = DefaultSupport;

                        // Every draft shares the same validity, support and validity reference;
                        // only the product and customer type codes differ.
                        foreach (DTicket T in TicketCodesCreated)
                        {
                            sError = "";
                            // Loads the draft's codes into the ProdType and CustomerType objects
                            // that were fetched above, so the generator sees the right pair for
                            // each draft. This mutates those in-memory objects, and the change
                            // outlives this loop.
                            ProdType.CompanyCode.Value = T.ProductType_CompanyCode.Value;
                            ProdType.Code.Value = T.ProductType_Code.Value;
                            CustomerType.CompanyCode.Value = T.CustomerType_CompanyCode.Value;
                            CustomerType.Code.Value = T.CustomerType_Code.Value;
                            // On success the generator returns the new ticket code through the ref
                            // string, which is why sError is cleared before each call and then
                            // copied to T.Code.
                            if(GCodeGenerator.GetTicketCode(GGlobal.GDTAI.Company, ProdType, CustomerType, Validity, ref sError))
                            {
                                T.Code.Value = sError;
                            }
                            else
                            {
                                // On failure the message comes from the global error object, which
                                // the generator is expected to have filled.
                                GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.GDTAI.Error.message.Message);
                                if(ErrorEventEvent != null)
                                {
                                    ErrorEventEvent(GGlobal.GDTAI.Error);
                                }
                                // critical error
                                ErrCpt++;

                                // annulation du traitement
                                return new GGenericCollection<DTicket>();
                            }

                            // The validity reference string built by whichever branch resolved the
                            // validity.
                            T.Validity_ExternalRef = StrFormatedId.Value;
                            T.Unit_Code.Value = Validity.Code.Value;
                            T.Unit_CompanyCode.Value = Validity.CompanyCode.Value;
                            // Min and max units are both set to the validity's usage count,
                            // narrowed to short.
                            T.MinUnit = (short)Validity.Usage;
                            T.MaxUnit = (short)Validity.Usage;
                            // Merchandise validity means no support medium and no printing; every
                            // other ticket gets the support medium and is printable.
                            if (MerchVal)
                            {
                                T.Printable.Value = false;
                            }
                            else
                            {
                                T.Support_Code.Value = Support.Code.Value;
                                T.Support_CompanyCode.Value = Support.CompanyCode.Value;
                                T.Printable.Value = true;
                            }
                        }
                        
                        // Defaults that are replaced in each branch below; Group is also passed by
                        // reference to GetMainProductGroup.
                        PriceGroup = new GPriceGroup();
                        PriceGroups = new GGenericCollection<GPriceGroup>();
                        Group = new GGroup();

                        // Regular products are priced per price category. Additional-only
                        // merchandise gets the company's own price group instead.
                        if (!IsMerchandize)
                        {
                            if (Prod.PriceCategoryIds != null && Prod.PriceCategoryIds.Length > 0)
                            {
                                foreach (string priceid in Prod.PriceCategoryIds)
                                {
                                    // Price categories unknown to the catalog are skipped
                                    // silently, so a product whose categories are all unknown ends
                                    // with no records.
                                    if (GetPriceCategory(cat, priceid) != null)
                                    {
                                        StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(priceid)));
                                        PriceGroups = GPriceGroup.FindByExternalRef(StrFormatedId);
                                        if (PriceGroups == null)
                                        {
                                            // critical error
                                            GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.MyGdata.GD.Error.message.Message);
                                            if (ErrorEventEvent != null)
                                                ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                                            ErrCpt++;

                                            // cancel import
                                            return new GGenericCollection<DTicket>();
                                        }
                                        else
                                        {
                                            if (PriceGroups.Count == 0)
                                            {
                                                // no PriceGroup found
                                                sMessage = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNotFountPriceGroup);
                                                GGlobal.GDTAI.Error.InitWithString(ref sMessage, GBasic.GDeclaration.EErrorLevel.elCritical, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                                                GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.GDTAI.Error.message.Message);
                                                if (ErrorEventEvent != null)
                                                {
                                                    ErrorEventEvent(GGlobal.GDTAI.Error);
                                                }

                                                // critical error
                                                ErrCpt++;
                                                return new GGenericCollection<DTicket>();
                                            }

                                            // Each accepted category multiplies the drafts: every
                                            // draft is cloned with this category's price group and
                                            // the raw price id. The drafts themselves never enter
                                            // the result.
                                            PriceGroup = PriceGroups[1];
                                            foreach (DTicket T in TicketCodesCreated)
                                            {
                                                DTicket G = T.Clone();
                                                G.PriceGroup_Code = PriceGroup.Code.Value;
                                                G.PriceGroup_CompanyCode = PriceGroup.CompanyCode.Value;
                                                G.PriceGroup_ExternalRef = priceid;
                                                TicketCodesFilled.Add(G, null, null, null);
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                // With no price categories, the single DEFPRICAT price group
                                // prices every draft.
                                StrFormatedId = new GBString(GBasic.GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(DEFPRICAT)));
                                PriceGroups = GPriceGroup.FindByExternalRef(StrFormatedId);
                                if (PriceGroups == null)
                                {
                                    // critical error
                                    GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.MyGdata.GD.Error.message.Message);
                                    if (ErrorEventEvent != null)
                                        ErrorEventEvent(GGlobal.MyGdata.GD.Error);
                                    ErrCpt++;

                                    // cancel import
                                    return new GGenericCollection<DTicket>();
                                }
                                else
                                {
                                    if (PriceGroups.Count == 0)
                                    {
                                        // no PriceGroup found
                                        sMessage = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.ErrNotFountPriceGroup);
                                        GGlobal.GDTAI.Error.InitWithString(ref sMessage, GBasic.GDeclaration.EErrorLevel.elCritical, GetType().Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, GetLocText(Prod.Name), "", 0, "");
                                        GGlobal.Trace.Print(TraceLevel.tlCritical, GGlobal.GDTAI.Error.message.Message);
                                        if (ErrorEventEvent != null)
                                        {
                                            ErrorEventEvent(GGlobal.GDTAI.Error);
                                        }


                                        // critical error
                                        ErrCpt++;
                                        return new GGenericCollection<DTicket>();
                                    }

                                    PriceGroup = PriceGroups[1];
                                    foreach (DTicket T in TicketCodesCreated)
                                    {
                                        DTicket G = T.Clone();
                                        G.PriceGroup_Code = PriceGroup.Code.Value;
                                        G.PriceGroup_CompanyCode = PriceGroup.CompanyCode.Value;
                                        // The DEFPRICAT constant is stored as the price reference,
                                        // so additional-product maps match it by suffix.
                                        G.PriceGroup_ExternalRef = DEFPRICAT;
                                        TicketCodesFilled.Add(G, null, null, null);
                                    }
                                }
                            }
                        }
                        else
                        {
                            // The main product group only gates this branch here; the price group
                            // is the one the company record names. If GetMainProductGroup fails,
                            // no records are cloned and the result stays empty.
                            if (GetMainProductGroup(ContCat, ref Group))
                            {
                                GGlobal.MyGdata.GD.FindPriceGroup(GGlobal.GDTAI.Company.PriceGroup_CompanyCode, GGlobal.GDTAI.Company.PriceGroup_Code, ref PriceGroup);
                                foreach (DTicket T in TicketCodesCreated)
                                {
                                    DTicket G = T.Clone();
                                    G.PriceGroup_Code = PriceGroup.Code.Value;
                                    G.PriceGroup_CompanyCode = PriceGroup.CompanyCode.Value;
                                    // Empty price reference, so only additional-product maps
                                    // without a price category could match these records.
                                    G.PriceGroup_ExternalRef = String.Empty;
                                    TicketCodesFilled.Add(G, null, null, null);
                                }
                            }
                        }

                        // Links to price-category groups only for persisted, active,
                        // non-additional-only products. The single & here evaluates both operands
                        // but gives the same result as &&.
                        if (PersistanceDone && Prod.Active & !IsMerchandize)
                        {
                            if (Prod.PriceCategoryIds != null && Prod.PriceCategoryIds.Length > 0)
                            {
                                foreach (string priceid in Prod.PriceCategoryIds)
                                {
                                    {
                                        if (GetPriceCategory(cat, priceid) != null)
                                        {
                                            // Each known price category maps to its own group.
                                            // Every record is linked to it, not just the records
                                            // priced with that category.
                                            Group = GetGdataGroup(ContCat.CatalogId, priceid);
                                            // A missing group cancels the product here without
                                            // raising an event or incrementing ErrCpt.
                                            if (Group == null)
                                            {
                                                // critical error
                                                return new GGenericCollection<DTicket>();
                                            }
                                            else
                                            {
                                                foreach (DTicket T in TicketCodesFilled)
                                                {
                                                    Group.LinkTicket(T, false);
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                            else
                            {
                                // Products without price categories are linked to the catalog's
                                // main product group when one is found.
                                if (GetMainProductGroup(ContCat, ref Group))
                                {
                                    foreach (DTicket T in TicketCodesFilled)
                                    {
                                        Group.LinkTicket(T, false);
                                    }
                                }
                            }
                        }

                        // Runs on the priced records whether or not PersistanceDone is set.
                        AttributeManager(ContCat.CatalogId, Prod, TicketCodesFilled);

                        if (Prod is DALTALIN.InventoryService.TicketProduct)
                        {
                            DALTALIN.InventoryService.TicketProduct product = (DALTALIN.InventoryService.TicketProduct)Prod;

                            // Only ticket products carry additional product items. Each map entry
                            // is checked against every record and may filter by consumer category,
                            // price category, both or neither.
                            if (product.AdditionalProductItems != null
                                && product.AdditionalProductItems.Length > 0)
                            {
                                foreach (DALTALIN.InventoryService.AdditionalProductItemMapItem map in product.AdditionalProductItems)
                                {
                                    // A map key with an empty category matches any record. A set
                                    // category matches when the record's stored reference ends
                                    // with it: raw consumer or price ids match exactly, while
                                    // CONSCAT or DEFPRICAT match only if they end with it.
                                    foreach (DTicket T in TicketCodesFilled)
                                    {
                                        // il faut matcher soit la cat client si elle est settee, ou pas matcher la catcli si elle est null dans le map
                                        if (string.IsNullOrEmpty(map.Key.ConsumerCategoryId) || T.Consumer_ExternalRef.EndsWith(map.Key.ConsumerCategoryId))
                                        {
                                            // il faut matcher soit cat prix si set, ou pas matcher la cat prix si null dans map
                                            if (string.IsNullOrEmpty(map.Key.PriceCategoryId) || T.PriceGroup_ExternalRef.EndsWith(map.Key.PriceCategoryId))
                                            {
                                                T.LinkedTickets.Add(map.Value.AdditionalProductItem, null, null, null);
                                            }
                                        }
                                    }
                                }
                            }
                        }

                        // IsMerchandize is reused here with a new meaning: every product that is
                        // not a ticket product counts as merchandise for group selection, until
                        // the package check below corrects it.
                        IsPaperTicket = false;
                        IsPackage = false;
                        IsMerchandize = true;
                        if (Prod is DALTALIN.InventoryService.TicketProduct)
                        {
                            IsMerchandize = false;
                        }
                        // When attributes exist, only the PaperTicket or NoCoding keys make a
                        // paper ticket, and the Coding flag is not consulted even for ticket
                        // products.
                        if (Prod.Attributes != null && Prod.Attributes.Length > 0)
                        {
                            foreach (DALTALIN.InventoryService.AttributeMapItem a in Prod.Attributes)
                            {
                                if (a.Value.Attribute.Key == "PaperTicket" || a.Value.Attribute.Key == "NoCoding")
                                {
                                    IsPaperTicket = true;
                                    break;
                                }
                            }
                        }
                        else if (Prod is DALTALIN.InventoryService.TicketProduct)
                        {
                            // Without attributes, a ticket product whose Coding flag is false is
                            // treated as a paper ticket.
                            if (!((DALTALIN.InventoryService.TicketProduct)Prod).Coding)
                            {
                                IsPaperTicket = true;
                            }
                        }

                        // Packages are taken out of the merchandise kind so they can reach the
                        // package group.
                        if (Prod is DALTALIN.InventoryService.PackageProduct)
                        {
                            IsPackage = true;
                            IsMerchandize = false;
                        }

                        // The first matching kind wins: merchandise, then paper ticket, then
                        // package, then controlled. A package with a PaperTicket or NoCoding
                        // attribute therefore goes to the paper-ticket group.
                        if (IsMerchandize)
                        {
                            GroupCode = DALTALIN.GAccessControlDTA.Merchandize_Group;
                        }
                        else if (IsPaperTicket)
                        {
                            GroupCode = DALTALIN.GAccessControlDTA.PaperTicket_Group;
                        }
                        else if (IsPackage)
                        {
                            GroupCode = DALTALIN.GAccessControlDTA.Package_Group;
                        }
                        else
                        {
                            GroupCode = DALTALIN.GAccessControlDTA.Controlled_Group;
                        }

                        // This group is keyed by the company code, not the catalog id, so all
                        // catalogs share the same kind groups.
                        Group = GetGdataGroup(GGlobal.GDTAI.Company.Code.Value, GroupCode);
                        // A missing kind group cancels the product even when PersistanceDone is
                        // false and nothing would be linked.
                        if (Group == null)
                        {
                            //Critical error
                            GGlobal.Trace.Print(TraceLevel.tlCritical, "no group: " + GroupCode);
                            ErrCpt++;

                            // Fin de traitement
                            return new GGenericCollection<DTicket>();
                        }
                        else
                        {
                            // Linking is the only step that depends on persistence; the records
                            // are returned either way.
                            if (PersistanceDone)
                            {
                                foreach (DTicket T in TicketCodesFilled)
                                {
                                    Group.LinkTicket(T, false);
                                }
                            }

                            // The result is the priced collection itself, not a copy.
                            TicketCodesOut = TicketCodesFilled;
                        }
                    }
                }
            }

            // Reached by every path that did not return early; TicketCodesOut is empty unless the
            // final group lookup succeeded.
            return TicketCodesOut;
        }
    }
}
