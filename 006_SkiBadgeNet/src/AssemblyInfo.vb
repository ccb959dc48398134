<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SkiBadgeNet.Tests")>
