' Stand-in for the help-desk sign-in service, which isn't rebuilt: SignIn.axd?UserId=N (registered
' in Web.config) signs that help-desk user in to the session and sends the browser to the page.
Imports System.Web
Imports System.Web.SessionState
Imports Pelravia.WebLibrary

Public Class SignInHandler
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        SessionHelper.User = New HelpDeskUser With {.UserId = CInt(context.Request.QueryString("UserId"))}
        context.Response.Redirect("~/CorporateLoginUsers.aspx")
    End Sub

End Class
