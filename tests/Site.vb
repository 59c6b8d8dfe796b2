Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql
Imports Xunit

' The tests share one database: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A browser's session with the started site: its own cookies, the last response and page.</summary>
Public Class Browser
    Public Const PagePath = "/admin/useraccountpolicies/Default.aspx"
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer()}) With {
        .BaseAddress = New Uri("http://127.0.0.1:8080")}
    Public Property Response As HttpResponseMessage
    Public Property Html As String = ""

    ''' <summary>Signs in through the sign-in stand-in, unless userID is Nothing.</summary>
    Public Sub New(Optional userID As String = "admin", Optional passiveNode As Boolean = False)
        If userID IsNot Nothing Then
            [Get]("/login.aspx?UserID=" & userID & "&PassiveNode=" & passiveNode & "&ScreenResolution=1920x1080&ReturnUrl=" & PagePath)
            Assert.Equal(PagePath, Location)
        End If
    End Sub

    Public Function [Get](Optional path As String = PagePath) As Browser
        Return Send(New HttpRequestMessage(HttpMethod.Get, path))
    End Function

    ''' <summary>Posts the page back as __doPostBack(target, argument) does, with the combo box's value.</summary>
    Public Function PostBack(target As String, Optional argument As String = "", Optional comboValue As String = Nothing) As Browser
        Dim fields = Regex.Matches(Html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]+"" value=""([^""]*)""").
            ToDictionary(Function(m) m.Groups(1).Value, Function(m) WebUtility.HtmlDecode(m.Groups(2).Value))
        fields("__EVENTTARGET") = target
        fields("__EVENTARGUMENT") = argument
        Dim selected = Regex.Match(Html, "<select name=""GridActionsComboBox""(?![^>]*disabled)[^>]*>.*?<option value=""([^""]*)"" selected", RegexOptions.Singleline)
        If comboValue IsNot Nothing OrElse selected.Success Then fields("GridActionsComboBox") = If(comboValue, WebUtility.HtmlDecode(selected.Groups(1).Value))
        Return Send(New HttpRequestMessage(HttpMethod.Post, PagePath) With {.Content = New FormUrlEncodedContent(fields)})
    End Function

    Private Function Send(request As HttpRequestMessage) As Browser
        Response = client.Send(request)
        Html = Response.Content.ReadAsStringAsync().Result
        Assert.True(Response.StatusCode < HttpStatusCode.InternalServerError, Html)
        Return Me
    End Function

    Public ReadOnly Property Location As String
        Get
            Return Response.Headers.Location?.OriginalString
        End Get
    End Property

    ''' <summary>The policy names that the grid shows, in order.</summary>
    Public Function PolicyNames() As List(Of String)
        Return Regex.Matches(Html, "class=""GridHyperlink""[^>]*>([^<]*)</a>").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    ''' <summary>Whether the page registered the popup with that text.</summary>
    Public Function ShowsPopup(text As String) As Boolean
        Return Html.Contains("displayPopupMessage('" & text & "');")
    End Function

    Public Shared Function RowControl(itemIndex As Integer, id As String) As String
        Return "RadGrid1$ctl00$i" & itemIndex & "$" & id
    End Function
End Class

''' <summary>The test database, through Npgsql.</summary>
Public Module Db
    Private Const ConnectionString = "Host=127.0.0.1;Database=backend;Username=backend;Password=backend"

    ''' <summary>Runs SQL with $1, $2 … parameters; returns the first column of each row.</summary>
    Public Function Query(sql As String, ParamArray values() As Object) As List(Of Object)
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For Each value In values
                    command.Parameters.Add(New NpgsqlParameter With {.Value = value})
                Next
                Dim result As New List(Of Object)
                Using reader = command.ExecuteReader()
                    Do While reader.Read()
                        If reader.FieldCount > 0 Then result.Add(reader(0))
                    Loop
                End Using
                Return result
            End Using
        End Using
    End Function

    ''' <summary>Empties the tables and gives the user "admin" the page's role; then adds the policies in
    ''' that precedence order (descriptions "About " and the name), returning their IDs. The IDs run against
    ''' the order, so that the grid is seen to follow the order and not the IDs.</summary>
    Public Function Reset(ParamArray policyNames() As String) As List(Of Integer)
        Query("TRUNCATE UserAccounts, SecurityGroups, UserAccountPolicies, UserAccountPoliciesACL, SecurityAdminRoles, GridSettings")
        Query("INSERT INTO SecurityAdminRoles VALUES ('admin', 'PS User Account Policies'), ('other', 'PS User Account Policies')")
        Dim ids As New List(Of Integer)
        For place = policyNames.Length - 1 To 0 Step -1
            ids.Insert(0, Query("INSERT INTO UserAccountPolicies (PolicyName, PolicyDescription, DisplayOrder) VALUES ($1, $2, $3) RETURNING UserAccountPolicyID",
                                policyNames(place), "About " & policyNames(place), place)(0))
        Next
        Return ids
    End Function

    Public Function Numbered(count As Integer) As String()
        Return Enumerable.Range(1, count).Select(Function(n) "Policy " & n).ToArray()
    End Function

    ''' <summary>The policy names in precedence order.</summary>
    Public Function PolicyOrder() As List(Of String)
        Return Query("SELECT PolicyName FROM UserAccountPolicies ORDER BY DisplayOrder, UserAccountPolicyID").Cast(Of String).ToList()
    End Function
End Module
