' Stand-in for the CRM sign-in page, which is not part of this code: a form with one field that
' puts the user into the session and goes back to the page asked for. src/bin/CRMLogin.aspx.compiled
' serves it at ~/CRM/CRMLogin.aspx, where GenFunction.CheckCRMSession sends a request with no CRM user.

Public Class CrmSignIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim user As String = context.Request.Form("UserName")
        If Not String.IsNullOrWhiteSpace(user) Then
            context.Session(GenFunction.CrmUserKey) = user.Trim()
            context.Response.Redirect(If(context.Request.QueryString("ReturnUrl"), VirtualPathUtility.ToAbsolute("~/CRM/CRMRequestTypes.aspx")))
            Exit Sub
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>CRM sign-in</title></head><body>" &
            "<form method=""post""><label>User name <input name=""UserName"" autofocus></label> " &
            "<input type=""submit"" value=""Sign in""></form></body></html>")
    End Sub
End Class
