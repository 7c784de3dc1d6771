Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Reads the items of surgery requests together with their doctors, and saves or cancels them.
    ''' Any change is refused unless the admission's status is exactly AdmittedStatus.
    ''' </summary>
    Public Class IPSurgeryRequestBLL

        ''' <summary>
        ''' AdmissionStatus text is compared with this value; any other value, including "Not
        ''' Admitted" for a missing row, blocks the change.
        ''' </summary>
        Private Const AdmittedStatus As String = "Admitted"

        ''' <summary>The surgery request items of an admission, or of a patient when only sPtNo is given,
        ''' in the columns of the surgery request page's item table.</summary>
        Public Function GetMasterData(ByVal sIpNo As String, ByVal sPtNo As String) As DataTable
            ' Inner joins drop any item whose request, surgery, type, doctor, anaesthesia type or
            ' status row is missing. The ordered arrays from DoctorsOf fill up to five surgeon
            ' columns and two anaesthetist columns, and coalesce turns slots past the array's end
            ' into "". A non-empty ipNo takes precedence over ptNo, and when both are empty no row
            ' matches. Saved is the constant '1' because these rows come from the table. The date
            ' format renders 2027-01-05 14:30 as "05/01/2027 02:30:00 PM".
            Return DataAccess.GetDataTable(
                "SELECT i.slno::text AS ""Slno"", r.req_no AS ""ReqNo"", s.surgery_name AS ""SurgeryName"", s.surgery_code AS ""SurgeryCode"", " &
                "t.type_name AS ""SurgeryType"", t.type_code AS ""SurgeryTypeCode"", d.doctor_code AS ""DoctorCode"", d.doctor_name AS ""DoctorName"", " &
                "i.priority AS ""Priority"", an.ans_name AS ""AnsType"", to_char(i.surgery_date, 'DD/MM/YYYY HH12:MI:SS AM') AS ""SurgeryDate"", " &
                "i.ans_type_code AS ""AnsTypeCode"", i.remarks AS ""Remarks"", '1' AS ""Saved"", i.removed::text AS ""Removed"", " &
                "coalesce(sg.codes[1], '') AS ""SurgenCode1"", coalesce(sg.names[1], '') AS ""SurgenName1"", " &
                "coalesce(sg.codes[2], '') AS ""SurgenCode2"", coalesce(sg.names[2], '') AS ""SurgenName2"", " &
                "coalesce(sg.codes[3], '') AS ""SurgenCode3"", coalesce(sg.names[3], '') AS ""SurgenName3"", " &
                "coalesce(sg.codes[4], '') AS ""SurgenCode4"", coalesce(sg.names[4], '') AS ""SurgenName4"", " &
                "coalesce(sg.codes[5], '') AS ""SurgenCode5"", coalesce(sg.names[5], '') AS ""SurgenName5"", " &
                "coalesce(ad.codes[1], '') AS ""AnsDocCode1"", coalesce(ad.names[1], '') AS ""AnsDocName1"", " &
                "coalesce(ad.codes[2], '') AS ""AnsDocCode2"", coalesce(ad.names[2], '') AS ""AnsDocName2"", " &
                "i.status_code AS ""RQ_STATUS"", st.status_name AS ""RequestStatus"" " &
                "FROM surgery_request_item i JOIN surgery_request r ON r.req_no = i.req_no " &
                "JOIN surgery s ON s.surgery_code = i.surgery_code JOIN surgery_type t ON t.type_code = s.type_code " &
                "JOIN doctor d ON d.doctor_code = r.req_doctor_code JOIN anaesthesia_type an ON an.ans_code = i.ans_type_code " &
                "JOIN request_status st ON st.status_code = i.status_code " &
                "CROSS JOIN LATERAL " & DoctorsOf("S") & " sg CROSS JOIN LATERAL " & DoctorsOf("A") & " ad " &
                "WHERE (@ipNo <> '' AND r.ip_no = @ipNo) OR (@ipNo = '' AND @ptNo <> '' AND r.pt_no = @ptNo) " &
                "ORDER BY i.slno",
                "ipNo", sIpNo, "ptNo", sPtNo)
        End Function

        ''' <summary>
        ''' Returns the text of a correlated subquery on the outer alias i. Callers pass only the
        ''' literals "S" and "A", which are concatenated into the SQL. An aggregate without GROUP BY
        ''' yields one row even when the item has no doctors, with NULL arrays, so the CROSS JOIN
        ''' keeps the item.
        ''' </summary>
        Private Shared Function DoctorsOf(ByVal sRole As String) As String
            Return "(SELECT array_agg(x.doctor_code ORDER BY x.seq) AS codes, array_agg(xd.doctor_name ORDER BY x.seq) AS names " &
                   "FROM surgery_request_doctor x JOIN doctor xd ON xd.doctor_code = x.doctor_code " &
                   "WHERE x.slno = i.slno AND x.role = '" & sRole & "')"
        End Function

        ''' <summary>Saves one request: a new request number when ReqNo is empty, else the saved items are
        ''' updated and the others added to that request. Returns True, or the admission's status text
        ''' when it is no longer current, and then saves nothing.</summary>
        Public Function SaveSurgeryRequest(ByVal surList As List(Of IPSurgeryRequestDto)) As Object
            ' With an empty list there is nothing to save, so no connection is opened.
            If surList.Count = 0 Then Return True

            ' Writes become permanent only at Commit. If an early Return or an exception happens
            ' first, the transaction is disposed without being committed.
            Using con = DataAccess.OpenConnection(), trn = con.BeginTransaction()
                Dim first As IPSurgeryRequestDto = surList(0)
                ' The admission and the request header come from the first item only, so the list
                ' is treated as a single request for a single admission.
                Dim sStatus As String = AdmissionStatus(con, "SELECT status FROM admission WHERE ip_no = @ipNo", "ipNo", first.IpNo)
                ' Returns the status text, such as "Discharged", before anything has been written.
                ' The Object return type lets callers compare the result with True.
                If sStatus <> AdmittedStatus Then Return sStatus

                Dim sReqNo As String = first.ReqNo
                If String.IsNullOrEmpty(sReqNo) Then
                    ' The sequence supplies the new number as text, and RETURNING hands it back
                    ' through ExecuteScalar. Every later item is filed under it.
                    sReqNo = DataAccess.CreateCommand(con,
                        "INSERT INTO surgery_request (req_no, ip_no, pt_no, req_doctor_code, user_code, ou_code, ho_code) " &
                        "VALUES (nextval('surgery_request_no_seq')::text, @ipNo, @ptNo, @docCode, @userCode, @ouCode, @hoCode) RETURNING req_no",
                        "ipNo", first.IpNo, "ptNo", first.PatientNo, "docCode", first.ReqDocCode, "userCode", first.UserCode,
                        "ouCode", first.OuCode, "hoCode", first.MultiHospitalCode).ExecuteScalar()
                End If

                For Each dto In surList
                    Dim sSql As String
                    ' A saved item is found by request number and surgery code; an unsaved one
                    ' gets a new row and a new slno.
                    If dto.Saved Then
                        sSql = "UPDATE surgery_request_item SET ans_type_code = @ansType, surgery_date = @surDate, priority = @priority, " &
                               "remarks = @remarks WHERE req_no = @reqNo AND surgery_code = @surCode RETURNING slno"
                    Else
                        sSql = "INSERT INTO surgery_request_item (req_no, surgery_code, ans_type_code, surgery_date, priority, remarks) " &
                               "VALUES (@reqNo, @surCode, @ansType, @surDate, @priority, @remarks) RETURNING slno"
                    End If
                    ' RETURNING slno yields the item's key, which the doctor rows below are keyed
                    ' on. A Nothing Remarks value is stored as "".
                    Dim slno As Integer = DataAccess.CreateCommand(con, sSql, "reqNo", sReqNo, "surCode", dto.SurgeryCode, "ansType", dto.AnsTypeCode,
                        "surDate", dto.SurDate, "priority", dto.SurPriority, "remarks", If(dto.Remarks, "")).ExecuteScalar()

                    ' Doctors are replaced, not merged. In the edit test, surgeon D002 becomes
                    ' D003 and D005, and no D002 row remains.
                    DataAccess.CreateCommand(con, "DELETE FROM surgery_request_doctor WHERE slno = @slno", "slno", slno).ExecuteNonQuery()
                    SaveDoctors(con, slno, "S", dto.SurDoctorCode)
                    SaveDoctors(con, slno, "A", dto.AnaesDoctorCode)
                Next
                ' Commits only after every item and its doctors are written.
                trn.Commit()
            End Using
            Return True
        End Function

        ''' <summary>
        ''' Assigns seq 1, 2, … in list order, and DoctorsOf orders by seq. So the list's first code
        ''' lands in SurgenCode1 or AnsDocCode1.
        ''' </summary>
        Private Shared Sub SaveDoctors(ByVal con As NpgsqlConnection, ByVal slno As Integer, ByVal sRole As String, ByVal codes As List(Of String))
            For i = 0 To codes.Count - 1
                DataAccess.CreateCommand(con, "INSERT INTO surgery_request_doctor (slno, role, seq, doctor_code) VALUES (@slno, @role, @seq, @docCode)",
                                         "slno", slno, "role", sRole, "seq", i + 1, "docCode", codes(i)).ExecuteNonQuery()
            Next
        End Sub

        ''' <summary>
        ''' Runs the given single-value status query. When no row comes back, it returns "Not
        ''' Admitted", which the callers treat as a refusal.
        ''' </summary>
        Private Shared Function AdmissionStatus(ByVal con As NpgsqlConnection, ByVal sSql As String, ByVal sName As String, ByVal sValue As String) As String
            Dim status As Object = DataAccess.CreateCommand(con, sSql, sName, sValue).ExecuteScalar()
            Return If(status Is Nothing, "Not Admitted", status.ToString)
        End Function

        ''' <summary>Cancels every item of the request. Returns True, or the admission's status text when it
        ''' is no longer current, and then changes nothing.</summary>
        Public Function DeleteSurgeryRequest(ByVal sReqNo As String) As Object
            Using con = DataAccess.OpenConnection()
                ' Reaches the status through the request's admission, so an unknown request number
                ' yields "Not Admitted".
                Dim sStatus As String = AdmissionStatus(con,
                    "SELECT a.status FROM admission a JOIN surgery_request r ON r.ip_no = a.ip_no WHERE r.req_no = @reqNo", "reqNo", sReqNo)
                If sStatus <> AdmittedStatus Then Return sStatus

                ' A soft cancel: the rows stay, marked removed = 1 with status 'C'. GetMasterData
                ' still returns them. This single statement runs without an explicit transaction.
                DataAccess.CreateCommand(con, "UPDATE surgery_request_item SET removed = 1, status_code = 'C' WHERE req_no = @reqNo",
                                         "reqNo", sReqNo).ExecuteNonQuery()
            End Using
            Return True
        End Function

    End Class

End Namespace
