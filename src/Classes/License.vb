Namespace Passwordstate

    Public Class License

        ''' <summary>
        ''' The licences, all of them for an empty filter, else those of the licence type it names.
        ''' DisplayLabel is the licence count, or "Not Installed" for a module that is not installed.
        ''' </summary>
        Public Shared Function QueryLicenses(ByVal Filter As String) As DataTable

            Dim Licenses As New DataTable

            Try

                Licenses = Common.ExecuteSQL("SELECT LicenseID, LicenseType, RegistrationName, NoLicenses, CASE WHEN NoLicenses IS NULL THEN 'Not Installed' ELSE CAST(NoLicenses AS TEXT) END AS DisplayLabel, SupportExpires, RegistrationKey FROM Licenses WHERE (? = '' OR LicenseType = ?) ORDER BY LicenseID", Filter, Filter)

            Catch ex As Exception

                Common.ReportError(ex)

            End Try

            Return Licenses

        End Function

    End Class

End Namespace
