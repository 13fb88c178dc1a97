' One refund line as the page hands it to SaveProcedureBillRefund. Every value, amounts and date
' included, is a string that the save converts with CInt, CDec or CDate, so an empty or malformed
' amount makes the whole save fail and return "".
Namespace Cylaza.Mediware.CAS.Domain
    Public Class CAProcedureRefundDetailsDto
        Public Property RFC_SLNO As String
        Public Property RPC_SLNO As String
        Public Property RPC_CNT As String
        Public Property PT_NO As String
        Public Property DO_CODE As String
        Public Property PD_CODE As String
        Public Property RFC_PATIENT As String
        Public Property RPN_GROAMT As String
        Public Property RPN_DISPER As String
        Public Property RPN_DISAMT As String
        Public Property RPN_NETAMT As String
        Public Property RPN_RTDEDUCT As String
        Public Property RPN_RTCOPAYMENT As String
        Public Property RPC_SCHEME As String
        Public Property RFD_DATE As String
        Public Property US_CODE As String
        Public Property MH_CODE As String
    End Class
End Namespace
