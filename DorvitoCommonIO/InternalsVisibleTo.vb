' ExceptionWrapper is Friend, so that its namespace Esri.Dorvito.Common.Exception does not hide System.Exception
' from the code that imports Esri.Dorvito.Common and references this assembly for Esri.Dorvito.Common.IO.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Esri.Dorvito.Common.Logging")>
