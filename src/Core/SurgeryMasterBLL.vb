Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>The masters the surgery request page looks up as the user types: each list has code and name
    ''' columns, the names that contain sTerm.</summary>
    Public Class SurgeryMasterBLL

        Public Function GetSurgeryTypes(ByVal sTerm As String) As DataTable
            ' The term is wrapped in % for a contains match, and ILIKE ignores case. An empty term
            ' becomes "%%" and lists every type. A % or _ typed by the user acts as a wildcard.
            Return DataAccess.GetDataTable("SELECT type_code AS code, type_name AS name FROM surgery_type " &
                                           "WHERE type_name ILIKE @term ORDER BY type_name", "term", "%" & sTerm & "%")
        End Function

        Public Function GetSurgeries(ByVal sTypeCode As String, ByVal sTerm As String) As DataTable
            ' Only surgeries of the chosen type are listed. An empty typeCode matches only a type
            ' whose code is the empty string.
            Return DataAccess.GetDataTable("SELECT surgery_code AS code, surgery_name AS name FROM surgery " &
                                           "WHERE type_code = @typeCode AND surgery_name ILIKE @term ORDER BY surgery_name",
                                           "typeCode", sTypeCode, "term", "%" & sTerm & "%")
        End Function

        ''' <summary>
        ''' The lookup handler serves both surgeon and anaesthetist lists from this one query over
        ''' every doctor.
        ''' </summary>
        Public Function GetDoctors(ByVal sTerm As String) As DataTable
            Return DataAccess.GetDataTable("SELECT doctor_code AS code, doctor_name AS name FROM doctor " &
                                           "WHERE doctor_name ILIKE @term ORDER BY doctor_name", "term", "%" & sTerm & "%")
        End Function

        Public Function GetAnaesthesiaTypes(ByVal sTerm As String) As DataTable
            ' Same contains match as the other masters, ordered by name.
            Return DataAccess.GetDataTable("SELECT ans_code AS code, ans_name AS name FROM anaesthesia_type " &
                                           "WHERE ans_name ILIKE @term ORDER BY ans_name", "term", "%" & sTerm & "%")
        End Function

    End Class

End Namespace
