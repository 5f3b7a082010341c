Namespace ASP
''' <summary>
''' The application class; the precompiled map (bin/App_global.asax.compiled) joins it to
''' /global.asax.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class global_asax
    Inherits System.Web.HttpApplication
End Class
End Namespace
