' The tests drive the program's forms, which are Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
