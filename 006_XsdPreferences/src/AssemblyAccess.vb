' The test project calls the viewer's Friend members (the App module, the start).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
