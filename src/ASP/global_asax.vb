Namespace ASP
    ''' <summary>
    ''' The site's application class, which the page's ApplicationInstance property returns.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
