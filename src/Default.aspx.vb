' Lists user account policies in a Telerik grid for security administrators and routes each row
' action to the matching policy operation or page. Page_Load checks the session and role before
' anything else runs. NeedDataSource fills the grid, ItemDataBound packs each row's ID and name
' into its menu items, and RadMenu1_ItemClick unpacks that value to act on the policy.
' Drag-and-drop reordering, the grid-layout combo box and every data-changing action call Rebind
' afterwards so the grid reflects the stored state. A PassiveNode session flag disables the add,
' layout, toggle, delete and reorder actions.
Imports Passwordstate
Imports Telerik.Web.UI

Partial Public Class admin_useraccountpolicies_Default
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

        ' Users without the named security admin role are redirected, and the True argument ends
        ' the response so no later code in the request runs.
        If SecurityAdmin.QueryIfSecurityAdminRole("PS User Account Policies") = False Then
            Response.Redirect("/error/nonsecurityadmin.aspx", True)
        End If

        If Page.IsPostBack = False Then

            litHead.Text = System.Environment.NewLine & Common.ReturnCSSStyling()

            ' Layout is restored only on the first load; postbacks keep whatever the grid state
            ' already holds.
            GridSetting.LoadGridSettings("UserAccountPolicies", Session("ScreenResolution"), RadGrid1)

            ' When the session flags a passive node, the add and layout controls are disabled on
            ' the server and the client click script is cleared too, so the button cannot fire
            ' from the browser.
            If Session("PassiveNode") = True Then
                AddButton.Enabled = False
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"
                GridActionsComboBox.Enabled = False
            End If
        End If

    End Sub

#Region "Grid Stuff"

    Protected Sub RadGrid1_ItemCommand(source As Object, e As Telerik.Web.UI.GridCommandEventArgs) Handles RadGrid1.ItemCommand

        If e.CommandName = "EditPolicy" Then

            Response.Redirect("edit.aspx?UserAccountPolicyID=" & e.CommandArgument)

        End If

    End Sub

    Protected Sub GridActionsComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles GridActionsComboBox.SelectedIndexChanged
        ' For example, "20" turns paging on with 20 rows and saves 20, "0" turns paging off and
        ' saves 0, and "Save" keeps the current page size (say 50) and saves that.
        Dim GridDropDownListValue As String = GridActionsComboBox.SelectedValue

        ' Here we determine if we are enabling or disabling paging, and also saving the page size selected.
        'We then save any changes made to the grid columns
        If GridDropDownListValue = "0" Then
            RadGrid1.AllowPaging = False
        ElseIf GridDropDownListValue = "Save" Then
            GridDropDownListValue = RadGrid1.PageSize
        Else
            RadGrid1.AllowPaging = True
            RadGrid1.PageSize = CInt(GridDropDownListValue)
        End If

        'Now save the grid settings
        GridSetting.SaveGridSettings("UserAccountPolicies", Session("ScreenResolution"), RadGrid1, CInt(GridDropDownListValue))

        'And Finally reset the drop down list back to its orginal state, and rebind the grid because it's been ajaxified
        RadGrid1.CurrentPageIndex = 0
        RadGrid1.Rebind()
        GridActionsComboBox.SelectedValue = "Grid Layout Actions..."

        Dim StartUpScript As String = "displayPopupMessage('Grid Settings Successfully Saved.');"
        ' The reorder handler registers its script under the same "runJavaScript" key.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "runJavaScript", StartUpScript, True)
    End Sub

    Protected Sub RadGrid_RowDrop(sender As Object, e As Telerik.Web.UI.GridDragDropEventArgs)

        ' This if condition is meant to filter the drop target to the current RadGrid
        If String.IsNullOrEmpty(e.HtmlElement) AndAlso e.DraggedItems(0).OwnerGridID = RadGrid1.ClientID AndAlso e.DestDataItem IsNot Nothing AndAlso e.DestDataItem.OwnerGridID = RadGrid1.ClientID Then

            ' Reordering is skipped on a passive node, though the drop itself is still accepted by
            ' the grid.
            If Session("PassiveNode") = False Then

                Dim UpdateScript As String
                Dim OldItemIndex As Integer

                ' Both indexes are row positions in the grid as rendered, and the data key gives
                ' the policy being moved.
                OldItemIndex = e.DraggedItems(0).ItemIndex

                'since dragging doesn't take into account paging, we have to calculate the reordering - as we need to know where we started from, and where we ended up.
                ' this up/down logic determines which direction we're moving the policy in
                If OldItemIndex > e.DestDataItem.ItemIndex Then
                    ' Dragging from row 5 to row 2 takes this branch as ReorderUAPUp(5, 2, id);
                    ' dragging from 1 to 4, or dropping on the same row, goes to ReorderUAPDown.
                    UserAccountPolicy.ReorderUAPUp(OldItemIndex, e.DestDataItem.ItemIndex, e.DraggedItems(0).GetDataKeyValue("UserAccountPolicyID"))
                Else
                    UserAccountPolicy.ReorderUAPDown(OldItemIndex, e.DestDataItem.ItemIndex, e.DraggedItems(0).GetDataKeyValue("UserAccountPolicyID"))
                End If

                RadGrid1.Rebind()

                UpdateScript = "displayPopupMessage('User Account Policy Successfully Reordered.');"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "runJavaScript", UpdateScript, True)
            End If
        End If
    End Sub

    Protected Sub RadMenu1_ItemClick(sender As Object, e As Telerik.Web.UI.RadMenuEventArgs)

        Dim SelectedValues As String = e.Item.Value
        Dim ParametersArray() As String
        ' Splitting into at most two parts keeps any "¿" inside a policy name in the second
        ' element; the value is built as ID¿Name in RadGrid1_ItemDataBound.
        ParametersArray = SelectedValues.Split({"¿"c}, 2)
        Dim SelectedMenu As String = e.Item.Text

        ' The action is chosen by the menu item's display text, so these strings must match the
        ' item texts used in RadGrid1_ItemDataBound.
        If SelectedMenu = "Apply Policy to Users" Then

            ' The policy name is URL-encoded because it is free text, whereas the ID is passed as
            ' is.
            Response.Redirect("permissions.aspx?UserAccountPolicyID=" & ParametersArray(0) & "&policyname=" & HttpContext.Current.Server.UrlEncode(ParametersArray(1)))

        ElseIf SelectedMenu = "Toggle Status - Enabled or Disabled" Then

            UserAccountPolicy.ToggleUserAccountPolicyStatus(ParametersArray(0))
            RadGrid1.Rebind()

        ElseIf SelectedMenu = "Delete" Then

            UserAccountPolicy.DeleteUserAccountPolicy(ParametersArray(0))
            RadGrid1.Rebind()

        End If

    End Sub

    Protected Sub RadGrid1_ItemDataBound(sender As Object, e As Telerik.Web.UI.GridItemEventArgs) Handles RadGrid1.ItemDataBound

        If TypeOf e.Item Is GridDataItem Then

            Dim RadMenu As Telerik.Web.UI.RadMenu = DirectCast(e.Item.FindControl("RadMenu1"), Telerik.Web.UI.RadMenu)

            Dim ItemValue As String
            Dim PolicyName As String
            ' Both values come from the row's data keys rather than its cells, so they are
            ' available even if those columns are hidden.
            Dim PolicyID As String = e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex)("UserAccountPolicyID").ToString()
            PolicyName = e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PolicyName").ToString()
            ItemValue = PolicyID & "¿" & PolicyName

            RadMenu.FindItemByText("Apply Policy to Users").Value = ItemValue
            RadMenu.FindItemByText("Toggle Status - Enabled or Disabled").Value = ItemValue
            RadMenu.FindItemByText("Delete").Value = ItemValue

            ' Only toggle and delete are disabled here; applying a policy to users stays available
            ' on a passive node.
            If Session("PassiveNode") = True Then

                RadMenu.FindItemByText("Toggle Status - Enabled or Disabled").Enabled = False
                RadMenu.FindItemByText("Delete").Enabled = False

            End If
        End If
    End Sub

    Protected Sub RadGrid1_NeedDataSource(source As Object, e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles RadGrid1.NeedDataSource
        ' The query is passed an array holding a single empty string.
        RadGrid1.DataSource = UserAccountPolicy.QueryUserAccountPolicies_Admin(New String() {""})
    End Sub

    Protected Sub AddButton_Click(sender As Object, e As System.EventArgs) Handles AddButton.Click
        Response.Redirect("add.aspx")
    End Sub

    Protected Sub RadGrid1_PreRender(sender As Object, e As EventArgs) Handles RadGrid1.PreRender
        Dim AllItems() As Telerik.Web.UI.GridItem
        Dim LabelControl As System.Web.UI.WebControls.Label
        Dim ChildItem As Telerik.Web.UI.GridNestedViewItem
        Dim CellControl As System.Web.UI.WebControls.TableCell
        Dim ParentItem As Telerik.Web.UI.GridDataItem

        ' Each nested view row belongs to one parent data row; when its Label1 is empty, the
        ' parent's expand column is emptied so no expand control appears for a row with nothing to
        ' show.
        AllItems = RadGrid1.MasterTableView.GetItems(Telerik.Web.UI.GridItemType.NestedView)
        For Each ChildItem In AllItems

            LabelControl = ChildItem.FindControl("Label1")

            If LabelControl.Text = "" Then
                ParentItem = ChildItem.ParentItem
                CellControl = ParentItem.Item("ExpandColumn")
                CellControl.Controls.Clear()
            End If
        Next

    End Sub

    Protected Sub CheckForConflicstButton_Click(sender As Object, e As EventArgs) Handles CheckForConflicstButton.Click
        Response.Redirect("checkconflicts.aspx")
    End Sub

#End Region

End Class
