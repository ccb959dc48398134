/*
 * Numeric domain codes; GConnecter reports its errors under EConnector.
 */
namespace GarsaRen
{
    internal static class GDeclaration
    {
        public enum EGarsaRenDomain
        {
            EB2BExporter = 2,
            EConnector = 1,
            EGimporter = 4,
            EMCodeGeneration = 3
        }
    }
}
