Namespace ASP

    ''' <summary>
    ''' The site's application class, as the precompiler names it for /global.asax. The site has no
    ''' application events of its own.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
