Imports System.Configuration
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

''' <summary>Direct SQL on the test database and requests saved through the business layer: arranging rows and checking what the code stored.</summary>
Public Module Db
    Public Function Scalar(ByVal sql As String, ByVal ParamArray params() As Object) As Object
        Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                For i = 0 To params.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, params(i))
                Next
                ' count(*) comes back as a PostgreSQL bigint held in an Object.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Default item values: admitted IP5001 for PT1001, 2027-01-05 14:30, type ST01, anaesthesia
    ''' AT01, priority H, remarks "fasting", requesting doctor D001, and a new unsaved item.
    ''' </summary>
    Public Function Item(ByVal surgeryCode As String, ByVal surgeons As String(), ByVal anaesthetists As String(), Optional ByVal reqNo As String = "",
                         Optional ByVal saved As Boolean = False, Optional ByVal ipNo As String = "IP5001", Optional ByVal ptNo As String = "PT1001") As IPSurgeryRequestDto
        Return New IPSurgeryRequestDto With {.ReqNo = reqNo, .IpNo = ipNo, .PatientNo = ptNo, .SurDate = New Date(2027, 1, 5, 14, 30, 0),
            .SurTypeCode = "ST01", .SurgeryCode = surgeryCode, .AnsTypeCode = "AT01", .SurPriority = "H", .Remarks = "fasting",
            .ReqDocCode = "D001", .UserCode = "U1", .OuCode = "OU01", .MultiHospitalCode = "H01", .Saved = saved,
            .SurDoctorCode = New List(Of String)(surgeons), .AnaesDoctorCode = New List(Of String)(anaesthetists)}
    End Function

    Public Function NewRequest(ParamArray items() As IPSurgeryRequestDto) As String
        ' The request count is read before the save so the test can check that exactly one header
        ' row was added.
        Dim before = Db.Scalar("SELECT count(*) FROM surgery_request")
        Assert.Equal(True, New IPSurgeryRequestBLL().SaveSurgeryRequest(New List(Of IPSurgeryRequestDto)(items)))
        ' A single new surgery_request row shows that the save created one request, however many
        ' items it had.
        Assert.Equal(before + 1, Db.Scalar("SELECT count(*) FROM surgery_request"))
        ' This assumes nothing else adds a request between the save and this query.
        Return LastReqNo()
    End Function

    Public Function LastReqNo() As String
        ' req_no is cast to int before max, because on text "9" would sort after "10".
        Return Scalar("SELECT max(req_no::int)::text FROM surgery_request")
    End Function

    Public Function Slno(ByVal reqNo As String, ByVal surgeryCode As String) As String
        ' Looks up an item's slno by request and surgery. For example, ("12", "SU011") binds @p0 =
        ' "12" and @p1 = "SU011".
        Return Scalar("SELECT slno::text FROM surgery_request_item WHERE req_no = @p0 AND surgery_code = @p1", reqNo, surgeryCode)
    End Function
End Module
