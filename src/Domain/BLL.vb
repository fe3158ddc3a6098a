Namespace Cylaza.Mediware.CAS.Domain
    Public Class HospitalBLL
        Public Function Retrieve(criteria As Core.Criteria) As List(Of Core.HospitalDto)
            Return ToList(Of Core.HospitalDto)(QueryWhere("SELECT * FROM Hospital", criteria))
        End Function
    End Class

    Public Class MultiHospitalBLL
        Public Function RetrieveAsDt(criteria As Core.Criteria) As DataTable
            Return QueryWhere("SELECT * FROM MultiHospital", criteria)
        End Function
    End Class

    Public Class DoctorBLL
        Public Function Retrieve(criteria As Core.Criteria) As List(Of Core.DoctorDto)
            Return ToList(Of Core.DoctorDto)(QueryWhere("SELECT * FROM Doctor", criteria))
        End Function
    End Class

    Public Class RegistrationBLL
        ''' <summary>The doctors who consult at the hospital; a, b and c are passed "" by every caller.</summary>
        Public Function GetDoctorsForConsulting(hoCode As String, a As String, b As String, c As String) As DataTable
            Return Query("SELECT DoCode AS DO_CODE, DocName AS DOC_NAME FROM Doctor WHERE MH_Code = @p0", hoCode)
        End Function
    End Class

    Public Class OPAdvanceBLL
        ''' <summary>The hospitals that a user may switch to: all of them, the session's (hoCode) among them.</summary>
        Public Function GetHospital(hoCode As String) As DataTable
            Return Query("SELECT MH_Code AS MH_CODE, MultiHospitalName AS MHC_DESC FROM MultiHospital ORDER BY MultiHospitalName")
        End Function
    End Class

    Public Class PackagebookingBLL
        ''' <summary>The hospital's package-booking settings with the default doctor's name; no row when it has none.</summary>
        Public Function checkpackbook(hoCode As String) As DataTable
            Return Query("SELECT p.PSC_ENABLEPACKAGEBOOKING, p.PSC_DEFPORTALOUCODE, p.PSC_DEFPORTALDOCODE, d.DocName AS docname " &
                         "FROM PackageSettings p LEFT JOIN Doctor d ON d.DoCode = p.PSC_DEFPORTALDOCODE WHERE p.MH_Code = @p0", hoCode)
        End Function
    End Class

    Public Class SettingsBLL
        ''' <returns>Nothing when the doctor has no settings.</returns>
        Public Function GetDoctorSettings(doCode As String) As Core.DoctorSettingsDto
            Return ToList(Of Core.DoctorSettingsDto)(Query("SELECT * FROM DoctorSettings WHERE DoCode = @p0", doCode)).FirstOrDefault()
        End Function
    End Class

    Public Class MenuBLL
        ''' <summary>The menu items of a module and type ("E" entries, "S" switches) that the user has rights to at the
        ''' hospital, by group then item. Rights are kept by user code, so userName is not read; x is passed "" by every caller.</summary>
        Public Function GetUserMenuData(hoCode As String, userCode As String, userName As String, [module] As String, menuType As String, x As String) As DataTable
            Return Query("SELECT m.*, g.MenuGroup FROM Menu m JOIN MenuGroup g ON g.MenuGroupId = m.MenuGroupId " &
                         "JOIN MenuRight r ON r.MenuId = m.MenuId WHERE r.MH_Code = @p0 AND r.UserCode = @p1 " &
                         "AND m.Module = @p2 AND m.MenuType = @p3 ORDER BY m.MenuGroupId, m.MenuId", hoCode, userCode, [module], menuType)
        End Function
    End Class
End Namespace
