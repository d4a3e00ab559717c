' The test project calls the program's Friend members (the App module, the start).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
