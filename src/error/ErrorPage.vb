''' <summary>
''' The plain message pages that other screens redirect to: /error/nonsecurityadmin.aspx and
''' /error/dataintegrityerror.aspx, which names the method given in its query string.
''' </summary>
Public Class error_page
    Inherits Page

    Protected Overrides Sub OnLoad(e As EventArgs)
        If Request.Path.EndsWith("/nonsecurityadmin.aspx") Then
            Response.Write("<html><body><h1>Access Denied</h1><p>You are not a Security Administrator for this screen.</p></body></html>")
        Else
            Response.Write("<html><body><h1>Data Integrity Error</h1><p>The data read by the method " & HttpUtility.HtmlEncode(Request.QueryString("method")) & " could not be decrypted.</p></body></html>")
        End If
    End Sub

End Class
