' Stand-in for the licensing site that the trial and quote links go to, which can't be had here.
' Like any licence server stand-in it always refuses: a plain page saying that the request was
' refused and what was asked for.
Public Class LicensingStandIn
    Inherits Page

    Protected Overrides Sub OnLoad(e As EventArgs)
        Response.StatusCode = 403
        Response.Write("<html><body><h1>Request Refused</h1><p>The licensing site refused this request.</p><p>Request: " & HttpUtility.HtmlEncode(Request.QueryString("request")) & "<br />License Type: " & HttpUtility.HtmlEncode(Request.QueryString("LicenseType")) & "<br />FIPS Mode: " & HttpUtility.HtmlEncode(Request.QueryString("FIPSMode")) & "</p></body></html>")
    End Sub

End Class
