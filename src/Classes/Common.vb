Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' The session gate: a session with no signed-in user is sent to sign-in, carrying the path
        ''' to come back to.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal ReturnPath As String)

            If HttpContext.Current.Session("UserID") Is Nothing Then
                HttpContext.Current.Response.Redirect("/signin.aspx?ReturnUrl=" & HttpContext.Current.Server.UrlEncode(ReturnPath), True)
            End If

        End Sub

        ''' <summary>
        ''' The style markup for a page's head, from the font that system settings hold.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String

            Dim Styling As String = ""

            Try

                Dim Settings As DataRow = ExecuteSQL("SELECT FontFamily, FontSize FROM SystemSettings").Rows(0)
                Styling = "<style type=""text/css"">body, table, select { font-family: " & Settings("FontFamily").ToString() & "; font-size: " & Settings("FontSize").ToString() & "; }</style>"

            Catch ex As Exception

                ReportError(ex)

            End Try

            Return Styling

        End Function

        ''' <summary>
        ''' Adds an entry to the debug log. A failure is recorded in session only.
        ''' </summary>
        Public Shared Sub AddDebugInfoData(ByVal DebugType As String, ByVal Details As String, ByVal Severity As String)

            Try

                ExecuteSQL("INSERT INTO DebugInfo (DateTime, DebugType, Details, Severity) VALUES (?, ?, ?, ?)", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), DebugType, Details, Severity)

            Catch ex As Exception

                HttpContext.Current.Session("ErrorCode") = ex.Message

            End Try

        End Sub

        ''' <summary>
        ''' Records an error in session and the debug log, as QueryAvailableLicenses does.
        ''' </summary>
        Friend Shared Sub ReportError(ByVal ex As Exception)

            HttpContext.Current.Session("ErrorCode") = ex.Message
            HttpContext.Current.Session("stacktrace") = ex.StackTrace
            AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace, "Error")

        End Sub

        ''' <summary>
        ''' Runs SQL whose ? markers take the values in order, and returns the rows it selects.
        ''' </summary>
        Friend Shared Function ExecuteSQL(ByVal strSQL As String, ByVal ParamArray Values() As Object) As DataTable

            Dim Rows As New DataTable
            Dim DBConnection As New OleDbConnection("Provider=SQLNCLI11;" & ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            DBConnection.Open()

            Dim DBCommand As New OleDbCommand(strSQL, DBConnection)
            For Each Value As Object In Values
                DBCommand.Parameters.AddWithValue("?", Value)
            Next
            Dim DBAdapter As New OleDbDataAdapter(DBCommand)
            DBAdapter.Fill(Rows)

            ' Clean up objects
            DBCommand.Dispose()
            DBConnection.Dispose()

            Return Rows

        End Function

    End Class

End Namespace
