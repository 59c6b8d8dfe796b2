Imports System.Web

Namespace Passwordstate
    Public Class Common
        ''' <summary>Sends a request with no signed-in user to the sign-in page, to come back to the given path.</summary>
        Public Shared Sub QuerySessionStatus(ByVal ReturnPath As String)
            Dim Context As HttpContext = HttpContext.Current
            If Context.Session("UserID") Is Nothing Then
                Context.Response.Redirect("/login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(ReturnPath), True)
            End If
        End Sub

        ''' <summary>The style block for the page's head, defining the classes that the page's controls name.</summary>
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & vbCrLf &
                "    .BaseColor { background-color: #2b579a; color: #ffffff; }" & vbCrLf &
                "    .stLink, .GridHyperlink { color: #2b579a; text-decoration: none; cursor: pointer; }" & vbCrLf &
                "    .stLink_Disabled { color: #a0a0a0; text-decoration: none; cursor: default; }" & vbCrLf &
                "</style>"
        End Function
    End Class
End Namespace
