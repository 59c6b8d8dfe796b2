Imports System.Text.RegularExpressions
Imports Xunit

Public Class NestedViewTests
    <Fact>
    Public Sub ExpandingAPolicyListsWhomItAppliesTo()
        Dim ids = Reset("A", "B")
        ' Policy "A" gets four entries: user jsmith, both groups by the IDs RETURNING gave in
        ' insert order, and the "0" entry. Policy "B" gets only the "0" entry.
        Query("INSERT INTO UserAccounts VALUES ('jsmith', 'John', 'Smith')")
        Dim groups = Query("INSERT INTO SecurityGroups (SecurityGroupName, ADSecurityGroup) VALUES ('Zeta Admins', '1'), ('Local Team', '0') RETURNING SecurityGroupID")
        Query("INSERT INTO UserAccountPoliciesACL VALUES ($1, 'jsmith', 0), ($1, NULL, $2), ($1, NULL, $3), ($1, '0', 0), ($4, '0', 0)", ids(0), groups(0), groups(1), ids(1))

        Dim page = New Browser().Get()
        ' No nested view is rendered until a row is expanded.
        Assert.DoesNotContain("RadGrid1_ctl00_n0", page.Html)
        page.PostBack("RadGrid1", "Expand:0").PostBack("RadGrid1", "Expand:1")
        ' Each match yields the icon name, the display text and the text on the following line,
        ' joined as "icon:text".
        Dim entries = Regex.Matches(page.Html, "images/(\w+)\.png"" style=""border-width:0px;vertical-align: middle; width: 12px; height: 12px;"" />\s*(.*?) \r?\n\s*(.*?)\s*<br />").
            Select(Function(m) m.Groups(1).Value & ":" & m.Groups(2).Value & m.Groups(3).Value).ToList()
        ' The expected list fixes the order: for "A" the all-users entry, then the user, the local
        ' group and the AD group. The single entry for "B" comes last.
        Assert.Equal({"allusers_12x12:All Users &amp; Security Groups", "useraccount:John Smith(jsmith)", "securitygroupslocal:Local Team(Local Security Group)",
                      "securitygroups:Zeta Admins(AD Security Group)", "allusers_12x12:All Users &amp; Security Groups"}, entries)
        ' Posting Expand:0 again collapses row 0, so its user entry disappears.
        Assert.DoesNotContain("John Smith", page.PostBack("RadGrid1", "Expand:0").Html)
    End Sub

    <Fact>
    Public Sub PolicyAppliedToNobodyHasNoExpandControl()
        Dim ids = Reset("A", "B", "C")
        ' "B" (row 1) has no entries at all.
        Query("INSERT INTO UserAccountPoliciesACL VALUES ($1, '0', 0), ($2, '0', 0)", ids(0), ids(2))
        Dim expanders = Regex.Matches(New Browser().Get().Html, "Expand:(\d)").Select(Function(m) m.Groups(1).Value)
        ' Only rows with entries get an Expand postback link.
        Assert.Equal({"0", "2"}, expanders)
    End Sub
End Class
