Namespace Passwordstate

    Public Class SystemSetting

        ''' <summary>
        ''' Puts the licence reminder setting into Session("LicenseReminder") as "True" or "False".
        ''' </summary>
        Public Shared Sub QueryLicenseReminder()

            Try

                HttpContext.Current.Session("LicenseReminder") = CBool(Common.ExecuteSQL("SELECT LicenseReminder FROM SystemSettings").Rows(0)("LicenseReminder")).ToString()

            Catch ex As Exception

                Common.ReportError(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Saves the licence reminder setting. A failure is recorded, then thrown on to the caller.
        ''' </summary>
        Public Shared Sub UpdateLicenseReminder(ByVal LicenseReminder As Boolean)

            Try

                Common.ExecuteSQL("UPDATE SystemSettings SET LicenseReminder = ?", LicenseReminder)

            Catch ex As Exception

                Common.ReportError(ex)
                Throw

            End Try

        End Sub

    End Class

End Namespace
