Imports System.Web

Namespace Passwordstate
    Public Class SecurityAdmin
        ''' <summary>Whether the signed-in user holds the given security administrator role.</summary>
        Public Shared Function QueryIfSecurityAdminRole(ByVal RoleName As String) As Boolean
            ' True when at least one SecurityAdminRoles row matches both the session's UserID and
            ' the given role name; several matching rows still give True.
            Return QueryTable("SELECT RoleName FROM SecurityAdminRoles WHERE UserID = @UserID AND RoleName = @RoleName",
                              "@UserID", HttpContext.Current.Session("UserID"), "@RoleName", RoleName).Rows.Count > 0
        End Function
    End Class
End Namespace
