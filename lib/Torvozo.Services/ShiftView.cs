/*
 * Shift view: a serializable BaseView carrying only Id and StringRepresentation.
 */
namespace Torvozo.Services
{
    [System.Serializable]
    public class ShiftView : BaseView
    {
    }
}
