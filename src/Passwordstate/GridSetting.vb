Imports System.Web
Imports Telerik.Web.UI

Namespace Passwordstate
    ''' <summary>Each user's saved paging and page size of a grid, for each screen resolution.</summary>
    Public Class GridSetting
        ''' <summary>
        ''' Reads the row saved for the signed-in user, this grid and this resolution. A missing
        ''' resolution is looked up as an empty string, so Nothing and "" find the same row. With no
        ''' row, the grid keeps the settings it already had.
        ''' </summary>
        Public Shared Sub LoadGridSettings(ByVal GridName As String, ByVal ScreenResolution As String, ByVal Grid As RadGrid)
            Dim Settings = QueryTable("SELECT AllowPaging, PageSize FROM GridSettings WHERE UserID = @UserID AND GridName = @GridName AND ScreenResolution = @ScreenResolution",
                                      "@UserID", HttpContext.Current.Session("UserID"), "@GridName", GridName, "@ScreenResolution", If(ScreenResolution, ""))
            If Settings.Rows.Count > 0 Then
                Grid.AllowPaging = Settings.Rows(0)("AllowPaging")
                ' A saved PageSize of 0 or less is skipped, leaving the grid's own page size in
                ' place.
                If Settings.Rows(0)("PageSize") > 0 Then Grid.PageSize = Settings.Rows(0)("PageSize")
            End If
        End Sub

        ''' <summary>
        ''' Deletes the row for these keys and then inserts a new one, so a save works whether or
        ''' not a row existed. The PageSize argument is saved, not Grid.PageSize.
        ''' </summary>
        Public Shared Sub SaveGridSettings(ByVal GridName As String, ByVal ScreenResolution As String, ByVal Grid As RadGrid, ByVal PageSize As Integer)
            Dim Keys() As Object = {"@UserID", HttpContext.Current.Session("UserID"), "@GridName", GridName, "@ScreenResolution", If(ScreenResolution, "")}
            Execute("DELETE FROM GridSettings WHERE UserID = @UserID AND GridName = @GridName AND ScreenResolution = @ScreenResolution", Keys)
            ' The insert reuses the three key pairs and adds two more, giving five name and value
            ' pairs.
            Execute("INSERT INTO GridSettings (UserID, GridName, ScreenResolution, AllowPaging, PageSize) VALUES (@UserID, @GridName, @ScreenResolution, @AllowPaging, @PageSize)",
                    Keys.Concat({"@AllowPaging", Grid.AllowPaging, "@PageSize", PageSize}).ToArray())
        End Sub
    End Class
End Namespace
