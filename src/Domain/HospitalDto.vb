Namespace Cylaza.Mediware.CAS.Domain
    Public Class HospitalDto
        ''' <summary>Decimal places the hospital shows amounts with.</summary>
        Public Property HospitalDecimal As Integer
    End Class
End Namespace
