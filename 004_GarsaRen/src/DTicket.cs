namespace GarsaRen
{
    /// <summary>
    /// A ticket of the model as the import builds it: one per consumer and price category, with the
    /// catalogue's references it was made from.
    /// </summary>
    internal class DTicket : GData.GTicket
    {
        public string Consumer_ExternalRef;
        public string Product_ExternalRef;
        public string Validity_ExternalRef;
        public string PriceGroup_Code;
        public string PriceGroup_CompanyCode;
        public string PriceGroup_ExternalRef;
        /// <summary>The additional products sold with the ticket.</summary>
        public GBasic.GGenericCollection<DALTALIN.InventoryService.AdditionalProductItem> LinkedTickets = new GBasic.GGenericCollection<DALTALIN.InventoryService.AdditionalProductItem>();

        public new DTicket Clone()
        {
            return (DTicket)MemberwiseCloneDeep();
        }

        private object MemberwiseCloneDeep()
        {
            var copy = (DTicket)MemberwiseClone();
            copy.LinkedTickets = new GBasic.GGenericCollection<DALTALIN.InventoryService.AdditionalProductItem>();
            foreach (var f in typeof(GData.GTicket).GetFields())
            {
                if (f.FieldType.Namespace == "GBasic" && f.GetValue(this) is GBasic.GBString s)
                    f.SetValue(copy, new GBasic.GBString(s.Value));
            }
            return copy;
        }
    }
}
