Imports System.Text.RegularExpressions
Imports Xunit

Public Class ActionTests
    ''' <summary>
    ''' Prefix of every redirect Location that these tests expect from the grid's row and button
    ''' actions.
    ''' </summary>
    Private Const Folder = "/admin/useraccountpolicies/"
    ''' <summary>
    ''' These are __EVENTARGUMENT values posted with a row's RadMenu1 control as target, for the
    ''' Apply, Toggle status and Delete items. ListTests also uses DeleteItem, so these constants
    ''' are Friend.
    ''' </summary>
    Friend Const ApplyItem = "0:0", ToggleItem = "0:1", DeleteItem = "0:2"

    <Fact>
    Public Sub ClickingANameOpensItsEditPage()
        ' Reset gives IDs in display order, but it inserts the last name first, so "B" gets the
        ' lower ID. Expecting ids(1) shows the link carries the row's own policy ID and not its
        ' position.
        Dim ids = Reset("A", "B")
        Assert.Equal(Folder & "edit.aspx?UserAccountPolicyID=" & ids(1), New Browser().Get().PostBack(Browser.RowControl(1, "LinkButton1")).Location)
    End Sub

    <Fact>
    Public Sub ApplyPolicyToUsersOpensThePermissionsPage()
        ' The name exercises URL encoding in the redirect: ¿ becomes the UTF-8 bytes %c2%bf, a
        ' space becomes +, & becomes %26 and ? becomes %3f.
        Dim ids = Reset("A", "¿Tom & Jerry?")
        Assert.Equal(Folder & "permissions.aspx?UserAccountPolicyID=" & ids(1) & "&policyname=%c2%bfTom+%26+Jerry%3f",
                     New Browser().Get().PostBack(Browser.RowControl(1, "RadMenu1"), ApplyItem).Location)
    End Sub

    <Fact>
    Public Sub ToggleStatusFlipsEnabled()
        Dim ids = Reset("A", "B")
        ' Row 1 ("B") starts enabled, so one toggle leaves the rows in display order as {True,
        ' False}.
        Dim page = New Browser().Get().PostBack(Browser.RowControl(1, "RadMenu1"), ToggleItem)
        Assert.Equal(New Object() {True, False}, Query("SELECT Enabled FROM UserAccountPolicies ORDER BY DisplayOrder"))
        Assert.Contains("RadGrid1_ctl00_i1_EnabledImage_1"" src=""/images/no.png""", page.Html)
        ' PostBack returns the same Browser, so page.Html already holds this second response when
        ' the next assertion runs.
        page.PostBack(Browser.RowControl(1, "RadMenu1"), ToggleItem)
        Assert.Equal(New Object() {True, True}, Query("SELECT Enabled FROM UserAccountPolicies ORDER BY DisplayOrder"))
        Assert.Contains("RadGrid1_ctl00_i1_EnabledImage_1"" src=""/images/yes.png""", page.Html)
    End Sub

    <Fact>
    Public Sub DeleteRemovesThePolicyAndItsEntries()
        Dim ids = Reset("A", "B", "C")
        ' "B" has two access entries and "C" has one. Deleting "B" must also drop its entries,
        ' which leaves only ids(2).
        Query("INSERT INTO UserAccountPoliciesACL VALUES ($1, '0', 0), ($1, 'jsmith', 0), ($2, '0', 0)", ids(1), ids(2))
        Dim page = New Browser().Get().PostBack(Browser.RowControl(1, "RadMenu1"), DeleteItem)
        Assert.Equal({"A", "C"}, page.PolicyNames())
        Assert.Equal({"A", "C"}, PolicyOrder())
        Assert.Equal(New Object() {ids(2)}, Query("SELECT UserAccountPolicyID FROM UserAccountPoliciesACL"))
    End Sub

    <Fact>
    Public Sub AddAndCheckForConflictsOpenTheirPages()
        Reset("A")
        Dim page = New Browser().Get()
        ' The button's ID is spelled as the page renders it. The link must run
        ' showLoadingAnimation before it posts back.
        Assert.Contains("onclick=""showLoadingAnimation();"" href=""javascript:__doPostBack(&#39;CheckForConflicstButton&#39;", page.Html)
        Assert.Equal(Folder & "add.aspx", page.PostBack("AddButton").Location)
        ' The add response is a redirect with no form fields, so the page is fetched again before
        ' the next postback.
        Assert.Equal(Folder & "checkconflicts.aspx", page.Get().PostBack("CheckForConflicstButton").Location)
    End Sub

    <Fact>
    Public Sub PassiveNodeDisablesChangesButNotApplyOrEdit()
        Dim ids = Reset("A", "B")
        ' The passive-node flag given at sign-in should make the page read-only for changes.
        Dim page = New Browser(passiveNode:=True).Get()
        Assert.Contains("<a id=""AddButton"" class=""aspNetDisabled stLink_Disabled"">Add</a>", page.Html)
        Assert.Matches("<select name=""GridActionsComboBox""[^>]* disabled=""disabled""", page.Html)
        ' Toggle and Delete must render without postback links. Apply stays, as the redirect below
        ' confirms.
        For Each item In {ToggleItem, DeleteItem}
            Assert.DoesNotContain("RadMenu1&#39;,&#39;" & item & "&#39;", page.Html)
        Next
        ' Each of the two rows shows one disabled Delete item, so the count is 2.
        Assert.Equal(2, Regex.Matches(page.Html, "<span class=""rmDisabled"">Delete</span>").Count)
        ' StartsWith is used because the policyname part of the query follows the ID.
        Assert.StartsWith(Folder & "permissions.aspx?UserAccountPolicyID=" & ids(0) & "&", page.PostBack(Browser.RowControl(0, "RadMenu1"), ApplyItem).Location)
        Assert.Equal(Folder & "edit.aspx?UserAccountPolicyID=" & ids(1), page.Get().PostBack(Browser.RowControl(1, "LinkButton1")).Location)
    End Sub
End Class
