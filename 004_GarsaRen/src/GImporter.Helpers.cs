namespace GarsaRen
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using DALTALIN.InventoryService;
    using GBasic;

    /// <summary>
    /// The importer's look-ups in the catalogue, the expansion of time series into periods, and the
    /// model rows made once per catalogue (customer type for all consumers, validity of merchandise).
    /// </summary>
    public partial class GImporter
    {
        /// <summary>The text in braces after a blank, to tell labels apart.</summary>
        private string GetBracedText(string text)
        {
            return " (" + text + ")";
        }

        private TimePeriod GetTimePeriod(Catalog Cat, string Id)
        {
            return Cat.TimePeriods == null ? null : Cat.TimePeriods.FirstOrDefault(t => t.Id == Id);
        }

        private Category GetConsumer(Catalog Cat, string Id)
        {
            return Cat.ConsumerCategories == null ? null : Cat.ConsumerCategories.FirstOrDefault(c => c.Id == Id);
        }

        private Category GetPriceCategory(Catalog Cat, string Id)
        {
            return Cat.PriceCategories == null ? null : Cat.PriceCategories.FirstOrDefault(c => c.Id == Id);
        }

        /// <summary>The periods in which the catalogue's products may be sold (their issue validity periods), by id.</summary>
        private Dictionary<string, TimePeriod> GetValidityPeriodList(Catalog Cat)
        {
            var slots = new Dictionary<string, TimePeriod>();
            if (Cat.Products == null) return slots;
            foreach (var prod in Cat.Products.OfType<MerchandizeProduct>())
            {
                if (string.IsNullOrEmpty(prod.IssueValidityPeriodId) || slots.ContainsKey(prod.IssueValidityPeriodId)) continue;
                TimePeriod tp = GetTimePeriod(Cat, prod.IssueValidityPeriodId);
                if (tp != null) slots.Add(tp.Id, tp);
            }
            return slots;
        }

        /// <summary>The days of the week a weekday series leaves out (true).</summary>
        private Dictionary<DayOfWeek, bool> GetForbidenDay(WeekdayTimePeriodSeries Series)
        {
            var forbiden = new Dictionary<DayOfWeek, bool>();
            foreach (DayOfWeek d in Enum.GetValues(typeof(DayOfWeek)))
                forbiden[d] = Series.Weekdays == null || !Series.Weekdays.Any(w => w.ToString() == d.ToString());
            return forbiden;
        }

        /// <summary>
        /// One period for each run of following days of the series that are not forbidden, from the
        /// start time of its first day to the end time of its last day, in the series' window.
        /// </summary>
        private List<TmpPeriod> MakePeriodsFromTimeSeries(TimePeriodSeriesBase Series, Dictionary<DayOfWeek, bool> Forbiden)
        {
            var periods = new List<TmpPeriod>();
            TmpPeriod run = null;
            for (DateTime day = Series.ValidFrom.Date; day <= Series.ValidTo.Date; day = day.AddDays(1))
            {
                bool no;
                if (Forbiden.TryGetValue(day.DayOfWeek, out no) && no)
                {
                    run = null;
                    continue;
                }
                DateTime end = Series.EndTime.TimeOfDay == TimeSpan.Zero ? day.AddDays(1) : day + Series.EndTime.TimeOfDay;
                if (run == null)
                {
                    run = new TmpPeriod { ValidFrom = Series.ValidFrom, ValidTo = Series.ValidTo };
                    run.StartDate.Value = day + Series.StartTime.TimeOfDay;
                    periods.Add(run);
                }
                run.EndDate.Value = end;
            }
            return periods;
        }

        /// <summary>The union of two period lists: in date order, overlapping or touching periods joined.</summary>
        private List<TmpPeriod> MergePeriodOr(List<TmpPeriod> lst, List<TmpPeriod> lst2)
        {
            var merged = new List<TmpPeriod>();
            foreach (TmpPeriod p in lst.Concat(lst2).OrderBy(p => p.StartDate.Value))
            {
                TmpPeriod last = merged.Count > 0 ? merged[merged.Count - 1] : null;
                if (last != null && p.StartDate.Value <= last.EndDate.Value)
                {
                    if (p.EndDate.Value > last.EndDate.Value) last.EndDate.Value = p.EndDate.Value;
                    continue;
                }
                var copy = new TmpPeriod { ValidFrom = p.ValidFrom, ValidTo = p.ValidTo };
                copy.StartDate.Value = p.StartDate.Value;
                copy.EndDate.Value = p.EndDate.Value;
                merged.Add(copy);
            }
            return merged;
        }

        /// <summary>A package conforms when it has items and each names a product of the catalogue.</summary>
        private bool CheckPackage(ContractorCatalogue ContCat, Catalog Cat, PackageProduct Package, bool WithMessage)
        {
            var known = (Cat.Products ?? new Product[0]).Concat(Cat.ReferencedProducts ?? new Product[0]).Select(p => p.Id);
            string missing = Package.PackageItems == null || Package.PackageItems.Length == 0 ? "-"
                : Package.PackageItems.Select(i => i.ProductId).FirstOrDefault(id => !known.Contains(id));
            if (missing == null) return true;
            if (WithMessage && MessageEventEvent != null) MessageEventEvent(GetLocText(Package.Name) + ": " + missing);
            return false;
        }

        /// <summary>The customer type of the products that name no consumer category.</summary>
        private bool CreateCustomerType(ContractorCatalogue ContCat)
        {
            var ct = new GData.GCustomerType();
            string code = "";
            if (!GData.GCodeGenerator.GetNextCode("CustomerType", GGlobal.GDTAI.Company, ref code)) return false;
            ct.Code.Value = code;
            ct.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
            ct.ExternalRef.Value = GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(CONSCAT));
            ct.Label.Value = GGlobal.MMessage.FindMessage((int)GDeclaration.EGarsaRenDomain.EGimporter, (int)GImporter_Text.LblNone);
            bool isNew = false;
            if (!ct.AddNew(ref isNew)) return false;
            LabelCustomer(ct);
            return true;
        }

        /// <summary>The validity (one unit) of the merchandise products.</summary>
        private bool CreateValidityForMerchandize(ContractorCatalogue ContCat, string Label)
        {
            var v = new GData.GValidity();
            string code = "";
            if (!GData.GCodeGenerator.GetNextCode("Validity", GGlobal.GDTAI.Company, ref code)) return false;
            v.Code.Value = code;
            v.CompanyCode.Value = GGlobal.GDTAI.Company.Code.Value;
            v.ExternalRef.Value = GGBasic.FormatId(new GBString(ContCat.CatalogId), new GBString(VALFORMERC));
            v.Usage = 1;
            v.Label.Value = string.IsNullOrEmpty(Label) ? VALFORMERC : Label;
            bool isNew = false;
            if (!v.AddNew(ref isNew)) return false;
            LabelValidity(v);
            return true;
        }

        /// <summary>The support of a ticket medium, or the default support when the model has none for it.</summary>
        private GData.GSupport GetMedium(GBString ExternalRef)
        {
            var supports = GData.GSupport.FindByExternalRef(ExternalRef);
            return supports != null && supports.Count == 1 ? supports[1] : DefaultSupport;
        }

        /// <summary>Tells which variable attributes of the product have no more-info in the model.</summary>
        private void AttributeManager(string CatalogId, Product Prod, GGenericCollection<DTicket> Tickets)
        {
            if (Prod.Attributes == null) return;
            foreach (AttributeMapItem a in Prod.Attributes)
            {
                if (a.Value == null || a.Value.Attribute == null || !a.Value.Attribute.IsVariable) continue;
                var more = GData.GMoreInfo.FindByExternalRef(DALTALIN.GAccessControlDTA.CreateExternalRefForMoreInfo(CatalogId, a.Value.Attribute.AttributeTypeId, a.Value.Attribute.Key));
                if ((more == null || more.Count == 0) && MessageEventEvent != null)
                    MessageEventEvent(GetLocText(Prod.Name) + ": " + a.Value.Attribute.Key + " (" + Tickets.Count + ")");
            }
        }
    }
}
