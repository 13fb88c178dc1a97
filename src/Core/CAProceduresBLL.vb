' Looks up the billing serial a counter is tied to, together with that serial's description; an
' unknown counter code gives an empty table.
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class CAProceduresBLL
        ''' <summary>The billing serial of the counter: BL_CODE, CollBill, BLC_DESC.</summary>
        Public Function GetCollPrint(ByVal counterCode As String) As DataTable
            Return SqlHelper.GetDataTable("SELECT c.bl_code, c.collbill, b.blc_desc FROM counter c JOIN billing_serial b ON b.bl_code = c.bl_code WHERE c.cn_code = @p0", counterCode)
        End Function
    End Class
End Namespace
