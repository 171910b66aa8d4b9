Namespace ASP
    ''' <summary>The site's application class, joined to the host by the /global.asax marker.</summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
