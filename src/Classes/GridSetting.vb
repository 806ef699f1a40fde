Namespace Passwordstate

    Public Class GridSetting

        ''' <summary>
        ''' Applies the page size that the signed-in user saved for this grid and screen resolution;
        ''' 0 turns paging off. With nothing saved the grid stays as built.
        ''' </summary>
        Public Shared Sub LoadGridSettings(ByVal GridName As String, ByVal ScreenResolution As String, ByVal Grid As RadGrid)

            Try

                Dim Settings As DataTable = Common.ExecuteSQL("SELECT PageSize FROM GridSettings WHERE UserID = ? AND GridName = ? AND ScreenResolution = ?", HttpContext.Current.Session("UserID"), GridName, ScreenResolution & "")

                If Settings.Rows.Count > 0 Then
                    Dim PageSize As Integer = CInt(Settings.Rows(0)("PageSize"))
                    Grid.AllowPaging = PageSize <> 0
                    If PageSize <> 0 Then Grid.PageSize = PageSize
                End If

            Catch ex As Exception

                Common.ReportError(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Saves the page size of this grid for the signed-in user and screen resolution.
        ''' </summary>
        Public Shared Sub SaveGridSettings(ByVal GridName As String, ByVal ScreenResolution As String, ByVal Grid As RadGrid, ByVal PageSize As Integer)

            Try

                Common.ExecuteSQL("DELETE FROM GridSettings WHERE UserID = ? AND GridName = ? AND ScreenResolution = ?", HttpContext.Current.Session("UserID"), GridName, ScreenResolution & "")
                Common.ExecuteSQL("INSERT INTO GridSettings (UserID, GridName, ScreenResolution, PageSize) VALUES (?, ?, ?, ?)", HttpContext.Current.Session("UserID"), GridName, ScreenResolution & "", PageSize)

            Catch ex As Exception

                Common.ReportError(ex)

            End Try

        End Sub

    End Class

End Namespace
