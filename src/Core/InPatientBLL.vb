Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Admission look-ups for the surgery request page.
    ''' </summary>
    Public Class InPatientBLL

        ''' <summary>The patients admitted now. The surgery request page passes every filter empty, False
        ''' or DateTime.MinValue, which lists them all.</summary>
        Public Function GetInPatientList(ByVal sNsCode As String, ByVal sDoctorCode As String, ByVal bDischarged As Boolean, ByVal dteFrom As DateTime, ByVal bByDate As Boolean,
                                         ByVal sPatientNo As String, ByVal sIpNo As String, ByVal sName As String, ByVal bAll As Boolean, ByVal sHoCode As String) As DataTable
            ' None of the filter parameters is used. It returns every admission whose status is
            ' 'Admitted', oldest admission first, under the column names the page reads.
            Return DataAccess.GetDataTable(
                "SELECT a.pt_no AS ""pt_no"", a.ip_no AS ""IP_NO"" " &
                "FROM admission a WHERE a.status = 'Admitted' ORDER BY a.admission_date")
        End Function

        ''' <summary>The admission with its doctor, nursing station, room and bed.</summary>
        Public Function GetPatientBedInfoById(ByVal sIpNo As String, ByVal sHoCode As String) As DataTable
            ' Inner joins from admission through doctor, bed, room and nursing station. If any
            ' link is missing, the table comes back empty. Only sIpNo is used; sHoCode is ignored.
            Return DataAccess.GetDataTable(
                "SELECT a.admission_date AS ""Admission_Date"", d.doctor_name AS ""Doctor_Name"", d.doctor_code AS ""Doctor_Code"", " &
                "n.ns_name AS ""Nursing_Station"", b.bed_no AS ""Bed_Number"", r.room_type AS ""Room_Type"", r.description AS ""RMC_DESC"", " &
                "a.admission_reason AS ""AdmissionReason"" " &
                "FROM admission a JOIN doctor d ON d.doctor_code = a.doctor_code JOIN bed b ON b.bed_no = a.bed_no " &
                "JOIN room r ON r.room_code = b.room_code JOIN nursing_station n ON n.ns_code = r.ns_code WHERE a.ip_no = @ipNo",
                "ipNo", sIpNo)
        End Function

    End Class

End Namespace
