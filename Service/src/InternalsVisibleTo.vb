' The engine's tests (tests/VbTests) reach its Friend classes (clsJob, modGlobal).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("VbTests")>
