Namespace Cylaza.Mediware.CAS.Domain
    ' A patient's link to a portal user's account.
    Public Class PortalUserDto
        Public Property MultiHospitalCode As String
        Public Property PunCode As String
        ''' <summary>
        ''' AddPatientToAccount links SubPatientNo. PatientNo and MemberID instead name an existing
        ''' link for InactiveActivePatientFromAccount, which writes Active as 1 or 0.
        ''' </summary>
        Public Property SubPatientNo As String
        Public Property PatientNo As String
        Public Property MemberID As Integer
        Public Property Active As Boolean
    End Class

    ' A patient new to the hospital, registered from a portal user's account.
    Public Class PortalNewPatientDTO
        ''' <summary>
        ''' Salutation holds a sa_code, and the title stored is its alias. City and Nationality are
        ''' stored as rg_code and nc_code, and PunSlno is the account that the new patient is linked
        ''' to.
        ''' </summary>
        Public Property PtName As String
        Public Property Gender As String
        Public Property Salutation As String
        Public Property Dob As Date
        Public Property Mobile As String
        Public Property Email As String
        Public Property Phone As String
        Public Property Loadd1 As String
        Public Property Loadd2 As String
        Public Property Loadd3 As String
        Public Property Loadd4 As String
        Public Property LoPin As String
        Public Property City As String
        Public Property Nationality As String
        Public Property PunSlno As String
    End Class
End Namespace
