Namespace Cylaza.Mediware.CAS.SqlDataLayer
    Public Class NSPatientSearchDAL
        ''' <summary>What is left of the patient's discount limit, "0" when it has none.</summary>
        Public Function GetAvailableDIscountBalance(ByVal ptNo As String) As String
            Dim table As DataTable = SqlHelper.GetDataTable("SELECT pdl_limit - pdl_used FROM patient_discount_limit WHERE pt_no = @p0", ptNo)
            If table.Rows.Count = 0 Then Return "0"
            Return table.Rows(0)(0).ToString()
        End Function

        ''' <summary>Checks a discount against the patient's limit, not counting alreadyGiven of it as used:
        ''' "-1" the limit is used up, "-2" its date is past, the most that may still be given when the discount is over it, else "0".</summary>
        Public Function PatientWiseDiscCheck(ByVal ptNo As String, ByVal discount As Double, ByVal alreadyGiven As Double) As String
            Dim table As DataTable = SqlHelper.GetDataTable("SELECT pdl_limit - pdl_used + @p1, pdl_todate FROM patient_discount_limit WHERE pt_no = @p0", ptNo, CDec(alreadyGiven))
            If table.Rows.Count = 0 Then Return "0"
            Dim balance As Decimal = table.Rows(0)(0)
            If balance <= 0 Then Return "-1"
            If CDate(table.Rows(0)(1)) < Date.Today Then Return "-2"
            If discount > balance Then Return balance.ToString()
            Return "0"
        End Function
    End Class
End Namespace
