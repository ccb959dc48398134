/*
 * Two ways to produce an invoice: no print, or a preview.
 */
namespace Torvozo.CashDeskServices
{
    public enum InvoiceProductionModeEnum
    {
        NoPrint,
        Preview
    }
}
