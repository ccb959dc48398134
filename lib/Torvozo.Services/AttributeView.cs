/*
 * Attribute view: a serializable BaseView adding nothing to Id and StringRepresentation.
 */
namespace Torvozo.Services
{
    [System.Serializable]
    public class AttributeView : BaseView
    {
    }
}
