' Stand-in for the program's own sign-in, which is not part of this project. It signs in the user
' that the request names (no password, no licence or trial logic), puts into the session those of
' the values that the licences page reads which the request gives, and returns to ReturnUrl.
' Asked with no user, it shows a form that names one.
Public Class SignInStandIn
    Inherits Page
    Implements SessionState.IRequiresSessionState

    Protected Overrides Sub OnLoad(e As EventArgs)
        If Request.QueryString("UserID") = "" Then
            Response.Write("<html><body><form method=""get"">User ID: <input name=""UserID"" /><input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(Request.QueryString("ReturnUrl")) & """ /> <input type=""submit"" value=""Sign In"" /></form></body></html>")
            Return
        End If
        Session.Clear()
        Session("UserID") = Request.QueryString("UserID")
        For Each name As String In {"FIPSMode", "PassiveNode", "HideElements", "ScreenResolution", "TrialDaysLeft"}
            If Request.QueryString(name) IsNot Nothing Then Session(name) = Request.QueryString(name)
        Next
        Response.Redirect(Request.QueryString("ReturnUrl"), True)
    End Sub

End Class
