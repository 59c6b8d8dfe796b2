Imports System.Globalization
Imports System.Web
Imports System.Web.Compilation
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_useraccountpolicies_default_aspx
        Inherits Global.admin_useraccountpolicies_Default

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/admin/useraccountpolicies/Default.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/admin/useraccountpolicies/Default.aspx"
                dependencies(1) = "~/admin/useraccountpolicies/Default.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "~/App_Themes/Menu.Metro.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-3.4.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8692.min.js""></script>" & vbCrLf)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlTitle
            Dim __ctrl As HtmlTitle = New HtmlTitle()
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim __ctrl As Literal = New Literal()
            litHead = __ctrl
            __ctrl.ID = "litHead"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As Telerik.Web.UI.RadCodeBlock
            Dim __ctrl As Telerik.Web.UI.RadCodeBlock = New Telerik.Web.UI.RadCodeBlock()
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control7))
            Return __ctrl
        End Function

        Private Sub __Render__control7(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            __w.Write(Telerik.Web.SkinRegistrar.GetWebResourceUrl(Me.Page, GetType(Telerik.Web.UI.RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png"))
            Me.WriteUTF8ResourceString(__w, 349, 440, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim __ctrl As Telerik.Web.UI.RadCodeBlock = New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock1 = __ctrl
            __ctrl.ID = "RadCodeBlock1"
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderRadCodeBlock1))
            Return __ctrl
        End Function

        Private Sub __RenderRadCodeBlock1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 789, 836, True)
            __w.Write(RadGrid1.ClientID)
            Me.WriteUTF8ResourceString(__w, 1625, 373, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim __ctrl As HtmlHead = New HtmlHead("head")
            Head1 = __ctrl
            __ctrl.ID = "Head1"
            Dim __ctrl1 As HtmlLink = Me.__BuildControl__control3()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlLink = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As LiteralControl = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As HtmlTitle = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As Literal = Me.__BuildControllitHead()
            __parser.AddParsedSubObject(__ctrl5)
            Dim __ctrl6 As Telerik.Web.UI.RadCodeBlock = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(__ctrl6)
            Dim __ctrl7 As Telerik.Web.UI.RadCodeBlock = Me.__BuildControlRadCodeBlock1()
            __parser.AddParsedSubObject(__ctrl7)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "     ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim __ctrl As Telerik.Web.UI.RadScriptManager = New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = __ctrl
            __ctrl.ID = "RadScriptManager1"
            __ctrl.AsyncPostBackTimeout = 3600
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As Telerik.Web.UI.AjaxUpdatedControl
            Dim __ctrl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
            __ctrl.ControlID = "RadGrid1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim __ctrl1 As Telerik.Web.UI.AjaxUpdatedControl = Me.__BuildControl__control14()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As Telerik.Web.UI.AjaxSetting
            Dim __ctrl As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
            __ctrl.AjaxControlID = "RadGrid1"
            Me.__BuildControl__control13(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Telerik.Web.UI.AjaxSettingsCollection)
            Dim __ctrl1 As Telerik.Web.UI.AjaxSetting = Me.__BuildControl__control12()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim __ctrl As Telerik.Web.UI.RadAjaxManager = New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadAjaxManager1"
            CType(__ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Me.__BuildControl__control11(__ctrl.AjaxSettings)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "        <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "     <div class=""title"">")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Image
            Dim __ctrl As Image = New Image()
            Image2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image2"
            __ctrl.ImageUrl = "~/images/black-user-account-policies-16.png"
            __ctrl.ImageAlign = ImageAlign.Baseline
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl("&nbsp;User Account Policies</div> " & vbCrLf &
                "    <div class=""line"" style=""width: 240px;""></div> " & vbCrLf &
                "    User Account Policies are used to control various user settings as they relate to their 'Preferences' area, and 'Screen Options' for Password List and Folders.<br /><br />" & vbCrLf &
                "    <strong>Note 1:</strong> By applying a User Account Policy to a user, it will disable the user's ability to modify these settings themselves.<br />" & vbCrLf &
                "    <strong>Note 2:</strong> You can have the same setting applied to a user multiple times via different policies, and you can re-order them for precedence - settings will be applied in the order you see below i.e. policies lower in the grid will take affect compared to policies higher in the grid." & vbCrLf &
                "    <br /><br /><br />" & vbCrLf & vbCrLf &
                "    <!-- HierarchyLoadMode is required as part of MasterTableView so the expand/collapse images show for the Email Notification Groups rows -->" & vbCrLf &
                "     ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        <!-- Don't need to see the following label - it's just there so we can test in the RadGrid1_PreRender method if we need to hide the expansion arrow image if there are no records -->" & vbCrLf & "        ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As Label
            Dim __ctrl As Label = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label1"
            __ctrl.Visible = False
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return __ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
            If Me.Page.GetDataItem() IsNot Nothing Then
                target.Text = Convert.ToString(Eval("UserAccountPolicyID"), CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        " & vbCrLf & "        ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "             " & vbCrLf & "                 <div style=""padding-left: 83px; padding-bottom: 5px;"">" & vbCrLf & "                     ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As Image
            Dim __ctrl As Image = New Image()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "SecurityGroupImage"
            __ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "vertical-align: middle; width: 12px; height: 12px;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return __ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Image = CType(sender, Image)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.ImageUrl = Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "UserID").ToString()) = "0", "~/images/allusers_12x12.png", IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "UserID").ToString()) = "", IIf(DataBinder.Eval(Container.DataItem, "ADSecurityGroup") = "1", "~/images/securitygroups.png", "~/images/securitygroupslocal.png"), "~/images/useraccount.png")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                     ")
            __ctrl.SetStaticString(1, " " & vbCrLf & "                     ")
            __ctrl.SetStaticString(2, vbCrLf & "                     <br />" & vbCrLf & "                </div>" & vbCrLf & vbCrLf & "          ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control27
            Return __ctrl
        End Function

        Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "Name")), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "UserID").ToString()) = "0", "", IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "UserID").ToString()) = "", IIf(DataBinder.Eval(Container.DataItem, "ADSecurityGroup") = "1", "(AD Security Group)", "(Local Security Group)"), "(" & HttpUtility.HtmlEncode(Eval("UserID")) & ")")), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control25()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As Image = Me.__BuildControl__control26()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As DataBoundLiteralControl = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(__ctrl3)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            __ctrl.TemplateControl = Me
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24))
            __ctrl.ID = "Repeater1"
            __ctrl.DataSourceID = "SqlDataSource2"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control20()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As Label = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As LiteralControl = Me.__BuildControl__control22()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As Repeater = Me.__BuildControl__control23()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As LiteralControl = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(__ctrl5)
        End Sub

        <DebuggerNonUserCode()>
        Public Function __ExtractValues__control19(ByVal __container As Control) As System.Collections.Specialized.IOrderedDictionary
            Dim __table As System.Collections.Specialized.OrderedDictionary
            Dim label1 As Label = CType(__container.FindControl("Label1"), Label)
            __table = New System.Collections.Specialized.OrderedDictionary()
            If label1 IsNot Nothing Then
                __table("UserAccountPolicyID") = label1.Text
            End If
            Return __table
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As Telerik.Web.UI.RadMenuItem
            Dim __ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Apply Policy to Users"
            __ctrl.ImageUrl = "~/images/black-user-accounts-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As Telerik.Web.UI.RadMenuItem
            Dim __ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Toggle Status - Enabled or Disabled"
            __ctrl.ImageUrl = "~/images/black-toggle-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As Telerik.Web.UI.RadMenuItem
            Dim __ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Delete"
            __ctrl.ImageUrl = "~/images/black-delete-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As Telerik.Web.UI.RadMenuItemCollection)
            Dim __ctrl1 As Telerik.Web.UI.RadMenuItem = Me.__BuildControl__control37()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As Telerik.Web.UI.RadMenuItem = Me.__BuildControl__control38()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As Telerik.Web.UI.RadMenuItem = Me.__BuildControl__control39()
            __ctrl.Add(__ctrl3)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As Telerik.Web.UI.RadMenuItem
            Dim __ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.GroupSettings.OffsetY = 2
            __ctrl.GroupSettings.OffsetX = 1
            __ctrl.PostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height:18px; margin-top: -2px; cursor: pointer;")
            __ctrl.ImageUrl = "~/images/action3.png"
            __ctrl.HoveredImageUrl = "~/images/action3_hover.png"
            __ctrl.ExpandedImageUrl = "~/images/action3_expanded.png"
            Me.__BuildControl__control36(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As Telerik.Web.UI.RadMenuItemCollection)
            Dim __ctrl1 As Telerik.Web.UI.RadMenuItem = Me.__BuildControl__control35()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As Telerik.Web.UI.RadMenu
            Dim __ctrl As Telerik.Web.UI.RadMenu = New Telerik.Web.UI.RadMenu()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadMenu1"
            __ctrl.Skin = "Metro"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 15px; z-index: 10;")
            __ctrl.OnClientItemClicking = "onGridMenuClicked"
            __ctrl.BorderColor = System.Drawing.Color.Transparent
            __ctrl.BackColor = System.Drawing.Color.Transparent
            __ctrl.ForeColor = System.Drawing.Color.Transparent
            __ctrl.ClickToOpen = True
            __ctrl.ExpandAnimation.Duration = 1
            __ctrl.CollapseAnimation.Duration = 1
            CType(__ctrl, IAttributeAccessor).SetAttribute("Value", "RootMenu")
            Me.__BuildControl__control34(__ctrl.Items)
            AddHandler __ctrl.ItemClick, AddressOf Me.RadMenu1_ItemClick
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As Control)
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control32()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As Telerik.Web.UI.RadMenu = Me.__BuildControl__control33()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As LiteralControl = Me.__BuildControl__control40()
            __parser.AddParsedSubObject(__ctrl3)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As Telerik.Web.UI.GridTemplateColumn
            Dim __ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31), Nothing)
            __ctrl.UniqueName = "ActionsColumn"
            __ctrl.HeaderText = "Actions"
            __ctrl.AllowFiltering = False
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.HeaderStyle.Width = New Unit(60.0, UnitType.Pixel)
            __ctrl.ItemStyle.Width = New Unit(60.0, UnitType.Pixel)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As Telerik.Web.UI.GridDragDropColumn
            Dim __ctrl As Telerik.Web.UI.GridDragDropColumn = New Telerik.Web.UI.GridDragDropColumn()
            __ctrl.HeaderStyle.Width = New Unit(65.0, UnitType.Pixel)
            __ctrl.Visible = True
            __ctrl.HeaderText = "Order"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            __ctrl.TemplateControl = Me
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control44
            Return __ctrl
        End Function

        Public Sub __DataBind__control44(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
            target.SetDataBoundString(0, Convert.ToString(Eval("UserAccountPolicyID"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control44()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As Telerik.Web.UI.GridTemplateColumn
            Dim __ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control43), Nothing)
            __ctrl.DataField = "UserAccountPolicyID"
            __ctrl.UniqueName = "UserAccountPolicyID"
            __ctrl.SortExpression = "UserAccountPolicyID"
            __ctrl.HeaderText = "UserAccountPolicyID"
            __ctrl.DataType = GetType(Integer)
            __ctrl.Visible = False
            Me.__BuildControl__control45(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "            ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control50
            Return __ctrl
        End Function

        Public Sub __DataBind__control50(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
            target.SetDataBoundString(0, Convert.ToString(HttpUtility.HtmlEncode(Eval("PolicyName")), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton1"
            __ctrl.CssClass = "GridHyperlink"
            __ctrl.CommandName = "EditPolicy"
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control50()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control49
            Return __ctrl
        End Function

        Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As LinkButton = CType(sender, LinkButton)
            Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
            target.CommandArgument = Convert.ToString(Eval("UserAccountPolicyID"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "            ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As Control)
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control48()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As LinkButton = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As LiteralControl = Me.__BuildControl__control51()
            __parser.AddParsedSubObject(__ctrl3)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As Telerik.Web.UI.GridTemplateColumn
            Dim __ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control47), Nothing)
            __ctrl.UniqueName = "PolicyName"
            __ctrl.DataField = "PolicyName"
            __ctrl.SortExpression = "PolicyName"
            __ctrl.HeaderText = "Policy Name"
            __ctrl.FilterControlWidth = New Unit(200.0, UnitType.Pixel)
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            __ctrl.TemplateControl = Me
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control54
            Return __ctrl
        End Function

        Public Sub __DataBind__control54(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
            target.SetDataBoundString(0, Convert.ToString(HttpUtility.HtmlEncode(Eval("PolicyDescription").ToString()), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control54()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As Telerik.Web.UI.GridTemplateColumn
            Dim __ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control53), Nothing)
            __ctrl.DataField = "PolicyDescription"
            __ctrl.UniqueName = "PolicyDescription"
            __ctrl.SortExpression = "PolicyDescription"
            __ctrl.HeaderText = "Policy Description"
            __ctrl.FilterControlWidth = New Unit(200.0, UnitType.Pixel)
            __ctrl.DataType = GetType(String)
            Me.__BuildControl__control55(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As Image
            Dim __ctrl As Image = New Image()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "EnabledImage"
            __ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "vertical-align: middle;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control58
            Return __ctrl
        End Function

        Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Image = CType(sender, Image)
            Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
            target.ImageUrl = Convert.ToString(IIf(DataBinder.Eval(Container.DataItem, "Enabled").ToString() = "False", "/images/no.png", "/images/yes.png"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
            __ctrl.TemplateControl = Me
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As Control)
            Dim __ctrl1 As Image = Me.__BuildControl__control58()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As LiteralControl = Me.__BuildControl__control59()
            __parser.AddParsedSubObject(__ctrl2)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control60(ByVal __ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As Telerik.Web.UI.GridTemplateColumn
            Dim __ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control57), Nothing)
            __ctrl.DataField = "Enabled"
            __ctrl.UniqueName = "Enabled"
            __ctrl.SortExpression = "Enabled"
            __ctrl.HeaderText = "Enabled"
            __ctrl.DataType = GetType(Boolean)
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.HeaderStyle.Width = New Unit(100.0, UnitType.Pixel)
            __ctrl.Reorderable = False
            __ctrl.AllowFiltering = False
            Me.__BuildControl__control60(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As Telerik.Web.UI.GridColumnCollection)
            Dim __ctrl1 As Telerik.Web.UI.GridTemplateColumn = Me.__BuildControl__control30()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As Telerik.Web.UI.GridDragDropColumn = Me.__BuildControl__control41()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As Telerik.Web.UI.GridTemplateColumn = Me.__BuildControl__control42()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As Telerik.Web.UI.GridTemplateColumn = Me.__BuildControl__control46()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As Telerik.Web.UI.GridTemplateColumn = Me.__BuildControl__control52()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As Telerik.Web.UI.GridTemplateColumn = Me.__BuildControl__control56()
            __ctrl.Add(__ctrl6)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As Telerik.Web.UI.GridRelationFields
            Dim __ctrl As Telerik.Web.UI.GridRelationFields = New Telerik.Web.UI.GridRelationFields()
            __ctrl.DetailKeyField = "UserAccountPolicyID"
            __ctrl.MasterKeyField = "UserAccountPolicyID"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control62(ByVal __ctrl As Telerik.Web.UI.GridTableViewRelation)
            Dim __ctrl1 As Telerik.Web.UI.GridRelationFields = Me.__BuildControl__control63()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(ByVal __ctrl As Telerik.Web.UI.GridNestedViewSettings)
            __ctrl.DataSourceID = "SqlDataSource2"
            Me.__BuildControl__control62(__ctrl.ParentTableRelation)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As Telerik.Web.UI.GridTableView)
            __ctrl.NestedViewTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control19))
            Dim keyNames(1) As String
            keyNames(0) = "UserAccountPolicyID"
            keyNames(1) = "PolicyName"
            __ctrl.DataKeyNames = keyNames
            keyNames = New String(1) {}
            keyNames(0) = "UserAccountPolicyID"
            keyNames(1) = "PolicyName"
            __ctrl.ClientDataKeyNames = keyNames
            __ctrl.PagerStyle.Mode = Telerik.Web.UI.GridPagerMode.NextPrevNumericAndAdvanced
            __ctrl.HierarchyLoadMode = Telerik.Web.UI.GridChildLoadMode.ServerOnDemand
            Me.__BuildControl__control29(__ctrl.Columns)
            Me.__BuildControl__control61(__ctrl.NestedViewSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(ByVal __ctrl As Telerik.Web.UI.GridGroupingSettings)
            __ctrl.CaseSensitive = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control66(ByVal __ctrl As Telerik.Web.UI.GridSelecting)
            __ctrl.AllowRowSelect = True
            __ctrl.EnableDragToSelectRows = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control67(ByVal __ctrl As Telerik.Web.UI.GridResizing)
            __ctrl.AllowResizeToFit = True
            __ctrl.AllowColumnResize = True
            __ctrl.AllowRowResize = False
            __ctrl.ResizeGridOnColumnResize = False
            __ctrl.ClipCellContentOnResize = False
            __ctrl.EnableRealTimeResize = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control65(ByVal __ctrl As Telerik.Web.UI.GridClientSettings)
            __ctrl.EnableRowHoverStyle = True
            __ctrl.AllowRowsDragDrop = True
            Me.__BuildControl__control66(__ctrl.Selecting)
            Me.__BuildControl__control67(__ctrl.Resizing)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(ByVal __ctrl As Telerik.Web.UI.AnimationSettings)
            __ctrl.Type = Telerik.Web.UI.AnimationType.OutQuint
            __ctrl.Duration = 200
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As Telerik.Web.UI.GridFilterMenu)
            __ctrl.Skin = "Metro"
            __ctrl.EnableTheming = True
            Me.__BuildControl__control69(__ctrl.CollapseAnimation)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadGrid1() As Telerik.Web.UI.RadGrid
            Dim __ctrl As Telerik.Web.UI.RadGrid = New Telerik.Web.UI.RadGrid()
            RadGrid1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadGrid1"
            __ctrl.AllowPaging = True
            __ctrl.AllowSorting = True
            __ctrl.ShowStatusBar = True
            __ctrl.Skin = "Metro"
            __ctrl.AutoGenerateColumns = False
            __ctrl.AllowFilteringByColumn = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("AllowColumnResize", "True")
            __ctrl.PageSize = 10
            __ctrl.EnableLinqExpressions = False
            Me.__BuildControl__control18(__ctrl.MasterTableView)
            Me.__BuildControl__control64(__ctrl.GroupingSettings)
            Me.__BuildControl__control65(__ctrl.ClientSettings)
            Me.__BuildControl__control68(__ctrl.FilterMenu)
            AddHandler __ctrl.RowDrop, AddressOf Me.RadGrid_RowDrop
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As Parameter
            Dim __ctrl As Parameter = New Parameter()
            __ctrl.Name = "UserAccountPolicyID"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control71(ByVal __ctrl As ParameterCollection)
            Dim __ctrl1 As Parameter = Me.__BuildControl__control72()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource2() As SqlDataSource
            Dim __ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource2 = __ctrl
            __ctrl.ID = "SqlDataSource2"
            __ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("PasswordstateConnectionString"), CultureInfo.CurrentCulture)
            __ctrl.SelectCommand = "SELECT UserAccountPolicies.UserAccountPolicyID, UserAccounts.UserID, COALESCE(UserAccounts.FirstName, '') + ' ' + COALESCE(UserAccounts.Surname, '') AS Name, '' AS ADSecurityGroup FROM [UserAccounts] INNER JOIN [UserAccountPoliciesACL] ON UserAccountPoliciesACL.UserID = UserAccounts.UserID INNER JOIN [UserAccountPolicies] ON UserAccountPolicies.UserAccountPolicyID = UserAccountPoliciesACL.UserAccountPolicyID WHERE UserAccountPolicies.UserAccountPolicyID = @UserAccountPolicyID UNION SELECT UserAccountPolicies.UserAccountPolicyID, '' AS UserID, SecurityGroups.SecurityGroupName As Name, SecurityGroups.ADSecurityGroup FROM [SecurityGroups] INNER JOIN [UserAccountPoliciesACL] ON UserAccountPoliciesACL.SecurityGroupID = SecurityGroups.SecurityGroupID INNER JOIN [UserAccountPolicies] ON UserAccountPolicies.UserAccountPolicyID = UserAccountPoliciesACL.UserAccountPolicyID WHERE UserAccountPolicies.UserAccountPolicyID = @UserAccountPolicyID UNION SELECT UserAccountPolicies.UserAccountPolicyID, '0' AS UserID, 'All Users & Security Groups' As Name, '' AS ADSecurityGroup FROM [UserAccountPolicies] INNER JOIN [UserAccountPoliciesACL] ON UserAccountPolicies.UserAccountPolicyID = UserAccountPoliciesACL.UserAccountPolicyID  WHERE UserAccountPoliciesACL.UserID = '0' AND UserAccountPoliciesACL.SecurityGroupID = 0 AND UserAccountPolicies.UserAccountPolicyID = @UserAccountPolicyID ORDER BY Name"
            Me.__BuildControl__control71(__ctrl.SelectParameters)
            __ctrl.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("PasswordstateConnectionString"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    <div style=""margin-top: 8px;"">" & vbCrLf & "    ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl("Add")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAddButton() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            AddButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "AddButton"
            __ctrl.CssClass = "stLink"
            __ctrl.CausesValidation = False
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control74()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl("&nbsp;|&nbsp;" & vbCrLf & "        ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl("Check For Conflicts")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCheckForConflicstButton() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            CheckForConflicstButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "CheckForConflicstButton"
            __ctrl.CssClass = "stLink"
            __ctrl.OnClientClick = "showLoadingAnimation();"
            __ctrl.CausesValidation = False
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control76()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl("&nbsp;|&nbsp;" & vbCrLf & "    ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As Telerik.Web.UI.RadComboBoxItem
            Dim __ctrl As Telerik.Web.UI.RadComboBoxItem = New Telerik.Web.UI.RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Grid Layout Actions..."
            __ctrl.Font.Italic = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As Telerik.Web.UI.RadComboBoxItem
            Dim __ctrl As Telerik.Web.UI.RadComboBoxItem = New Telerik.Web.UI.RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Save Grid Layout"
            __ctrl.Value = "Save"
            __ctrl.ImageUrl = "/images/black-save-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As Telerik.Web.UI.RadComboBoxItem
            Dim __ctrl As Telerik.Web.UI.RadComboBoxItem = New Telerik.Web.UI.RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 10 Records"
            __ctrl.Value = "10"
            __ctrl.ImageUrl = "/images/black-bars-10-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As Telerik.Web.UI.RadComboBoxItem
            Dim __ctrl As Telerik.Web.UI.RadComboBoxItem = New Telerik.Web.UI.RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 20 Records"
            __ctrl.Value = "20"
            __ctrl.ImageUrl = "/images/black-bars-20-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84() As Telerik.Web.UI.RadComboBoxItem
            Dim __ctrl As Telerik.Web.UI.RadComboBoxItem = New Telerik.Web.UI.RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 30 Records"
            __ctrl.Value = "30"
            __ctrl.ImageUrl = "/images/black-bars-30-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As Telerik.Web.UI.RadComboBoxItem
            Dim __ctrl As Telerik.Web.UI.RadComboBoxItem = New Telerik.Web.UI.RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 40 Records"
            __ctrl.Value = "40"
            __ctrl.ImageUrl = "/images/black-bars-40-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As Telerik.Web.UI.RadComboBoxItem
            Dim __ctrl As Telerik.Web.UI.RadComboBoxItem = New Telerik.Web.UI.RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 50 Records"
            __ctrl.Value = "50"
            __ctrl.ImageUrl = "/images/black-bars-50-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As Telerik.Web.UI.RadComboBoxItem
            Dim __ctrl As Telerik.Web.UI.RadComboBoxItem = New Telerik.Web.UI.RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to All Records"
            __ctrl.Value = "0"
            __ctrl.ImageUrl = "/images/black-bars-all-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control79(ByVal __ctrl As Telerik.Web.UI.RadComboBoxItemCollection)
            Dim __ctrl1 As Telerik.Web.UI.RadComboBoxItem = Me.__BuildControl__control80()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As Telerik.Web.UI.RadComboBoxItem = Me.__BuildControl__control81()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As Telerik.Web.UI.RadComboBoxItem = Me.__BuildControl__control82()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As Telerik.Web.UI.RadComboBoxItem = Me.__BuildControl__control83()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As Telerik.Web.UI.RadComboBoxItem = Me.__BuildControl__control84()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As Telerik.Web.UI.RadComboBoxItem = Me.__BuildControl__control85()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As Telerik.Web.UI.RadComboBoxItem = Me.__BuildControl__control86()
            __ctrl.Add(__ctrl7)
            Dim __ctrl8 As Telerik.Web.UI.RadComboBoxItem = Me.__BuildControl__control87()
            __ctrl.Add(__ctrl8)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlGridActionsComboBox() As Telerik.Web.UI.RadComboBox
            Dim __ctrl As Telerik.Web.UI.RadComboBox = New Telerik.Web.UI.RadComboBox()
            GridActionsComboBox = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "GridActionsComboBox"
            __ctrl.Skin = "Metro"
            __ctrl.Width = New Unit(160.0, UnitType.Pixel)
            __ctrl.AutoPostBack = True
            __ctrl.OnClientSelectedIndexChanging = "GridActionsIndexChanging"
            Me.__BuildControl__control79(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLoadingAnimation() As Image
            Dim __ctrl As Image = New Image()
            LoadingAnimation = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LoadingAnimation"
            __ctrl.BorderStyle = BorderStyle.None
            __ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            __ctrl.ImageUrl = "~/images/loading.gif"
            __ctrl.ImageAlign = ImageAlign.AbsMiddle
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 5px; display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlGridActions() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            GridActions = __ctrl
            __ctrl.ID = "GridActions"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display:inline;")
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control78()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As Telerik.Web.UI.RadComboBox = Me.__BuildControlGridActionsComboBox()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As LiteralControl = Me.__BuildControl__control88()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As Image = Me.__BuildControlLoadingAnimation()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As LiteralControl = Me.__BuildControl__control89()
            __parser.AddParsedSubObject(__ctrl5)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control90() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    </div>" & vbCrLf & "    </div>" & vbCrLf & "    ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim __ctrl As Telerik.Web.UI.RadAjaxPanel = New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "MainPanel"
            __ctrl.Width = New Unit(100.0, UnitType.Percentage)
            __ctrl.Height = New Unit(100.0, UnitType.Percentage)
            __ctrl.CssClass = "mainPanel"
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control16()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As Image = Me.__BuildControlImage2()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As LiteralControl = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As Telerik.Web.UI.RadGrid = Me.__BuildControlRadGrid1()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As LiteralControl = Me.__BuildControl__control70()
            __parser.AddParsedSubObject(__ctrl5)
            Dim __ctrl6 As SqlDataSource = Me.__BuildControlSqlDataSource2()
            __parser.AddParsedSubObject(__ctrl6)
            Dim __ctrl7 As LiteralControl = Me.__BuildControl__control73()
            __parser.AddParsedSubObject(__ctrl7)
            Dim __ctrl8 As LinkButton = Me.__BuildControlAddButton()
            __parser.AddParsedSubObject(__ctrl8)
            Dim __ctrl9 As LiteralControl = Me.__BuildControl__control75()
            __parser.AddParsedSubObject(__ctrl9)
            Dim __ctrl10 As LinkButton = Me.__BuildControlCheckForConflicstButton()
            __parser.AddParsedSubObject(__ctrl10)
            Dim __ctrl11 As LiteralControl = Me.__BuildControl__control77()
            __parser.AddParsedSubObject(__ctrl11)
            Dim __ctrl12 As HtmlGenericControl = Me.__BuildControlGridActions()
            __parser.AddParsedSubObject(__ctrl12)
            Dim __ctrl13 As LiteralControl = Me.__BuildControl__control90()
            __parser.AddParsedSubObject(__ctrl13)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    " & vbCrLf & "    ")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control9()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As Telerik.Web.UI.RadScriptManager = Me.__BuildControlRadScriptManager1()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As LiteralControl = Me.__BuildControl__control10()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As Telerik.Web.UI.RadAjaxManager = Me.__BuildControlRadAjaxManager1()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As LiteralControl = Me.__BuildControl__control15()
            __parser.AddParsedSubObject(__ctrl5)
            Dim __ctrl6 As Telerik.Web.UI.RadAjaxPanel = Me.__BuildControlMainPanel()
            __parser.AddParsedSubObject(__ctrl6)
            Dim __ctrl7 As LiteralControl = Me.__BuildControl__control91()
            __parser.AddParsedSubObject(__ctrl7)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control92() As LiteralControl
            Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_useraccountpolicies_default_aspx)
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            Me.InitializeCulture()
            Dim __ctrl1 As LiteralControl = Me.__BuildControl__control2()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlHead = Me.__BuildControlHead1()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As LiteralControl = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As HtmlForm = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As LiteralControl = Me.__BuildControl__control92()
            __parser.AddParsedSubObject(__ctrl5)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -775188796
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
