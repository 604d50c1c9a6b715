Imports System.Web

Namespace ASP

    ''' <summary>
    ''' Application class of the site, registered for /global.asax by App_global.asax.compiled.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits HttpApplication
    End Class

End Namespace
