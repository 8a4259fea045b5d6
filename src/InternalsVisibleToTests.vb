' The test project (tests/ArcText.Tests) reaches the plug-in's modules and forms, which are Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ArcText.Tests")>
