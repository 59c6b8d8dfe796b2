' Stand-in for the larger application's sign-in, which is not rebuilt here: no password. A request with a
' UserID signs that user in, filling the session as the application does (UserID, PassiveNode,
' ScreenResolution), and goes on to ReturnUrl; without one, it shows a form that asks for those values.
Imports System.Web
Imports System.Web.SessionState

Namespace StandIns
    Public Class SignIn
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim query = context.Request.QueryString
            Dim returnUrl = If(query("ReturnUrl"), "/")
            If String.IsNullOrEmpty(query("UserID")) Then
                context.Response.Write("<!DOCTYPE html><html><body><form method=""get"">" &
                    "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ />" &
                    "UserID <input name=""UserID"" /> Screen resolution <input name=""ScreenResolution"" value=""1920x1080"" /> " &
                    "<label><input type=""checkbox"" name=""PassiveNode"" value=""True"" /> Passive node</label> " &
                    "<input type=""submit"" value=""Sign in"" /></form></body></html>")
                Return
            End If
            context.Session("UserID") = query("UserID")
            context.Session("PassiveNode") = (query("PassiveNode") = "True")
            context.Session("ScreenResolution") = If(query("ScreenResolution"), "1920x1080")
            context.Response.Redirect(returnUrl, False)
        End Sub
    End Class
End Namespace
