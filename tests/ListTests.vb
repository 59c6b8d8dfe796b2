Imports System.Text.RegularExpressions
Imports Xunit

Public Class ListTests
    <Fact>
    Public Sub GridListsPoliciesInPrecedenceOrderTenToAPage()
        ' The HTML-like first name checks that the grid encodes names. The second policy is
        ' disabled so its status image differs.
        Dim names = Numbered(11)
        names(0) = "<b>Tom & Jerry</b>"
        Dim ids = Reset(names)
        Query("UPDATE UserAccountPolicies SET Enabled = false WHERE UserAccountPolicyID = $1", ids(1))

        Dim page = New Browser().Get()
        ' With 11 policies, only the first 10 appear, in display order.
        Assert.Equal(names.Take(10), page.PolicyNames())
        Assert.Contains("&lt;b&gt;Tom &amp; Jerry&lt;/b&gt;</a>", page.Html)
        Assert.Contains(">About Policy 2<", page.Html)
        ' The first three status images follow the rows: Policy 2 alone is disabled.
        Assert.Equal({"yes", "no", "yes"}, Regex.Matches(page.Html, "src=""/images/(yes|no)\.png""").Take(3).Select(Function(m) m.Groups(1).Value))

        Assert.Contains("__doPostBack('RadGrid1','Page:1')", page.Html)
        ' The 11th policy is alone on page 2.
        Assert.Equal({"Policy 11"}, page.PostBack("RadGrid1", "Page:1").PolicyNames())
    End Sub

    <Fact>
    Public Sub UserWithoutTheRoleIsSentToTheErrorPage()
        Reset("Policy 1")
        ' Only "admin" and "other" get the role in Reset, so "nobody" is redirected.
        Assert.Equal("/error/nonsecurityadmin.aspx", New Browser("nobody").Get().Location)
        ' A postback after the role was taken away changes nothing.
        Dim page = New Browser().Get()
        ' The role is removed between the GET and the postback. The page must check it again on
        ' postback and leave the policy undeleted.
        Query("DELETE FROM SecurityAdminRoles WHERE UserID = 'admin'")
        Assert.Equal("/error/nonsecurityadmin.aspx", page.PostBack(Browser.RowControl(0, "RadMenu1"), ActionTests.DeleteItem).Location)
        Assert.Equal({"Policy 1"}, PolicyOrder())
    End Sub

    <Fact>
    Public Sub RequestWithoutSessionSignsInAndComesBack()
        Reset("Policy 1")
        ' Passing Nothing skips sign-in, so the request carries no session cookie.
        Dim page = New Browser(Nothing).Get()
        Assert.Equal("/login.aspx?ReturnUrl=%2fadmin%2fuseraccountpolicies%2fDefault.aspx", page.Location)
        ' Following the login redirect with a UserID signs in and returns to the page through
        ' ReturnUrl.
        Assert.Equal(Browser.PagePath, page.Get(page.Location & "&UserID=admin").Location)
        Assert.Equal({"Policy 1"}, page.Get().PolicyNames())
        ' The page posted back once the session has ended signs in first and changes nothing.
        Dim signedOut = New Browser(Nothing) With {.Html = page.Html}
        Assert.Equal("/login.aspx?ReturnUrl=%2fadmin%2fuseraccountpolicies%2fDefault.aspx", signedOut.PostBack(Browser.RowControl(0, "RadMenu1"), ActionTests.DeleteItem).Location)
        Assert.Equal({"Policy 1"}, PolicyOrder())
    End Sub
End Class
