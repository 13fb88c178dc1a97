' Reads the financial year that holds a date, and the settings row that says whether
' financial-accounts posting applies and up to which date.
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class SettingsBLL
        ''' <summary>The code of the financial year that holds the date, "" when none does.</summary>
        Public Function GetFinancialYear(ByVal day As Date) As String
            ' BETWEEN is inclusive and day.Date drops the time, so 18:00 on a year's last day
            ' still falls in that year.
            Dim table As DataTable = SqlHelper.GetDataTable("SELECT fy_code FROM financial_year WHERE @p0 BETWEEN fyd_from AND fyd_to", day.Date)
            If table.Rows.Count = 0 Then Return ""
            Return table.Rows(0)("fy_code").ToString()
        End Function

        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim settings As New HospitalSettingsDto
            Dim table As DataTable = SqlHelper.GetDataTable("SELECT fa_param, fa_posted_date FROM settings")
            If table.Rows.Count > 0 Then
                ' Only "Y" turns the flag on; with no settings row, FAParam stays False and
                ' PostedDate stays at Date.MinValue.
                settings.FAParam = table.Rows(0)("fa_param").ToString() = "Y"
                If Not IsDBNull(table.Rows(0)("fa_posted_date")) Then settings.PostedDate = table.Rows(0)("fa_posted_date")
            End If
            Return settings
        End Function
    End Class
End Namespace
