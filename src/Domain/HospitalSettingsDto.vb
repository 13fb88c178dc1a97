' Holds the financial-accounts flag and posted date that SettingsBLL reads.
Namespace Cylaza.Mediware.CAS.Domain
    Public Class HospitalSettingsDto
        Public Property FAParam As Boolean
        Public Property PostedDate As Date
    End Class
End Namespace
