Imports Xunit

Public Class ReorderTests
    Private Const Reordered = "User Account Policy Successfully Reordered."

    <Fact>
    Public Sub DroppingARowOnAnotherMovesThePolicy()
        Reset("A", "B", "C", "D")
        ' Drop:3:1 drops "D" onto "B": "D" takes position 1 and "B" and "C" shift down. Both the
        ' database and the returned grid are checked.
        Dim page = New Browser().Get().PostBack("RadGrid1", "Drop:3:1")
        Assert.Equal({"A", "D", "B", "C"}, PolicyOrder())
        Assert.Equal({"A", "D", "B", "C"}, page.PolicyNames())
        Assert.True(page.ShowsPopup(Reordered))
        ' Dropping "A" (row 0) onto row 3, now "C", moves "A" to the end.
        page.PostBack("RadGrid1", "Drop:0:3")
        Assert.Equal({"D", "B", "C", "A"}, PolicyOrder())
        Assert.Equal({"D", "B", "C", "A"}, page.PolicyNames())
    End Sub

    <Fact>
    Public Sub ItemIndexesCountFromTheTopOfThePageShown()
        Dim names = Numbered(10).Concat({"A", "B", "C", "D"}).ToArray()
        Reset(names)
        ' On page 2, item 3 is "D", the 14th policy overall, because indexes count from the top of
        ' the shown page.
        Dim page = New Browser().Get().PostBack("RadGrid1", "Page:1").PostBack("RadGrid1", "Drop:3:1")
        Assert.Equal({"A", "D", "B", "C"}, page.PolicyNames())
        page.PostBack("RadGrid1", "Drop:0:3")
        ' Only the moved rows change. The ten policies on page 1 keep their places.
        Assert.Equal(Numbered(10).Concat({"D", "B", "C", "A"}), PolicyOrder())
    End Sub

    <Fact>
    Public Sub PassiveNodeIgnoresADrop()
        Reset("A", "B", "C", "D")
        ' A passive-node session leaves the order unchanged and shows no popup.
        Dim page = New Browser(passiveNode:=True).Get().PostBack("RadGrid1", "Drop:3:1")
        Assert.Equal({"A", "B", "C", "D"}, PolicyOrder())
        Assert.False(page.ShowsPopup(Reordered))
    End Sub
End Class
