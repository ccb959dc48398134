/*
 * Declares the order jobs a provider can answer: looking up an order or an order payment by id, in
 * full or as a short view, updating an order from a shift, and updating a shift from an order or
 * an order payment within a transaction. The updates and the IsQuoteAndMailable check answer with
 * a ValidationView.
 */
namespace Torvozo.CashDeskServices
{
    /// <summary>
    /// Order provider: implemented by OrderService, the base for real providers.
    /// </summary>
    public interface IOrderService
    {
        Torvozo.CashDeskServices.OrderView GetOrder(Torvozo.Services.LoginView login, string orderId);
        Torvozo.Services.ShortView GetOrderShortView(Torvozo.Services.LoginView login, string orderId);
        /// <summary>
        /// An order payment is looked up by its own payment id, not by the order id.
        /// </summary>
        Torvozo.CashDeskServices.OrderPaymentView GetOrderPayment(Torvozo.Services.LoginView login, string orderPaymentId);
        Torvozo.Services.ShortView GetOrderPaymentShortView(Torvozo.Services.LoginView login, string orderPaymentId);
        Torvozo.Services.ValidationView UpdateOrderFromShift(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.OrderView order);
        Torvozo.Services.ValidationView UpdateShiftFromOrder(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.OrderView order);
        Torvozo.Services.ValidationView UpdateShiftFromOrderPayment(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.OrderPaymentView orderPayment);
        Torvozo.Services.ValidationView IsQuoteAndMailable(Torvozo.Services.LoginView login, Torvozo.CashDeskServices.OrderView order);
    }
}
