' Stand-in for SharePoint's SPContext and SPWeb: only the members the web part calls.
' The current web is the site that serves the current request.
Imports System.Web

Public Class SPContext
    Public Shared ReadOnly Property Current As SPContext
        Get
            Return New SPContext()
        End Get
    End Property

    Public ReadOnly Property Web As SPWeb
        Get
            Return New SPWeb()
        End Get
    End Property
End Class

Public Class SPWeb
    ''' <summary>The site's address without a trailing slash, e.g. "http://127.0.0.1:8080".</summary>
    Public ReadOnly Property Url As String
        Get
            Dim request As HttpRequest = HttpContext.Current.Request
            Return (request.Url.GetLeftPart(UriPartial.Authority) & request.ApplicationPath).TrimEnd("/"c)
        End Get
    End Property
End Class
