' Stand-in for the hospital system's sign-in page, which is not part of this project: it answers
' ~/Login.aspx, signs the browser in to the outlet it is given and sends it on to the Label Printing page.
Imports System.Web
Imports System.Web.SessionState

Public Class LoginStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim outletCode As String = context.Request("OutletCode")
        If String.IsNullOrEmpty(outletCode) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body>" &
                                   "<form method=""post"" action=""Login.aspx""><label>Outlet code " &
                                   "<input name=""OutletCode"" /></label> <input type=""submit"" value=""Sign in"" /></form></body></html>")
        Else
            context.Session("OutletCode") = outletCode
            context.Response.Redirect("~/CSSD/LabelPrinting.aspx", False)
        End If
    End Sub
End Class
