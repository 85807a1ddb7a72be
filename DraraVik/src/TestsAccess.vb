' Lets the test project reach the program's Friend members (Module1's Settings and the like).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
