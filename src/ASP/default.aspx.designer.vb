Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class admin_licenses_default_aspx
    Inherits Global.admin_licenses_default
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/admin/licenses/default.aspx"
        If Not admin_licenses_default_aspx.__initialized Then
            admin_licenses_default_aspx.__stringResource = Me.ReadStringResource()
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/admin/licenses/default.aspx"
            dependencies(1) = "~/admin/licenses/default.aspx.vb"
            admin_licenses_default_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            admin_licenses_default_aspx.__initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "~/App_Themes/stylesheet-8000.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "~/App_Themes/Menu.Metro.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-3.4.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8806.min.js""></script>" & vbCrLf)
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlTitle
        Dim title As New HtmlTitle()
        Return title
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllitHead() As Literal
        Dim literal As New Literal()
        Me.litHead = literal
        literal.ID = "litHead"
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As Telerik.Web.UI.RadCodeBlock
        Dim codeBlock As New Telerik.Web.UI.RadCodeBlock()
        codeBlock.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control7))
        Return codeBlock
    End Function

    Private Sub __Render__control7(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 0, 349, True)
        __w.Write(Telerik.Web.SkinRegistrar.GetWebResourceUrl(Me.Page, GetType(Telerik.Web.UI.RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png"))
        Me.WriteUTF8ResourceString(__w, 349, 562, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request.QueryString("LicenseType")))
        Me.WriteUTF8ResourceString(__w, 911, 554, True)
        __w.Write(Me.Session("FIPSMode"))
        Me.WriteUTF8ResourceString(__w, 1465, 911, True)
        __w.Write(Me.Session("FIPSMode"))
        Me.WriteUTF8ResourceString(__w, 2376, 884, True)
        __w.Write(Me.Session("FIPSMode"))
        Me.WriteUTF8ResourceString(__w, 3260, 898, True)
        __w.Write(Me.Session("FIPSMode"))
        Me.WriteUTF8ResourceString(__w, 4158, 892, True)
        __w.Write(Me.Session("FIPSMode"))
        Me.WriteUTF8ResourceString(__w, 5050, 875, True)
        __w.Write(Me.Session("FIPSMode"))
        Me.WriteUTF8ResourceString(__w, 5925, 835, True)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        Dim head As New HtmlHead("head")
        Me.Head1 = head
        head.ID = "Head1"
        Dim stylesheetLink As HtmlLink = Me.__BuildControl__control3()
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(stylesheetLink)
        parser.AddParsedSubObject(Me.__BuildControl__control4())
        parser.AddParsedSubObject(Me.__BuildControl__control5())
        parser.AddParsedSubObject(Me.__BuildControl__control6())
        parser.AddParsedSubObject(Me.__BuildControllitHead())
        parser.AddParsedSubObject(Me.__BuildControl__control7())
        Return head
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "     ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
        Dim scriptManager As New Telerik.Web.UI.RadScriptManager()
        Me.RadScriptManager1 = scriptManager
        scriptManager.ID = "RadScriptManager1"
        scriptManager.AsyncPostBackTimeout = 3600
        Return scriptManager
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "RadGrid1"
        Return updatedControl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
        __ctrl.Add(Me.__BuildControl__control14())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As Telerik.Web.UI.AjaxSetting
        Dim setting As New Telerik.Web.UI.AjaxSetting()
        setting.AjaxControlID = "RadGrid1"
        Me.__BuildControl__control13(setting.UpdatedControls)
        Return setting
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Telerik.Web.UI.AjaxSettingsCollection)
        __ctrl.Add(Me.__BuildControl__control12())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
        Dim ajaxManager As New Telerik.Web.UI.RadAjaxManager()
        Me.RadAjaxManager1 = ajaxManager
        ajaxManager.ApplyStyleSheetSkin(Me)
        ajaxManager.ID = "RadAjaxManager1"
        CType(ajaxManager, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
        Me.__BuildControl__control11(ajaxManager.AjaxSettings)
        Return ajaxManager
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"" style=""height: 100%;"">" & vbCrLf & "        ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As Image
        Dim titleImage As New Image()
        Me.Image2 = titleImage
        titleImage.ApplyStyleSheetSkin(Me)
        titleImage.ID = "Image2"
        titleImage.ImageUrl = "~/images/black-licensing-16.png"
        titleImage.ImageAlign = ImageAlign.Baseline
        Return titleImage
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As LiteralControl
        Dim literal As New LiteralControl("&nbsp;Licenses Information</div>" & vbCrLf & "    <div class=""line"" style=""width: 220px;""></div>" & vbCrLf & "    <div>" & vbCrLf & "        To update details for one of the License Types below, please click on the appropriate License Type link." & vbCrLf & "    <br /><br />" & vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As LiteralControl
        Dim literal As New LiteralControl("Send Email Reminders for expiring Maintenance or License Subscription:" & vbCrLf & "        ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As ListItem
        Dim item As New ListItem()
        item.Value = "True"
        item.Text = "Yes"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As ListItem
        Dim item As New ListItem()
        item.Value = "False"
        item.Text = "No"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(Me.__BuildControl__control20())
        __ctrl.Add(Me.__BuildControl__control21())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlLicenseReminder() As RadioButtonList
        Dim reminderList As New RadioButtonList()
        Me.LicenseReminder = reminderList
        reminderList.ApplyStyleSheetSkin(Me)
        reminderList.ID = "LicenseReminder"
        reminderList.RepeatDirection = RepeatDirection.Horizontal
        reminderList.AutoPostBack = True
        Me.__BuildControl__control19(reminderList.Items)
        Return reminderList
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As LiteralControl
        Dim literal As New LiteralControl("        " & vbCrLf & "    <br />" & vbCrLf & "        ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlReminderDiv() As HtmlGenericControl
        Dim reminderContainer As New HtmlGenericControl("div")
        Me.ReminderDiv = reminderContainer
        reminderContainer.ID = "ReminderDiv"
        CType(reminderContainer, IAttributeAccessor).SetAttribute("style", "padding-top: 4px;")
        Dim caption As LiteralControl = Me.__BuildControl__control18()
        Dim parser As IParserAccessor = reminderContainer
        parser.AddParsedSubObject(caption)
        parser.AddParsedSubObject(Me.__BuildControlLicenseReminder())
        parser.AddParsedSubObject(Me.__BuildControl__control22())
        Return reminderContainer
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    </div>" & vbCrLf & vbCrLf & "     ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(1, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "            ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control28
        Return literal
    End Function

    Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("LicenseID"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control28()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As TableItemStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As Telerik.Web.UI.GridTemplateColumn
        Dim column As New Telerik.Web.UI.GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control27), Nothing)
        column.DataField = "LicenseID"
        column.UniqueName = "LicenseID"
        column.SortExpression = "LicenseID"
        column.HeaderText = "LicenseID"
        column.DataType = GetType(Integer)
        column.Visible = False
        Me.__BuildControl__control29(column.ItemStyle)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "            ")
        literal.TemplateControl = Me
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(1, 1)
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control34
        Return literal
    End Function

    Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        target.SetDataBoundString(0, Convert.ToString(HttpUtility.HtmlEncode(Me.Eval("LicenseType")), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As LinkButton
        Dim button As New LinkButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "LinkButton1"
        button.CssClass = "GridHyperlink"
        button.CommandName = "EditLicense"
        Dim caption As DataBoundLiteralControl = Me.__BuildControl__control34()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(caption)
        AddHandler button.DataBinding, AddressOf Me.__DataBinding__control33
        Return button
    End Function

    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As LinkButton = CType(sender, LinkButton)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        target.CommandArgument = Convert.ToString(HttpUtility.HtmlEncode(Me.Eval("LicenseType")), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "            ")
        literal.TemplateControl = Me
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As Control)
        Dim leading As LiteralControl = Me.__BuildControl__control32()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(leading)
        parser.AddParsedSubObject(Me.__BuildControl__control33())
        parser.AddParsedSubObject(Me.__BuildControl__control35())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As Telerik.Web.UI.GridTemplateColumn
        Dim column As New Telerik.Web.UI.GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31), Nothing)
        column.UniqueName = "LicenseType"
        column.DataField = "LicenseType"
        column.SortExpression = "LicenseType"
        column.HeaderText = "License Type"
        column.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        column.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        column.HeaderStyle.Width = New Unit(150.0R, UnitType.Pixel)
        column.ItemStyle.Width = New Unit(150.0R, UnitType.Pixel)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(1, 1)
        literal.TemplateControl = Me
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control38
        Return literal
    End Function

    Public Sub __DataBind__control38(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        target.SetDataBoundString(0, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "RegistrationName").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("RegistrationName").ToString())), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control38()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As TableItemStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As Telerik.Web.UI.GridTemplateColumn
        Dim column As New Telerik.Web.UI.GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control37), Nothing)
        column.DataField = "RegistrationName"
        column.UniqueName = "RegistrationName"
        column.SortExpression = "RegistrationName"
        column.HeaderText = "Registration Name"
        column.DataType = GetType(String)
        Me.__BuildControl__control39(column.ItemStyle)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "            ")
        literal.SetStaticString(1, vbCrLf & "            ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control42
        Return literal
    End Function

    Public Sub __DataBind__control42(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        target.SetDataBoundString(0, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "DisplayLabel").ToString()) = "", "", HttpUtility.HtmlEncode(Me.Eval("DisplayLabel").ToString())), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As LiteralControl
        Dim literal As New LiteralControl("(Request Trial Extension)")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As LinkButton
        Dim button As New LinkButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ExtendEntTrialButton"
        button.CssClass = "GridHyperlink"
        button.Visible = False
        button.OnClientClick = "location.href=ExtendPasswordstateTrial(); return false;"
        Dim caption As LiteralControl = Me.__BuildControl__control44()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(caption)
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "            ")
        literal.TemplateControl = Me
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As LiteralControl
        Dim literal As New LiteralControl("Request Trial")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As LinkButton
        Dim button As New LinkButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "RequestPasswordResetTrialButton"
        button.CssClass = "GridHyperlink"
        button.Visible = False
        button.OnClientClick = "location.href=RequestPasswordResetTrial(); return false;"
        Dim caption As LiteralControl = Me.__BuildControl__control47()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(caption)
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "            ")
        literal.TemplateControl = Me
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As LiteralControl
        Dim literal As New LiteralControl("Request Trial")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As LinkButton
        Dim button As New LinkButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "RequestRemoteSiteTrialButton"
        button.CssClass = "GridHyperlink"
        button.Visible = False
        button.OnClientClick = "location.href=RequestRemoteSiteTrial(); return false;"
        Dim caption As LiteralControl = Me.__BuildControl__control50()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(caption)
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "            ")
        literal.TemplateControl = Me
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As LiteralControl
        Dim literal As New LiteralControl("Request Trial Extension")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As LinkButton
        Dim button As New LinkButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ExtendPasswordResetTrialButton"
        button.CssClass = "GridHyperlink"
        button.Visible = False
        button.OnClientClick = "location.href=ExtendPasswordResetTrial(); return false;"
        Dim caption As LiteralControl = Me.__BuildControl__control53()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(caption)
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "            ")
        literal.TemplateControl = Me
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As LiteralControl
        Dim literal As New LiteralControl("Request Trial Extension")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As LinkButton
        Dim button As New LinkButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ExtendRemoteSiteTrialButton"
        button.CssClass = "GridHyperlink"
        button.Visible = False
        button.OnClientClick = "location.href=ExtendRemoteSiteTrial(); return false;"
        Dim caption As LiteralControl = Me.__BuildControl__control56()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(caption)
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "            ")
        literal.TemplateControl = Me
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As LiteralControl
        Dim literal As New LiteralControl("Request Trial")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As LinkButton
        Dim button As New LinkButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "HATrialButton"
        button.CssClass = "GridHyperlink"
        button.Visible = False
        button.OnClientClick = "location.href=RequestPasswordHATrial(); return false;"
        Dim caption As LiteralControl = Me.__BuildControl__control59()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(caption)
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "        ")
        literal.TemplateControl = Me
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As Control)
        Dim countLabel As DataBoundLiteralControl = Me.__BuildControl__control42()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(countLabel)
        parser.AddParsedSubObject(Me.__BuildControl__control43())
        parser.AddParsedSubObject(Me.__BuildControl__control45())
        parser.AddParsedSubObject(Me.__BuildControl__control46())
        parser.AddParsedSubObject(Me.__BuildControl__control48())
        parser.AddParsedSubObject(Me.__BuildControl__control49())
        parser.AddParsedSubObject(Me.__BuildControl__control51())
        parser.AddParsedSubObject(Me.__BuildControl__control52())
        parser.AddParsedSubObject(Me.__BuildControl__control54())
        parser.AddParsedSubObject(Me.__BuildControl__control55())
        parser.AddParsedSubObject(Me.__BuildControl__control57())
        parser.AddParsedSubObject(Me.__BuildControl__control58())
        parser.AddParsedSubObject(Me.__BuildControl__control60())
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As TableItemStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As Telerik.Web.UI.GridTemplateColumn
        Dim column As New Telerik.Web.UI.GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control41), Nothing)
        column.DataField = "DisplayLabel"
        column.UniqueName = "DisplayLabel"
        column.SortExpression = "DisplayLabel"
        column.HeaderText = "License Count"
        column.DataType = GetType(String)
        column.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        column.HeaderStyle.Width = New Unit(160.0R, UnitType.Pixel)
        column.ItemStyle.Width = New Unit(160.0R, UnitType.Pixel)
        Me.__BuildControl__control61(column.ItemStyle)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "            ")
        literal.SetStaticString(1, vbCrLf & "            ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control64
        Return literal
    End Function

    Public Sub __DataBind__control64(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        target.SetDataBoundString(0, Convert.ToString(IIf(CBool(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "SupportExpires").ToString() = "")), "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("SupportExpires").ToString())), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control64()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(ByVal __ctrl As TableItemStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As Telerik.Web.UI.GridTemplateColumn
        Dim column As New Telerik.Web.UI.GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control63), Nothing)
        column.DataField = "SupportExpires"
        column.UniqueName = "SupportExpires"
        column.SortExpression = "SupportExpires"
        column.HeaderText = "Expires"
        column.DataType = GetType(String)
        column.HeaderStyle.Width = New Unit(80.0R, UnitType.Pixel)
        column.ItemStyle.Width = New Unit(80.0R, UnitType.Pixel)
        Me.__BuildControl__control65(column.ItemStyle)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "            ")
        literal.SetStaticString(1, vbCrLf & "            ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control68
        Return literal
    End Function

    Public Sub __DataBind__control68(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        target.SetDataBoundString(0, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "RegistrationKey").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("RegistrationKey").ToString())), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control68()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(ByVal __ctrl As TableItemStyle)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As Telerik.Web.UI.GridTemplateColumn
        Dim column As New Telerik.Web.UI.GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control67), Nothing)
        column.DataField = "RegistrationKey"
        column.UniqueName = "RegistrationKey"
        column.SortExpression = "RegistrationKey"
        column.HeaderText = "Registration Key"
        column.DataType = GetType(String)
        Me.__BuildControl__control69(column.ItemStyle)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As Telerik.Web.UI.GridColumnCollection)
        __ctrl.Add(Me.__BuildControl__control26())
        __ctrl.Add(Me.__BuildControl__control30())
        __ctrl.Add(Me.__BuildControl__control36())
        __ctrl.Add(Me.__BuildControl__control40())
        __ctrl.Add(Me.__BuildControl__control62())
        __ctrl.Add(Me.__BuildControl__control66())
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As Telerik.Web.UI.GridTableView)
        Dim keyNames As String() = New String(3) {}
        keyNames(0) = "LicenseID"
        keyNames(1) = "LicenseType"
        keyNames(2) = "NoLicenses"
        keyNames(3) = "RegistrationName"
        __ctrl.DataKeyNames = keyNames
        keyNames = New String(3) {}
        keyNames(0) = "LicenseID"
        keyNames(1) = "LicenseType"
        keyNames(2) = "NoLicenses"
        keyNames(3) = "RegistrationName"
        __ctrl.ClientDataKeyNames = keyNames
        __ctrl.AllowFilteringByColumn = False
        __ctrl.PagerStyle.Mode = Telerik.Web.UI.GridPagerMode.Advanced
        Me.__BuildControl__control25(__ctrl.Columns)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control70(ByVal __ctrl As Telerik.Web.UI.GridGroupingSettings)
        __ctrl.CaseSensitive = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control72(ByVal __ctrl As Telerik.Web.UI.GridSelecting)
        __ctrl.AllowRowSelect = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control73(ByVal __ctrl As Telerik.Web.UI.GridResizing)
        __ctrl.AllowResizeToFit = True
        __ctrl.AllowColumnResize = True
        __ctrl.AllowRowResize = False
        __ctrl.ResizeGridOnColumnResize = False
        __ctrl.ClipCellContentOnResize = False
        __ctrl.EnableRealTimeResize = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As Telerik.Web.UI.GridClientSettings)
        __ctrl.AllowColumnsReorder = True
        __ctrl.ReorderColumnsOnClient = False
        __ctrl.ColumnsReorderMethod = Telerik.Web.UI.GridClientSettings.GridColumnsReorderMethod.Reorder
        __ctrl.EnableRowHoverStyle = True
        Me.__BuildControl__control72(__ctrl.Selecting)
        Me.__BuildControl__control73(__ctrl.Resizing)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control75(ByVal __ctrl As Telerik.Web.UI.AnimationSettings)
        __ctrl.Type = Telerik.Web.UI.AnimationType.OutQuint
        __ctrl.Duration = 200
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal __ctrl As Telerik.Web.UI.GridFilterMenu)
        __ctrl.Skin = "Metro"
        __ctrl.EnableTheming = True
        Me.__BuildControl__control75(__ctrl.CollapseAnimation)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadGrid1() As Telerik.Web.UI.RadGrid
        Dim grid As New Telerik.Web.UI.RadGrid()
        Me.RadGrid1 = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "RadGrid1"
        grid.AllowPaging = True
        grid.AllowSorting = True
        grid.Skin = "Metro"
        grid.AutoGenerateColumns = False
        CType(grid, IAttributeAccessor).SetAttribute("AllowColumnResize", "True")
        grid.PageSize = 10
        grid.ShowStatusBar = True
        grid.EnableLinqExpressions = False
        Me.__BuildControl__control24(grid.MasterTableView)
        Me.__BuildControl__control70(grid.GroupingSettings)
        Me.__BuildControl__control71(grid.ClientSettings)
        Me.__BuildControl__control74(grid.FilterMenu)
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As LiteralControl
        Dim literal As New LiteralControl("Request a Quote")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRequestQuoteButton() As LinkButton
        Dim button As New LinkButton()
        Me.RequestQuoteButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "RequestQuoteButton"
        button.CssClass = "stLink"
        button.CausesValidation = False
        button.OnClientClick = "BuyMoreLicenses(); return false;"
        Dim caption As LiteralControl = Me.__BuildControl__control78()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(caption)
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As LiteralControl
        Dim literal As New LiteralControl("&nbsp;|&nbsp;" & vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "        ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As Telerik.Web.UI.RadComboBoxItem
        Dim item As New Telerik.Web.UI.RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Grid Layout Actions..."
        item.Font.Italic = True
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As Telerik.Web.UI.RadComboBoxItem
        Dim item As New Telerik.Web.UI.RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Save Grid Layout"
        item.Value = "Save"
        item.ImageUrl = "/images/black-save-16.png"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As Telerik.Web.UI.RadComboBoxItemCollection)
        __ctrl.Add(Me.__BuildControl__control82())
        __ctrl.Add(Me.__BuildControl__control83())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlGridActionsComboBox() As Telerik.Web.UI.RadComboBox
        Dim comboBox As New Telerik.Web.UI.RadComboBox()
        Me.GridActionsComboBox = comboBox
        comboBox.ApplyStyleSheetSkin(Me)
        comboBox.ID = "GridActionsComboBox"
        comboBox.Skin = "Metro"
        comboBox.Width = New Unit(160.0R, UnitType.Pixel)
        comboBox.AutoPostBack = True
        comboBox.OnClientSelectedIndexChanging = "GridActionsIndexChanging"
        Me.__BuildControl__control81(comboBox.Items)
        Return comboBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlGridActions() As HtmlGenericControl
        Dim actionsContainer As New HtmlGenericControl("div")
        Me.GridActions = actionsContainer
        actionsContainer.ID = "GridActions"
        CType(actionsContainer, IAttributeAccessor).SetAttribute("style", "display:inline;")
        Dim leading As LiteralControl = Me.__BuildControl__control80()
        Dim parser As IParserAccessor = actionsContainer
        parser.AddParsedSubObject(leading)
        parser.AddParsedSubObject(Me.__BuildControlGridActionsComboBox())
        parser.AddParsedSubObject(Me.__BuildControl__control84())
        Return actionsContainer
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBottomControls() As HtmlGenericControl
        Dim bottomContainer As New HtmlGenericControl("div")
        Me.BottomControls = bottomContainer
        bottomContainer.ID = "BottomControls"
        CType(bottomContainer, IAttributeAccessor).SetAttribute("style", "margin-top: 8px;")
        Dim leading As LiteralControl = Me.__BuildControl__control77()
        Dim parser As IParserAccessor = bottomContainer
        parser.AddParsedSubObject(leading)
        parser.AddParsedSubObject(Me.__BuildControlRequestQuoteButton())
        parser.AddParsedSubObject(Me.__BuildControl__control79())
        parser.AddParsedSubObject(Me.__BuildControlGridActions())
        parser.AddParsedSubObject(Me.__BuildControl__control85())
        Return bottomContainer
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "            </div>" & vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
        Dim panel As New Telerik.Web.UI.RadAjaxPanel()
        Me.MainPanel = panel
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "MainPanel"
        panel.Width = New Unit(100.0R, UnitType.Percentage)
        panel.Height = New Unit(100.0R, UnitType.Percentage)
        panel.CssClass = "mainPanel"
        Dim leading As LiteralControl = Me.__BuildControl__control16()
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(leading)
        parser.AddParsedSubObject(Me.__BuildControlImage2())
        parser.AddParsedSubObject(Me.__BuildControl__control17())
        parser.AddParsedSubObject(Me.__BuildControlReminderDiv())
        parser.AddParsedSubObject(Me.__BuildControl__control23())
        parser.AddParsedSubObject(Me.__BuildControlRadGrid1())
        parser.AddParsedSubObject(Me.__BuildControl__control76())
        parser.AddParsedSubObject(Me.__BuildControlBottomControls())
        parser.AddParsedSubObject(Me.__BuildControl__control86())
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    " & vbCrLf & vbCrLf & "    ")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        Me.form1 = form
        form.ID = "form1"
        Dim leading As LiteralControl = Me.__BuildControl__control9()
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(leading)
        parser.AddParsedSubObject(Me.__BuildControlRadScriptManager1())
        parser.AddParsedSubObject(Me.__BuildControl__control10())
        parser.AddParsedSubObject(Me.__BuildControlRadAjaxManager1())
        parser.AddParsedSubObject(Me.__BuildControl__control15())
        parser.AddParsedSubObject(Me.__BuildControlMainPanel())
        parser.AddParsedSubObject(Me.__BuildControl__control87())
        Return form
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>")
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As admin_licenses_default_aspx)
        __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
        Me.InitializeCulture()
        Dim leading As LiteralControl = Me.__BuildControl__control2()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(leading)
        parser.AddParsedSubObject(Me.__BuildControlHead1())
        parser.AddParsedSubObject(Me.__BuildControl__control8())
        parser.AddParsedSubObject(Me.__BuildControlform1())
        parser.AddParsedSubObject(Me.__BuildControl__control88())
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(admin_licenses_default_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(admin_licenses_default_aspx.__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -170740904
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
