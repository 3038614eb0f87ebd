Namespace ASP

    ' The site's application class, in the form the ASP.NET compiler gives it. bin/App_global.asax.compiled
    ' registers it, so that Context.ApplicationInstance is of this type.
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits Global.System.Web.HttpApplication
    End Class
End Namespace
