/*
 * Default IOrderService that does no order work. Every method, covering orders, order payments,
 * their short views, the shift updates and the quote check, reports itself through
 * ServicesHelper.TraceMethodNotImplemented when TraceHelper.UseMethodCallTracking is true, then
 * returns null. All methods are virtual, so a subclass can override only the ones it supports and
 * inherit this null fallback for the rest.
 */
using Torvozo.Helpers;
using Torvozo.Services;
using TorvoZo.Windows.Forms;

namespace Torvozo.CashDeskServices
{
    public class OrderService : Torvozo.CashDeskServices.IOrderService
    {
        public virtual Torvozo.CashDeskServices.OrderView GetOrder(Torvozo.Services.LoginView login, string orderId)
        {
            // The trace call runs only when method-call tracking is switched on, but the null
            // return happens either way.
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                // MethodBase.GetCurrentMethod() identifies the running method, so the trace names
                // GetOrder without a hard-coded string.
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            // A caller gets null here whether or not the order exists, so any result must be
            // checked for null before use.
            return null;
        }

        public virtual Torvozo.Services.ShortView GetOrderShortView(Torvozo.Services.LoginView login, string orderId)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        public virtual Torvozo.CashDeskServices.OrderPaymentView GetOrderPayment(Torvozo.Services.LoginView login, string orderPaymentId)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// The orderPaymentId is not read, so every id gives the same null short view.
        /// </summary>
        public virtual Torvozo.Services.ShortView GetOrderPaymentShortView(Torvozo.Services.LoginView login, string orderPaymentId)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }            
        
        /// <summary>
        /// None of the four arguments is read, and the returned ValidationView is null rather than
        /// an empty result.
        /// </summary>
        public virtual Torvozo.Services.ValidationView UpdateOrderFromShift(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.OrderView order)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        public virtual Torvozo.Services.ValidationView UpdateShiftFromOrder(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.OrderView order)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// This takes an OrderPaymentView instead of an OrderView but otherwise follows the same
        /// trace-and-null pattern as the two shift updates above.
        /// </summary>
        public virtual Torvozo.Services.ValidationView UpdateShiftFromOrderPayment(Torvozo.Services.LoginView login, Torvozo.Services.ShiftView shift, Torvozo.Services.TransactionView transaction, Torvozo.CashDeskServices.OrderPaymentView orderPayment)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }

        /// <summary>
        /// The order is not inspected, so callers receive null rather than a yes or no answer
        /// unless a subclass overrides this.
        /// </summary>
        public virtual Torvozo.Services.ValidationView IsQuoteAndMailable(Torvozo.Services.LoginView login, Torvozo.CashDeskServices.OrderView order)
        {
            if (Torvozo.Helpers.TraceHelper.UseMethodCallTracking)
            {
                Torvozo.Services.ServicesHelper.TraceMethodNotImplemented(System.Reflection.MethodBase.GetCurrentMethod());
            }

            return null;
        }
    }
}
