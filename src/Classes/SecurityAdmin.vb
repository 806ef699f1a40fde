Namespace Passwordstate

    Public Class SecurityAdmin

        ''' <summary>
        ''' Whether the signed-in user holds the given security administrator role.
        ''' </summary>
        Public Shared Function QueryIfSecurityAdminRole(ByVal Role As String) As Boolean

            Try

                Return Common.ExecuteSQL("SELECT UserID FROM SecurityAdministrators WHERE UserID = ? AND Role = ?", HttpContext.Current.Session("UserID"), Role).Rows.Count > 0

            Catch ex As Exception

                Common.ReportError(ex)
                Return False

            End Try

        End Function

    End Class

End Namespace
