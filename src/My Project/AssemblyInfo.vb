' Lets the tests (tests/VisRateNET.Tests) reach the program's Friend types and members.
<Assembly: Global.System.Runtime.CompilerServices.InternalsVisibleTo("VisRateNET.Tests")>
