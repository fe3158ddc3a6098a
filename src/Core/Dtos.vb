Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' ToList fills these by column name, so each property must match a Hospital column exactly. A
    ''' property that matches no column keeps its default.
    ''' </summary>
    Public Class HospitalDto
        Public Property HospitalName As String
        Public Property HospitalAddress1 As String
        Public Property HospitalAddress2 As String
        Public Property HospitalAddress3 As String
        Public Property HospitalAddress4 As String
        Public Property CentralHospital As Boolean
        Public Property UserLoginValidityIntervel As Integer
    End Class

    Public Class DoctorDto
        Public Property DocName As String
    End Class

    ''' <summary>
    ''' The same rule applies here: NsListSelect is set only from a DoctorSettings column of exactly
    ''' that name.
    ''' </summary>
    Public Class DoctorSettingsDto
        Public Property NsListSelect As Boolean
    End Class
End Namespace
