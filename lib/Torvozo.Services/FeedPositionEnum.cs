/*
 * Feed position choices; Manual, value 0, is the only member.
 */
namespace Torvozo.Services
{
    public enum FeedPositionEnum
    {
        Manual
    }
}
