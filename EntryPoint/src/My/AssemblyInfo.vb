' Informazioni sull'assembly del programma (la versione e' quella che mostra getAppVersion).
<Assembly: System.Reflection.AssemblyTitle("EntryPoint")>
<Assembly: System.Reflection.AssemblyVersion("1.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("1.0.0.0")>
' I test (tests/Tests.vbproj) usano i moduli Friend del programma, come ShareData.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
