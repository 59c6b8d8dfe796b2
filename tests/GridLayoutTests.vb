Imports Xunit

Public Class GridLayoutTests
    Private Const Saved = "Grid Settings Successfully Saved."

    ''' <summary>
    ''' Returns the stored layout as "paging,size". PostgreSQL casts the boolean to "true" or
    ''' "false" in the concatenation. If no row matches, the result is an empty string.
    ''' </summary>
    Private Shared Function SavedLayout(userID As String) As String
        Return String.Join(",", Query("SELECT AllowPaging || ',' || PageSize FROM GridSettings WHERE UserID = $1 AND GridName = 'UserAccountPolicies' AND ScreenResolution = '1920x1080'", userID))
    End Function

    <Fact>
    Public Sub ResetToTwentyRecordsIsKeptForTheNextSession()
        Reset(Numbered(25))
        ' An empty target with a combo value submits the GridActionsComboBox choice alone. "20"
        ' sets the page size.
        Dim page = New Browser().Get().PostBack("", comboValue:="20")
        Assert.Equal(20, page.PolicyNames().Count)
        ' 25 policies at 20 per page leave a second page, so the pager link for page 2 appears.
        Assert.Contains("__doPostBack('RadGrid1','Page:1')", page.Html)
        Assert.True(page.ShowsPopup(Saved))
        Assert.Contains("<option value=""Grid Layout Actions..."" selected=""selected"">", page.Html)
        ' A new Browser is a new session, so seeing 20 rows proves the choice was stored and not
        ' just kept in the session.
        Assert.Equal(20, New Browser().Get().PolicyNames().Count)
    End Sub

    <Fact>
    Public Sub ResetToAllRecordsTurnsPagingOff()
        Reset(Numbered(25))
        Dim page = New Browser().Get().PostBack("", comboValue:="0")
        Assert.Equal(25, page.PolicyNames().Count)
        Assert.DoesNotContain("Page:1", page.Html)
        Assert.Equal("false,0", SavedLayout("admin"))
        Assert.Equal(25, New Browser().Get().PolicyNames().Count)
    End Sub

    <Fact>
    Public Sub SaveGridLayoutKeepsTheCurrentPaging()
        Reset(Numbered(25))
        ' A row for user "other" shows that saving for "admin" leaves other users' layouts alone.
        Query("INSERT INTO GridSettings VALUES ('other', 'UserAccountPolicies', '1920x1080', true, 40)")
        Dim page = New Browser().Get().PostBack("", comboValue:="Save")
        ' Before any change the grid pages at 10, so saving stores "true,10".
        Assert.Equal("true,10", SavedLayout("admin"))
        Assert.True(page.ShowsPopup(Saved))
        page.PostBack("", comboValue:="0").PostBack("", comboValue:="Save")
        Assert.Equal("false,10", SavedLayout("admin"))
        Assert.Equal(25, New Browser().Get().PolicyNames().Count)
        ' With paging on and 40 per page, all 25 rows of user "other" fit on one page.
        Assert.Equal("true,40", SavedLayout("other"))
        Assert.Equal(25, New Browser("other").Get().PolicyNames().Count)
    End Sub
End Class
