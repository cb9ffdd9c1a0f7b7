Imports System.Runtime.CompilerServices

<Assembly: InternalsVisibleTo("NorvaTor.Tests")>
