' Supplies the refund page with its next refund number and key, each one past the largest stored,
' and reads the financial-accounts flag and posted date through SettingsBLL, which queries the
' settings table on every call.
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class CAProcedureBillingBLL
        ''' <summary>The next refund number of the billing serial for the refund type (cacr).</summary>
        Public Function GetProcedurRefundno(ByVal blCode As String, ByVal cacr As String) As String
            ' Numbering runs separately for each billing serial and refund type; with none stored,
            ' COALESCE gives 1.
            Return SqlHelper.GetDataTable("SELECT COALESCE(MAX(rf_no), 0) + 1 FROM procedure_refund WHERE bl_code = @p0 AND rfc_cacr = @p1", blCode, cacr).Rows(0)(0).ToString()
        End Function

        ''' <summary>The next refund key.</summary>
        Public Function GetProcedurRefundSlno() As String
            Return SqlHelper.GetDataTable("SELECT COALESCE(MAX(rfc_slno), 0) + 1 FROM procedure_refund").Rows(0)(0).ToString()
        End Function

        Public Function GetPostedDate() As Date
            Return New SettingsBLL().GetHospitalSettings().PostedDate
        End Function

        Public Function GetFAParamValue() As Boolean
            Return New SettingsBLL().GetHospitalSettings().FAParam
        End Function
    End Class
End Namespace
