// The importer's files import both GData and DALTALIN, which each hold a GDataProxy: the importer's is DALTALIN's.
global using GDataProxy = DALTALIN.GDataProxy;

namespace GarsaRen
{
    using System.Collections.Generic;

    /// <summary>
    /// The importer's shared state: the DTA interface (company, error, connector), the data library,
    /// the trace, the messages, the services connected and the catalogues found.
    /// </summary>
    public static class GGlobal
    {
        public static GDTAI GDTAI = new GDTAI();
        public static GData.GDGlobal MyGdata = new GData.GDGlobal();
        public static GBasicCS.GTrace Trace = new GBasicCS.GTrace(GBasicCS.TraceSourceEnum.ACDTA);
        public static GBasic.GMMessage MMessage = new GBasic.GMMessage();
        public static DALTALIN.SalesConfigurationService.TorvozoSalesConfigurationService ConfigServ;
        public static DALTALIN.ContactService.TorvozoContactServicev16 ContactServ;
        public static DALTALIN.InventoryService.TorvozoInventoryServicev16 InvServ;
        internal static List<ContractorCatalogue> catalogInfoList;
        /// <summary>The default language of the contractor being imported.</summary>
        public static DALTALIN.InventoryService.LanguageCodeEnum ContractorLanguage;

        /// <summary>The program's language for a service language code (de, fr, ...).</summary>
        public static bool TryGetG7Lang(DALTALIN.InventoryService.LanguageCodeEnum languageCode, ref GData.GDeclaration.EListLanguage lang)
        {
            string code = languageCode.ToString();
            foreach (GData.GDeclaration.EListLanguage l in System.Enum.GetValues(typeof(GData.GDeclaration.EListLanguage)))
            {
                if (GGlobal.MyGdata.GD.GetLanguageString(l).ToLowerInvariant() == code)
                {
                    lang = l;
                    return true;
                }
            }
            return false;
        }

        /// <summary>The text in the language given, else in the contractor's language, else the first one.</summary>
        public static string GetText(DALTALIN.InventoryService.LocalizedText[] texts, DALTALIN.InventoryService.LanguageCodeEnum languageCode)
        {
            if (texts == null || texts.Length == 0) return "";
            foreach (var t in texts) if (t.LanguageCode == languageCode) return t.Text;
            foreach (var t in texts) if (t.LanguageCode == ContractorLanguage) return t.Text;
            return texts[0].Text;
        }
    }
}
