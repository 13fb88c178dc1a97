' The refund header handed to SaveProcedureBillRefund. RFC_SLNO must already hold the key from
' GetProcedurRefundSlno and RF_NO the number from GetProcedurRefundno, since the save stores both
' as given and returns RFC_SLNO. Amounts and the date are strings that are converted during the
' save.
Namespace Cylaza.Mediware.CAS.Domain
    Public Class CAProcedureRefundDto
        Public Property BL_CODE As String
        Public Property RFC_CACR As String
        Public Property RFC_SLNO As String
        Public Property RPC_SLNO As String
        Public Property CN_CODE As String
        Public Property RFN_GROAMT As String
        Public Property RFN_DISAMT As String
        Public Property RFN_NETAMT As String
        Public Property RFC_FINYEAR As String
        Public Property RFC_PATIENT As String
        Public Property US_CODE As String
        Public Property RF_NO As String
        Public Property RFD_DATE As String
        Public Property RFC_COLLPRINT As String
        Public Property RPN_RTTOTDEDUCT As String
        Public Property RPN_RTTOTCOPAYMENT As String
        Public Property RPN_RTPTPAYABLE As String
        Public Property RPN_RTCREDIT As String
        Public Property RFC_PATPAYONLY As String
        Public Property MH_CODE As String
    End Class
End Namespace
