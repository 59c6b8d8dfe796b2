' Stand-in for the Telerik.Web.UI control suite, which no package registry serves: the script manager,
' AJAX, menu and combo box types that the User Account Policies page uses, written from the page's calls.
' Full postbacks only: no Telerik client script, no AJAX and no skins.
Imports System.Collections.Specialized
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web
    Public NotInheritable Class SkinRegistrar
        Public Shared Function GetWebResourceUrl(page As Page, type As Type, resourceName As String) As String
            Return page.ClientScript.GetWebResourceUrl(type, resourceName)
        End Function
    End Class
End Namespace

Namespace Telerik.Web.UI
    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ''' <summary>Keeps its settings; with full postbacks there is nothing to render.</summary>
    Public Class RadAjaxManager
        Inherits WebControl
        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class AjaxSettingsCollection
        Inherits List(Of AjaxSetting)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
    End Class

    Public Enum AnimationType
        OutQuint
    End Enum

    Public Class AnimationSettings
        Public Property Type As AnimationType
        Public Property Duration As Integer
    End Class

    Public Class ControlItem
        Inherits WebControl
        Public Property Text As String = ""
        Public Property Value As String = ""
        Public Property ImageUrl As String
    End Class

    Public Class MenuItemGroupSettings
        Public Property OffsetX As Integer
        Public Property OffsetY As Integer
    End Class

    Public Class RadMenuItem
        Inherits ControlItem
        Public Property PostBack As Boolean = True
        Public Property FocusedCssClass As String
        Public Property HoveredImageUrl As String
        Public Property ExpandedImageUrl As String
        Public ReadOnly Property GroupSettings As New MenuItemGroupSettings
        Public ReadOnly Property Items As New RadMenuItemCollection
    End Class

    Public Class RadMenuItemCollection
        Inherits List(Of RadMenuItem)
    End Class

    Public Class RadMenuEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As RadMenuItem

        Public Sub New(item As RadMenuItem)
            Me.Item = item
        End Sub
    End Class

    ''' <summary>Renders every item as a list, nested under its parent; a click on an item that posts back
    ''' raises ItemClick. The argument is the item's path of indexes, such as "0:2".</summary>
    Public Class RadMenu
        Inherits WebControl
        Implements IPostBackEventHandler

        Public Event ItemClick(sender As Object, e As RadMenuEventArgs)
        Public ReadOnly Property Items As New RadMenuItemCollection
        ''' <summary>
        ''' The stub keeps Skin, both animations, OnClientItemClicking and ClickToOpen but never
        ''' reads them. Telerik's RadMenu uses them for its look, the motion of its pop-ups, a
        ''' client-side handler and opening child groups on click.
        ''' </summary>
        Public ReadOnly Property ExpandAnimation As New AnimationSettings
        Public ReadOnly Property CollapseAnimation As New AnimationSettings
        Public Property Skin As String
        Public Property OnClientItemClicking As String
        Public Property ClickToOpen As Boolean

        Public Function FindItemByText(text As String) As RadMenuItem
            Dim pending As New Queue(Of RadMenuItem)(Items)
            Do While pending.Count > 0
                Dim item = pending.Dequeue()
                If item.Text = text Then Return item
                item.Items.ForEach(AddressOf pending.Enqueue)
            Loop
            Return Nothing
        End Function

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            RenderItems(writer, Items, "")
        End Sub

        ''' <summary>
        ''' Every level is written out at once and stays visible, unlike Telerik's menu, which shows
        ''' child items in pop-up groups.
        ''' </summary>
        Private Sub RenderItems(writer As HtmlTextWriter, items As RadMenuItemCollection, path As String)
            writer.Write("<ul class=""rmGroup"">")
            For index = 0 To items.Count - 1
                Dim item = items(index)
                writer.Write("<li>")
                If Not String.IsNullOrEmpty(item.ImageUrl) Then writer.Write("<img src=""{0}"" alt="""" />", ResolveClientUrl(item.ImageUrl))
                Dim text = HttpUtility.HtmlEncode(item.Text)
                If item.PostBack AndAlso item.Enabled Then
                    writer.Write("<a href=""{0}"">{1}</a>", HttpUtility.HtmlAttributeEncode(Page.ClientScript.GetPostBackClientHyperlink(Me, path & index)), text)
                ElseIf text <> "" Then
                    writer.Write("<span class=""{0}"">{1}</span>", If(item.Enabled, "rmText", "rmDisabled"), text)
                End If
                If item.Items.Count > 0 Then RenderItems(writer, item.Items, path & index & ":")
                writer.Write("</li>")
            Next
            writer.Write("</ul>")
        End Sub

        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Dim item As RadMenuItem = Nothing
            Dim level = Items
            For Each index In eventArgument.Split(":"c)
                item = level(CInt(index))
                level = item.Items
            Next
            If item.Enabled Then RaiseEvent ItemClick(Me, New RadMenuEventArgs(item))
        End Sub
    End Class

    Public Class RadComboBoxItem
        Inherits ControlItem
    End Class

    Public Class RadComboBoxItemCollection
        Inherits List(Of RadComboBoxItem)
    End Class

    ''' <summary>
    ''' Carries no data in this stub; Telerik's version gives the new and old Text and Value.
    ''' </summary>
    Public Class RadComboBoxSelectedIndexChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A select element; an item's value is its Text when it has no Value.</summary>
    Public Class RadComboBox
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Event SelectedIndexChanged(sender As Object, e As RadComboBoxSelectedIndexChangedEventArgs)
        Public ReadOnly Property Items As New RadComboBoxItemCollection
        Public Property Skin As String
        ''' <summary>
        ''' Kept but not rendered, so no client-side handler runs before a change, unlike Telerik.
        ''' </summary>
        Public Property OnClientSelectedIndexChanging As String
        Public Property AutoPostBack As Boolean

        ''' <summary>
        ''' Private in this stub, while Telerik's RadComboBox has a public SelectedIndex.
        ''' </summary>
        Private Property SelectedIndex As Integer
            Get
                Return If(ViewState("SelectedIndex"), 0)
            End Get
            Set(value As Integer)
                ViewState("SelectedIndex") = value
            End Set
        End Property

        Public Property SelectedValue As String
            Get
                Return ValueOf(Items(SelectedIndex))
            End Get
            Set(value As String)
                SelectedIndex = Items.FindIndex(Function(item) ValueOf(item) = value)
            End Set
        End Property

        Private Shared Function ValueOf(item As RadComboBoxItem) As String
            Return If(item.Value = "", item.Text, item.Value)
        End Function

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Select
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            If AutoPostBack Then writer.AddAttribute(HtmlTextWriterAttribute.Onchange, Page.ClientScript.GetPostBackEventReference(Me, ""))
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For index = 0 To Items.Count - 1
                writer.Write("<option value=""{0}""{1}>{2}</option>", HttpUtility.HtmlAttributeEncode(ValueOf(Items(index))),
                             If(index = SelectedIndex, " selected=""selected""", ""), HttpUtility.HtmlEncode(Items(index).Text))
            Next
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim index = Items.FindIndex(Function(item) ValueOf(item) = postCollection(postDataKey))
            If index < 0 OrElse index = SelectedIndex Then Return False
            SelectedIndex = index
            Return True
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            RaiseEvent SelectedIndexChanged(Me, New RadComboBoxSelectedIndexChangedEventArgs())
        End Sub
    End Class
End Namespace
