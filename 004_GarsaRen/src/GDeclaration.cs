namespace GarsaRen
{
    using Microsoft.VisualBasic.CompilerServices;

    [StandardModule]
    internal sealed class GDeclaration
    {
        // Nested Types
        public enum EGarsaRenDomain
        {
            // Fields
            EB2BExporter = 2,
            EConnector = 1,
            EGimporter = 4,
            EMCodeGeneration = 3
        }
    }
}
