Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

' Les informations générales relatives à un assembly sont contrôlées par le jeu d’attributs suivant.
' Changez les valeurs de ces attributs pour modifier les informations associées à un assembly.
<Assembly: AssemblyTitle("DraraVik")> 
<Assembly: AssemblyDescription("Lien entre Autotask PSA et Sage 100")> 
<Assembly: AssemblyCompany("SOLLERIX")> 
<Assembly: AssemblyProduct("Autotask - Sage")> 
<Assembly: AssemblyCopyright("Copyright ©  2020")> 
<Assembly: AssemblyTrademark("2020")> 

<Assembly: ComVisible(False)>

<Assembly: Guid("133ee4dc-8a70-4aba-9a1c-d45b181426be")>

' Les informations de version pour un assembly se composent des quatre valeurs suivantes :
'
'      Version principale
'      Version secondaire 
'      Numéro de build
'      Révision
'
<Assembly: AssemblyVersion("1.0.138.308")> 
<Assembly: AssemblyFileVersion("1.0.*")>
