Imports System.Web

''' <summary>Functions shared by the pages of the site.</summary>
Public Class GenFunction
    ''' <summary>Sends a request whose session holds no outlet to the sign-in page and ends it.</summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session("OutletCode") Is Nothing Then
            context.Response.Redirect("~/Login.aspx", True)
        End If
    End Sub
End Class
