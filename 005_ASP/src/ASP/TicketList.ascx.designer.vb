Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_ticketlist_ascx
    Inherits Global.TicketDesk.Controls.TicketList

    Private Shared __initialized As Boolean

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Controls/TicketList.ascx"
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As ProfileCommon
        Get
            Return CType(Me.Context.Profile,ProfileCommon)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As Global.System.Web.HttpApplication
        Get
            Return Me.Context.ApplicationInstance
        End Get
    End Property

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "10"
        item.Value = "10"
        Return item
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "20"
        item.Value = "20"
        Return item
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "30"
        item.Value = "30"
        Return item
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "50"
        item.Value = "50"
        Return item
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "100"
        item.Value = "100"
        Return item
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
        Dim item10 As ListItem = __BuildControl__control3()
        __ctrl.Add(item10)
        Dim item20 As ListItem = __BuildControl__control4()
        __ctrl.Add(item20)
        Dim item30 As ListItem = __BuildControl__control5()
        __ctrl.Add(item30)
        Dim item50 As ListItem = __BuildControl__control6()
        __ctrl.Add(item50)
        Dim item100 As ListItem = __BuildControl__control7()
        __ctrl.Add(item100)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlPageSizeDropDownList() As DropDownList
        Dim dropDown As DropDownList = New DropDownList()
        PageSizeDropDownList = dropDown
        dropDown.ApplyStyleSheetSkin(Me.Page)
        dropDown.TabIndex = CShort(1)
        dropDown.ID = "PageSizeDropDownList"
        dropDown.AutoPostBack = True
        __BuildControl__control2(dropDown.Items)
        RemoveHandler dropDown.Load, AddressOf MyBase.PageSizeDropDownList_Load
        AddHandler dropDown.Load, AddressOf MyBase.PageSizeDropDownList_Load
        RemoveHandler dropDown.SelectedIndexChanged, AddressOf MyBase.PageSizeDropDownList_SelectedIndexChanged
        AddHandler dropDown.SelectedIndexChanged, AddressOf MyBase.PageSizeDropDownList_SelectedIndexChanged
        Return dropDown
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "TicketIdLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control9
        Return label
    End Function

    Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Convert.ToString(Me.Eval("TicketId"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "TypeLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control10
        Return label
    End Function

    Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Type"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As HyperLink
        Dim link As HyperLink = New HyperLink()
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me.Page)
        link.ID = "TitleLabel"
        AddHandler link.DataBinding, AddressOf __DataBinding__control11
        Return link
    End Function

    Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As EventArgs)
        Dim link As HyperLink = CType(sender, HyperLink)
        link.NavigateUrl = Convert.ToString(String.Format("~/ViewTicket.aspx?id={0}", Me.Eval("TicketId")), CultureInfo.CurrentCulture)
        link.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Title"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "OwnerLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control12
        Return label
    End Function

    Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Global.TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(Me.Eval("Owner"), String)), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "AssignedToLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control13
        Return label
    End Function

    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Global.TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(Me.Eval("AssignedTo"), String)), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "CurrentStatusLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control14
        Return label
    End Function

    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("CurrentStatus"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "CategoryLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control15
        Return label
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Category"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "PriorityLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control16
        Return label
    End Function

    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Priority"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "CreatedDateLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control17
        Return label
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Convert.ToString(DirectCast(Me.Eval("CreatedDate"), DateTime).ToString("d"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "LastUpdateDateLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control18
        Return label
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Convert.ToString(DirectCast(Me.Eval("LastUpdateDate"), DateTime).ToString("d"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <tr class=""TicketListAltRow"">" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim ticketIdLabel As Label = __BuildControl__control9()
        parser.AddParsedSubObject(ticketIdLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim typeLabel As Label = __BuildControl__control10()
        parser.AddParsedSubObject(typeLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td style=""white-space: normal;"">" & vbCrLf & "                    "))
        Dim titleLink As HyperLink = __BuildControl__control11()
        parser.AddParsedSubObject(titleLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim ownerLabel As Label = __BuildControl__control12()
        parser.AddParsedSubObject(ownerLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim assignedToLabel As Label = __BuildControl__control13()
        parser.AddParsedSubObject(assignedToLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim currentStatusLabel As Label = __BuildControl__control14()
        parser.AddParsedSubObject(currentStatusLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim categoryLabel As Label = __BuildControl__control15()
        parser.AddParsedSubObject(categoryLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim priorityLabel As Label = __BuildControl__control16()
        parser.AddParsedSubObject(priorityLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim createdDateLabel As Label = __BuildControl__control17()
        parser.AddParsedSubObject(createdDateLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim lastUpdateDateLabel As Label = __BuildControl__control18()
        parser.AddParsedSubObject(lastUpdateDateLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "TicketIdSortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "TicketId"
        sortLink.Text = "ID"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control31() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionTicketId"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control30()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control31()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "TypeSortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "Type"
        sortLink.Text = "Type"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionType"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control33()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control34()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control36() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "TitleSortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "Title"
        sortLink.Text = "Title"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionTitle"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 100%; white-space: normal;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control36()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control37()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control39() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "OwnerSortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "Owner"
        sortLink.Text = "Owner"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control40() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionOwner"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control38() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control39()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control40()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "AssignedToSortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "AssignedTo"
        sortLink.Text = "Assigned"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control43() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionAssignedTo"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control41() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control42()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control43()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "CurrentStatusSortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "CurrentStatus"
        sortLink.Text = "Status"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control46() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionCurrentStatus"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control44() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control45()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control46()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control48() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "CategorySortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "Category"
        sortLink.Text = "Category"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control49() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionCategory"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control47() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control48()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control49()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control51() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "PrioritySortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "Priority"
        sortLink.Text = "Priority"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control52() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionPriority"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control50() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control51()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control52()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control54() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "CreatedDateSortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "CreatedDate"
        sortLink.Text = "Created"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control55() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionCreatedDate"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control53() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control54()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control55()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control57() As LinkButton
        Dim sortLink As LinkButton = New LinkButton()
        sortLink.ApplyStyleSheetSkin(Me.Page)
        sortLink.CssClass = "SortLink"
        sortLink.ID = "LastUpdateDateSortLink"
        sortLink.CommandName = "Sort"
        sortLink.CommandArgument = "LastUpdateDate"
        sortLink.Text = "Updated"
        RemoveHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        AddHandler sortLink.Load, AddressOf MyBase.SortLinkLoading
        Return sortLink
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control58() As Label
        Dim indicator As Label = New Label()
        indicator.ApplyStyleSheetSkin(Me.Page)
        indicator.ID = "SortDirectionLastUpdateDate"
        indicator.CssClass = "SortDirectionIndicator"
        Return indicator
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control56() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("th")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim sortLink As LinkButton = __BuildControl__control57()
        parser.AddParsedSubObject(sortLink)
        Dim indicator As Label = __BuildControl__control58()
        parser.AddParsedSubObject(indicator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control28(ByVal __ctrl As HtmlTableCellCollection)
        Dim ticketIdCell As HtmlTableCell = __BuildControl__control29()
        __ctrl.Add(ticketIdCell)
        Dim typeCell As HtmlTableCell = __BuildControl__control32()
        __ctrl.Add(typeCell)
        Dim titleCell As HtmlTableCell = __BuildControl__control35()
        __ctrl.Add(titleCell)
        Dim ownerCell As HtmlTableCell = __BuildControl__control38()
        __ctrl.Add(ownerCell)
        Dim assignedToCell As HtmlTableCell = __BuildControl__control41()
        __ctrl.Add(assignedToCell)
        Dim currentStatusCell As HtmlTableCell = __BuildControl__control44()
        __ctrl.Add(currentStatusCell)
        Dim categoryCell As HtmlTableCell = __BuildControl__control47()
        __ctrl.Add(categoryCell)
        Dim priorityCell As HtmlTableCell = __BuildControl__control50()
        __ctrl.Add(priorityCell)
        Dim createdDateCell As HtmlTableCell = __BuildControl__control53()
        __ctrl.Add(createdDateCell)
        Dim lastUpdateDateCell As HtmlTableCell = __BuildControl__control56()
        __ctrl.Add(lastUpdateDateCell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        CType(row, IAttributeAccessor).SetAttribute("class", "TicketListHeaderRow")
        __BuildControl__control28(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control59() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        row.ID = "itemPlaceholder"
        Return row
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control65() As NextPreviousPagerField
        Dim field As NextPreviousPagerField = New NextPreviousPagerField()
        field.ButtonType = ButtonType.Link
        field.ShowFirstPageButton = True
        field.ShowNextPageButton = False
        field.ShowPreviousPageButton = True
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control66() As NumericPagerField
        Dim field As NumericPagerField = New NumericPagerField()
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control67() As NextPreviousPagerField
        Dim field As NextPreviousPagerField = New NextPreviousPagerField()
        field.ButtonType = ButtonType.Link
        field.ShowLastPageButton = True
        field.ShowNextPageButton = True
        field.ShowPreviousPageButton = False
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control64(ByVal __ctrl As DataPagerFieldCollection)
        Dim firstPreviousField As NextPreviousPagerField = __BuildControl__control65()
        __ctrl.Add(firstPreviousField)
        Dim numericField As NumericPagerField = __BuildControl__control66()
        __ctrl.Add(numericField)
        Dim nextLastField As NextPreviousPagerField = __BuildControl__control67()
        __ctrl.Add(nextLastField)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control63() As DataPager
        Dim pager As DataPager = New DataPager()
        pager.ApplyStyleSheetSkin(Me.Page)
        pager.ID = "TicketListDataPager"
        __BuildControl__control64(pager.Fields)
        RemoveHandler pager.Init, AddressOf MyBase.TicketListDataPager_Load
        AddHandler pager.Init, AddressOf MyBase.TicketListDataPager_Load
        Return pager
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control62() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        cell.ColSpan = 10
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim pager As DataPager = __BuildControl__control63()
        parser.AddParsedSubObject(pager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control61(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell As HtmlTableCell = __BuildControl__control62()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control60() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        CType(row, IAttributeAccessor).SetAttribute("class", "TicketListPagerRow")
        __BuildControl__control61(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control26(ByVal __ctrl As HtmlTableRowCollection)
        Dim headerRow As HtmlTableRow = __BuildControl__control27()
        __ctrl.Add(headerRow)
        Dim placeholderRow As HtmlTableRow = __BuildControl__control59()
        __ctrl.Add(placeholderRow)
        Dim pagerRow As HtmlTableRow = __BuildControl__control60()
        __ctrl.Add(pagerRow)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As HtmlTable
        Dim table As HtmlTable = New HtmlTable()
        table.ID = "itemPlaceholderContainer"
        table.Border = 0
        table.CellPadding = 3
        CType(table, IAttributeAccessor).SetAttribute("class", "TicketListTable")
        __BuildControl__control26(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim table As HtmlTable = __BuildControl__control25()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control23(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell As HtmlTableCell = __BuildControl__control24()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        __BuildControl__control23(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control21(ByVal __ctrl As HtmlTableRowCollection)
        Dim row As HtmlTableRow = __BuildControl__control22()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As HtmlTable
        Dim table As HtmlTable = New HtmlTable()
        table.TemplateControl = Me
        CType(table, IAttributeAccessor).SetAttribute("style", "width: 100%; margin-top: 0px;")
        table.CellPadding = 0
        table.CellSpacing = 0
        __BuildControl__control21(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control19(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim table As HtmlTable = __BuildControl__control20()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control73() As HtmlTableCell
        Dim cell As HtmlTableCell = New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 75px; padding: 5px;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        No data was returned." & vbCrLf & "                    "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control72(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell As HtmlTableCell = __BuildControl__control73()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control71() As HtmlTableRow
        Dim row As HtmlTableRow = New HtmlTableRow()
        __BuildControl__control72(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control70(ByVal __ctrl As HtmlTableRowCollection)
        Dim row As HtmlTableRow = __BuildControl__control71()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control69() As HtmlTable
        Dim table As HtmlTable = New HtmlTable()
        table.TemplateControl = Me
        CType(table, IAttributeAccessor).SetAttribute("style", "width: 100%; background-color: #FFFFFF; margin-top: 20px;" & vbCrLf & "                margin-bottom: 10px; border-collapse: collapse; border-color: #999999; border-style: solid;" & vbCrLf & "                border-width: 1px;")
        __BuildControl__control70(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control68(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim table As HtmlTable = __BuildControl__control69()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control75() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "TicketIdLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control75
        Return label
    End Function

    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Convert.ToString(Me.Eval("TicketId"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control76() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "TypeLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control76
        Return label
    End Function

    Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Type"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control77() As HyperLink
        Dim link As HyperLink = New HyperLink()
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me.Page)
        link.ID = "TitleLabel"
        AddHandler link.DataBinding, AddressOf __DataBinding__control77
        Return link
    End Function

    Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As EventArgs)
        Dim link As HyperLink = CType(sender, HyperLink)
        link.NavigateUrl = Convert.ToString(String.Format("~/ViewTicket.aspx?id={0}", Me.Eval("TicketId")), CultureInfo.CurrentCulture)
        link.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Title"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control78() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "OwnerLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control78
        Return label
    End Function

    Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Global.TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(Me.Eval("Owner"), String)), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control79() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "AssignedToLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control79
        Return label
    End Function

    Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Global.TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(Me.Eval("AssignedTo"), String)), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control80() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "CurrentStatusLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control80
        Return label
    End Function

    Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("CurrentStatus"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control81() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "CategoryLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control81
        Return label
    End Function

    Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Category"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control82() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "PriorityLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control82
        Return label
    End Function

    Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Priority"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control83() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "CreatedDateLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control83
        Return label
    End Function

    Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Convert.ToString(DirectCast(Me.Eval("CreatedDate"), DateTime).ToString("d"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control84() As Label
        Dim label As Label = New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me.Page)
        label.ID = "LastUpdateDateLabel"
        AddHandler label.DataBinding, AddressOf __DataBinding__control84
        Return label
    End Function

    Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As EventArgs)
        Dim label As Label = CType(sender, Label)
        label.Text = Convert.ToString(DirectCast(Me.Eval("LastUpdateDate"), DateTime).ToString("d"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control74(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <tr class=""TicketListRow"">" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim ticketIdLabel As Label = __BuildControl__control75()
        parser.AddParsedSubObject(ticketIdLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim typeLabel As Label = __BuildControl__control76()
        parser.AddParsedSubObject(typeLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td style=""white-space: normal;"">" & vbCrLf & "                    "))
        Dim titleLink As HyperLink = __BuildControl__control77()
        parser.AddParsedSubObject(titleLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim ownerLabel As Label = __BuildControl__control78()
        parser.AddParsedSubObject(ownerLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim assignedToLabel As Label = __BuildControl__control79()
        parser.AddParsedSubObject(assignedToLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim currentStatusLabel As Label = __BuildControl__control80()
        parser.AddParsedSubObject(currentStatusLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim categoryLabel As Label = __BuildControl__control81()
        parser.AddParsedSubObject(categoryLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim priorityLabel As Label = __BuildControl__control82()
        parser.AddParsedSubObject(priorityLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim createdDateLabel As Label = __BuildControl__control83()
        parser.AddParsedSubObject(createdDateLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
        Dim lastUpdateDateLabel As Label = __BuildControl__control84()
        parser.AddParsedSubObject(lastUpdateDateLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlTicketListView() As ListView
        Dim listView As ListView = New ListView()
        TicketListView = listView
        listView.ApplyStyleSheetSkin(Me.Page)
        listView.AlternatingItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8), Nothing)
        listView.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control19))
        listView.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control68))
        listView.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control74), Nothing)
        listView.ID = "TicketListView"
        RemoveHandler listView.Sorted, AddressOf MyBase.TicketListView_Sorted
        AddHandler listView.Sorted, AddressOf MyBase.TicketListView_Sorted
        Return listView
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controls_ticketlist_ascx)
        Dim dropDown As DropDownList = __BuildControlPageSizeDropDownList()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(dropDown)
        Dim listView As ListView = __BuildControlTicketListView()
        parser.AddParsedSubObject(listView)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & vbCrLf & "<div style=""position: relative; float: right; margin-right:5px;"">" & vbCrLf & "    Items/page:")
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</div>" & vbCrLf & "<div style=""clear: both;"">" & vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "</div>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
