Imports System.Data

Namespace Passwordstate
    ''' <summary>User Account Policies, kept in precedence order: the order in which they are applied.</summary>
    Public Class UserAccountPolicy
        Public Shared Function QueryUserAccountPolicies_Admin(ByVal Filters() As String) As DataTable
            Return QueryTable("SELECT UserAccountPolicyID, PolicyName, PolicyDescription, Enabled FROM UserAccountPolicies ORDER BY DisplayOrder, UserAccountPolicyID")
        End Function

        Public Shared Sub ToggleUserAccountPolicyStatus(ByVal UserAccountPolicyID As Integer)
            Execute("UPDATE UserAccountPolicies SET Enabled = CASE WHEN Enabled = @True THEN @False ELSE @True END WHERE UserAccountPolicyID = @UserAccountPolicyID",
                    "@True", True, "@False", False, "@UserAccountPolicyID", UserAccountPolicyID)
        End Sub

        ''' <summary>Deletes the policy and the entries that apply it to users and security groups.</summary>
        Public Shared Sub DeleteUserAccountPolicy(ByVal UserAccountPolicyID As Integer)
            Execute("DELETE FROM UserAccountPoliciesACL WHERE UserAccountPolicyID = @UserAccountPolicyID", "@UserAccountPolicyID", UserAccountPolicyID)
            Execute("DELETE FROM UserAccountPolicies WHERE UserAccountPolicyID = @UserAccountPolicyID", "@UserAccountPolicyID", UserAccountPolicyID)
        End Sub

        ''' <summary>Moves the policy up by as many places as the grid's item indexes differ.</summary>
        Public Shared Sub ReorderUAPUp(ByVal OldIndex As Integer, ByVal NewIndex As Integer, ByVal UserAccountPolicyID As Integer)
            MovePolicy(UserAccountPolicyID, NewIndex - OldIndex)
        End Sub

        ''' <summary>Moves the policy down by as many places as the grid's item indexes differ.</summary>
        Public Shared Sub ReorderUAPDown(ByVal OldIndex As Integer, ByVal NewIndex As Integer, ByVal UserAccountPolicyID As Integer)
            MovePolicy(UserAccountPolicyID, NewIndex - OldIndex)
        End Sub

        ' Item indexes count from the top of the grid's page, so the move is taken from the policy's place
        ' in the whole order; the others shift to make room, and every policy's DisplayOrder is written again.
        Private Shared Sub MovePolicy(ByVal UserAccountPolicyID As Integer, ByVal Places As Integer)
            Dim Order = QueryUserAccountPolicies_Admin(Nothing).Rows.Cast(Of DataRow)().Select(Function(Row) CInt(Row("UserAccountPolicyID"))).ToList()
            Dim NewPlace = Math.Max(0, Math.Min(Order.Count - 1, Order.IndexOf(UserAccountPolicyID) + Places))
            Order.Remove(UserAccountPolicyID)
            Order.Insert(NewPlace, UserAccountPolicyID)
            For Place = 0 To Order.Count - 1
                Execute("UPDATE UserAccountPolicies SET DisplayOrder = @DisplayOrder WHERE UserAccountPolicyID = @UserAccountPolicyID",
                        "@DisplayOrder", Place, "@UserAccountPolicyID", Order(Place))
            Next
        End Sub
    End Class
End Namespace
