' Admin page that lists product licenses in a Telerik grid, where users can open a license for
' editing, change the grid's page size and switch the license reminder setting. On the first
' request it checks session status and applies styling and saved grid layout. It then redirects
' users who lack the security admin role for license information. Next it caches the client access
' license count in session and applies the session flags for hidden elements and passive nodes.
' The grid loads rows on demand through NeedDataSource, and ItemDataBound shows trial-request or
' extension buttons on each row based on its license type, count and registration name.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI
Imports Passwordstate

Public Class admin_licenses_default
    Inherits System.Web.UI.Page

    Protected WithEvents litHead As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents RadScriptManager1 As Global.Telerik.Web.UI.RadScriptManager
    Protected WithEvents RadAjaxManager1 As Global.Telerik.Web.UI.RadAjaxManager
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents LicenseReminder As Global.System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents ReminderDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents RadGrid1 As Global.Telerik.Web.UI.RadGrid
    Protected WithEvents RequestQuoteButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents GridActionsComboBox As Global.Telerik.Web.UI.RadComboBox
    Protected WithEvents GridActions As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents BottomControls As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents MainPanel As Global.Telerik.Web.UI.RadAjaxPanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Setup runs only on the first request; postbacks rely on view state and the grid and
        ' control events below.
        If Not Page.IsPostBack Then

            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = System.Environment.NewLine & Common.ReturnCSSStyling()

            GridSetting.LoadGridSettings("Licenses", Session("ScreenResolution"), RadGrid1)

            ' Redirect with True ends the request, so users who fail the role check never reach
            ' the license query or reminder setup.
            If Not SecurityAdmin.QueryIfSecurityAdminRole("PS License Information") Then
                Response.Redirect("/error/nonsecurityadmin.aspx", True)
            End If

            QueryAvailableLicenses()

            SystemSetting.QueryLicenseReminder()
            ' The radio list selection mirrors the session value; ASP.NET throws if that value
            ' matches none of the list items.
            LicenseReminder.SelectedValue = Session("LicenseReminder")

            If Session("HideElements") = "True" Then
                BottomControls.Visible = False
                ReminderDiv.Visible = False
            End If

            ' On a passive node the layout combo is disabled, so grid page sizes cannot be saved
            ' from here.
            If Session("PassiveNode") = True Then
                GridActionsComboBox.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' EditLicense passes the row's command argument to the edit page as the LicenseType query
    ''' value.
    ''' </summary>
    Protected Sub RadGrid1_ItemCommand(ByVal source As Object, ByVal e As GridCommandEventArgs) Handles RadGrid1.ItemCommand

        Select Case e.CommandName

            Case "EditLicense"

                Response.Redirect("edit.aspx?LicenseType=" & e.CommandArgument)

        End Select

    End Sub

    ''' <summary>
    ''' Shared and built on HttpContext.Current, so it needs a live request but no page instance. It
    ''' stores the NoLicenses value of the 'Client Access Licenses' row in session as a string. If
    ''' several rows match, the last one read wins. If none match, the session value is left as it
    ''' was.
    ''' </summary>
    Public Shared Sub QueryAvailableLicenses()

        ' Nothing in the Try block sets this, so a redirecting error always goes to the data
        ' integrity page.
        Dim RedirectURL As String = ""

        Try

            ' The OLE DB provider name is put in front of the configured connection string to form
            ' the full OLE DB string.
            Dim DBConnection As New OleDbConnection("Provider=SQLNCLI11;" & ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            DBConnection.Open()

            Dim strSQL As String = "SELECT NoLicenses "
            strSQL += "FROM Licenses "
            strSQL += "WHERE (LicenseType = 'Client Access Licenses')"
            Dim DBCommand As New OleDbCommand(strSQL, DBConnection)
            Dim DBReader As OleDbDataReader = DBCommand.ExecuteReader()

            If DBReader.HasRows Then

                While DBReader.Read

                    HttpContext.Current.Session("TotalLicenseCount") = DBReader("NoLicenses").ToString()

                End While

            End If

            ' Clean up objects
            DBReader.Dispose()
            DBCommand.Dispose()
            DBConnection.Dispose()

        Catch ex As Exception

            ' Only these two messages cause a redirect. Any other error is saved in session and
            ' logged, and the method returns normally with TotalLicenseCount unchanged.
            If ex.Message = "RedirectException" Or ex.Message = "Padding is invalid and cannot be removed." Then

                If RedirectURL = "" Then
                    ' Reflection gives this method's own name, URL-encoded, so the error page can
                    ' report where the failure happened.
                    RedirectURL = "/error/dataintegrityerror.aspx?method=" & HttpContext.Current.Server.UrlEncode(System.Reflection.MethodBase.GetCurrentMethod().Name)
                End If

                HttpContext.Current.Response.Redirect(RedirectURL, True)

            Else

                HttpContext.Current.Session("ErrorCode") = ex.Message
                HttpContext.Current.Session("stacktrace") = ex.StackTrace
                Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace, "Error")

            End If

        End Try

    End Sub

    ''' <summary>
    ''' The combo values work as follows: "0" turns paging off, "Save" keeps the current page size,
    ''' and anything else is parsed as a page size. For example, "50" turns paging on with PageSize
    ''' 50 and saves 50, while "Save" with PageSize 20 saves 20. A value that is not numeric makes
    ''' CInt throw.
    ''' </summary>
    Protected Sub GridActionsComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles GridActionsComboBox.SelectedIndexChanged

        Dim NewGridDisplaySize As String = GridActionsComboBox.SelectedValue

        If NewGridDisplaySize = "0" Then
            RadGrid1.AllowPaging = False
        ElseIf NewGridDisplaySize = "Save" Then
            NewGridDisplaySize = RadGrid1.PageSize
        Else
            RadGrid1.AllowPaging = True
            RadGrid1.PageSize = CInt(NewGridDisplaySize)
        End If

        GridSetting.SaveGridSettings("Licenses", Session("ScreenResolution"), RadGrid1, CInt(NewGridDisplaySize))

        ' Going back to page one keeps the index inside the new page count, and Rebind raises
        ' NeedDataSource again.
        RadGrid1.CurrentPageIndex = 0
        RadGrid1.Rebind()

        ' Resetting to the placeholder lets the user choose the same action again and still fire
        ' SelectedIndexChanged.
        GridActionsComboBox.SelectedValue = "Grid Layout Actions..."

        Dim Script As String = "displayPopupMessage('Grid Settings Successfully Saved.');"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "runJavaScript", Script, True)

    End Sub

    Protected Sub RadGrid1_NeedDataSource(ByVal source As Object, ByVal e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles RadGrid1.NeedDataSource

        RadGrid1.DataSource = Passwordstate.License.QueryLicenses("")

    End Sub

    Private Sub RadGrid1_ItemDataBound(sender As Object, e As GridItemEventArgs) Handles RadGrid1.ItemDataBound

        If TypeOf e.Item Is GridDataItem Then

            ' These values come from DataKeyValues, so each field must be among the grid's data
            ' key names, and a missing key value would make ToString throw.
            Dim LicenseType As String = e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex)("LicenseType").ToString()
            Dim NoLicenses As String = e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex)("NoLicenses").ToString()
            Dim RegistrationName As String = e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex)("RegistrationName").ToString()

            ' A Client Access row with exactly "5" licenses shows the trial-extension link. Its
            ' text says how many days remain when TrialDaysLeft is in session.
            If LicenseType = "Client Access Licenses" And NoLicenses = "5" Then

                Dim Row As GridDataItem = DirectCast(e.Item, GridDataItem)
                Dim ExtendEntTrialButton As LinkButton = DirectCast(Row.FindControl("ExtendEntTrialButton"), LinkButton)

                If Session("TrialDaysLeft") IsNot Nothing Then

                    ' Example: "1" gives the singular "day left", "0" or below drops the count,
                    ' and "12" gives "12 days left".
                    If Session("TrialDaysLeft") = "1" Then
                        ExtendEntTrialButton.Text = " (Request Trial Extension - " & Session("TrialDaysLeft") & " day left)"
                    ElseIf Session("TrialDaysLeft") <= "0" Then
                        ExtendEntTrialButton.Text = " (Request Trial Extension)"
                    Else
                        ExtendEntTrialButton.Text = " (Request Trial Extension - " & Session("TrialDaysLeft") & " days left)"
                    End If

                End If

                ' The link is shown even when TrialDaysLeft is missing, and it then keeps the text
                ' from its markup.
                ExtendEntTrialButton.Visible = True

            End If

            ' Rows with an empty license count get a trial-request link, and rows registered as
            ' "Trial License" get an extension link. The tests are separate, so a row that meets
            ' both shows both links.
            If LicenseType = "Password Reset Portal" And NoLicenses = "" Then

                Dim Row As GridDataItem = DirectCast(e.Item, GridDataItem)
                Dim RequestPasswordResetTrialButton As LinkButton = DirectCast(Row.FindControl("RequestPasswordResetTrialButton"), LinkButton)
                RequestPasswordResetTrialButton.Visible = True

            End If

            If LicenseType = "Remote Site Locations" And NoLicenses = "" Then

                Dim Row As GridDataItem = DirectCast(e.Item, GridDataItem)
                Dim RequestRemoteSiteTrialButton As LinkButton = DirectCast(Row.FindControl("RequestRemoteSiteTrialButton"), LinkButton)
                RequestRemoteSiteTrialButton.Visible = True

            End If

            If LicenseType = "High Availability" And NoLicenses = "" Then

                Dim Row As GridDataItem = DirectCast(e.Item, GridDataItem)
                Dim HATrialButton As LinkButton = DirectCast(Row.FindControl("HATrialButton"), LinkButton)
                HATrialButton.Visible = True

            End If

            If LicenseType = "Password Reset Portal" And RegistrationName = "Trial License" Then

                Dim Row As GridDataItem = DirectCast(e.Item, GridDataItem)
                Dim ExtendPasswordResetTrialButton As LinkButton = DirectCast(Row.FindControl("ExtendPasswordResetTrialButton"), LinkButton)
                ExtendPasswordResetTrialButton.Visible = True

            End If

            If LicenseType = "Remote Site Locations" And RegistrationName = "Trial License" Then

                Dim Row As GridDataItem = DirectCast(e.Item, GridDataItem)
                Dim ExtendRemoteSiteTrialButton As LinkButton = DirectCast(Row.FindControl("ExtendRemoteSiteTrialButton"), LinkButton)
                ExtendRemoteSiteTrialButton.Visible = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' CBool needs the list values to convert to Boolean, such as "True" or "False". The stored
    ''' setting and the session copy are updated together so later loads select the same item.
    ''' </summary>
    Private Sub LicenseReminder_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LicenseReminder.SelectedIndexChanged

        SystemSetting.UpdateLicenseReminder(CBool(LicenseReminder.SelectedValue))
        Session("LicenseReminder") = LicenseReminder.SelectedValue

    End Sub

End Class
