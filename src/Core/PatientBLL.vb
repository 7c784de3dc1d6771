Namespace Cylaza.Sysatro.CAS.Core

    Public Class PatientBLL

        ''' <summary>One patient by number, with the age today in years, months and days.
        ''' The other filters are left empty by the surgery request page.</summary>
        Public Function GetPatientById(ByVal sPatientNo As String, ByVal sName As String, ByVal sMobile As String, ByVal sHoCode As String, ByVal sOuCode As String) As DataTable
            Return DataAccess.GetDataTable(
                "SELECT p.title AS ""PTC_TITLE"", p.pt_name AS ""PTC_PTNAME"", p.sex AS ""PTC_SEX"", " &
                "date_part('year', a.age)::int AS ""PTN_YEARAGE"", date_part('month', a.age)::int AS ""PTN_MONTHAGE"", " &
                "date_part('day', a.age)::int AS ""PTN_DAYAGE"" " &
                "FROM patient p CROSS JOIN LATERAL (SELECT age(current_date, p.date_of_birth) AS age) a WHERE p.pt_no = @ptNo",
                "ptNo", sPatientNo)
        End Function

    End Class

End Namespace
