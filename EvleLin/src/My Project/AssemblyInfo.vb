Option Strict On
Option Explicit On

' The tests reach the program's Friend members (My.Settings, My.Resources, Designer controls).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("EvleLin.Tests")>
