' Passes the patient's remaining discount balance through from NSPatientSearchDAL unchanged,
' including "0" for a patient without a limit.
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class NSPatientSearchBLL
        Public Function GetAvailableDIscountBalance(ByVal ptNo As String) As String
            Return New NSPatientSearchDAL().GetAvailableDIscountBalance(ptNo)
        End Function
    End Class
End Namespace
