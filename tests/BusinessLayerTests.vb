Imports System.Reflection
Imports System.Runtime.Serialization
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests run against the database named by "CAS" and its fixed rows, such as admitted IP5001
''' and discharged IP5003. Parallelization is off because the tests share rows, and one of them
''' temporarily sets IP5001 to discharged.
''' </summary>
Public Class BusinessLayerTests
    Private ReadOnly _bll As New IPSurgeryRequestBLL

    ''' <summary>The rows of a request as the page holds them: copied by ItemArray into its own item table.</summary>
    Private Function PageRows(ByVal reqNo As String) As DataRow()
        ' (a constructed Page would switch the test's configuration to System.Web's)
        Dim page As NS_SurgeryRequest = FormatterServices.GetUninitializedObject(GetType(NS_SurgeryRequest))
        Dim all As New DataTable
        ' The private field is set by reflection because the object skipped its constructor.
        ' BindDataTableColumns then gives the table the page's columns.
        GetType(NS_SurgeryRequest).GetField("_DtAllData", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(page, all)
        page.BindDataTableColumns()
        For Each dr As DataRow In _bll.GetMasterData("IP5001", "").Rows
            ' Copying by ItemArray depends on GetMasterData's columns coming in the same order as
            ' the page's table.
            all.Rows.Add(dr.ItemArray)
        Next
        ' Keeps one request's rows, ordered by Slno.
        Return all.Select("ReqNo='" & reqNo & "'", "Slno")
    End Function

    <Fact>
    Public Sub NewRequestComesBackInThePageColumns()
        ' The first item has two surgeons and one anaesthetist; the second has one surgeon and two
        ' anaesthetists.
        Dim reqNo = NewRequest(Item("SU011", {"D002", "D003"}, {"D004"}), Item("SU012", {"D005"}, {"D006", "D007"}))
        Dim rows = PageRows(reqNo)

        Assert.Equal(2, rows.Length)
        Dim r = rows(0)
        ' The expected values come from Item's defaults. The date 2027-01-05 14:30 reads back as
        ' "05/01/2027 02:30:00 PM", and DoctorCode is the requesting doctor D001.
        Assert.Equal({"Appendectomy", "SU011", "General Surgery", "ST01", "D001", "Dr. Anil Kumar", "H", "General Anaesthesia", "05/01/2027 02:30:00 PM", "AT01", "fasting", "1", "0"},
                     {r("SurgeryName"), r("SurgeryCode"), r("SurgeryType"), r("SurgeryTypeCode"), r("DoctorCode"), r("DoctorName"), r("Priority"), r("AnsType"),
                      r("SurgeryDate"), r("AnsTypeCode"), r("Remarks"), r("Saved"), r("Removed")})
        ' Unused slots come back as "" rather than DBNull, because of coalesce in GetMasterData.
        Assert.Equal({"D002", "Dr. Beena Thomas", "D003", "Dr. Charles Mathew", "", "", "", "", "", ""},
                     {r("SurgenCode1"), r("SurgenName1"), r("SurgenCode2"), r("SurgenName2"), r("SurgenCode3"), r("SurgenName3"), r("SurgenCode4"), r("SurgenName4"), r("SurgenCode5"), r("SurgenName5")})
        Assert.Equal({"D004", "Dr. Divya Menon", "", ""}, {r("AnsDocCode1"), r("AnsDocName1"), r("AnsDocCode2"), r("AnsDocName2")})
        ' The INSERT sets no status, yet the new item reads back as R, Requested.
        Assert.Equal({"R", "Requested"}, {r("RQ_STATUS"), r("RequestStatus")})
        Assert.Equal({"D006", "D007"}, {rows(1)("AnsDocCode1"), rows(1)("AnsDocCode2")})
        ' the patient's requests, when only the patient number is given; none when both are empty
        Assert.Equal(2, _bll.GetMasterData("", "PT1001").Select("ReqNo='" & reqNo & "'").Length)
        ' With both numbers empty, no row matches.
        Assert.Equal(0, _bll.GetMasterData("", "").Rows.Count)
    End Sub

    <Fact>
    Public Sub EditUpdatesTheSavedItemAndAddsTheNewOneToTheSameRequest()
        Dim reqNo = NewRequest(Item("SU013", {"D002"}, {"D004"}))
        ' saved:=True routes this item to the UPDATE path under the existing request number.
        Dim edited = Item("SU013", {"D003", "D005"}, {"D006"}, reqNo, saved:=True)
        edited.SurPriority = "L"
        edited.Remarks = "changed"
        edited.SurDate = New Date(2027, 2, 1, 9, 0, 0)

        ' The result is an Object that is either True or a status string, so it is compared with
        ' True.
        Assert.Equal(True, _bll.SaveSurgeryRequest(New List(Of IPSurgeryRequestDto) From {edited, Item("SU021", {"D007"}, {"D008"}, reqNo)}))

        Dim rows = PageRows(reqNo)
        Assert.Equal(2, rows.Length)
        ' SurgenCode3 is now empty: the old surgeon list was replaced, not appended to.
        Assert.Equal({"SU013", "L", "changed", "01/02/2027 09:00:00 AM", "D003", "D005", "", "D006"},
                     {rows(0)("SurgeryCode"), rows(0)("Priority"), rows(0)("Remarks"), rows(0)("SurgeryDate"), rows(0)("SurgenCode1"), rows(0)("SurgenCode2"), rows(0)("SurgenCode3"), rows(0)("AnsDocCode1")})
        Assert.Equal("SU021", rows(1)("SurgeryCode"))
    End Sub

    <Fact>
    Public Sub DeleteHidesTheRequest()
        Dim reqNo = NewRequest(Item("SU022", {"D002"}, {"D004"}), Item("SU023", {"D002"}, {"D004"}))

        Assert.Equal(True, _bll.DeleteSurgeryRequest(reqNo))

        ' The cancelled rows still exist, so PageRows can still find them.
        Assert.All(PageRows(reqNo), Sub(r) Assert.Equal({"1", "C", "Cancelled"}, {r("Removed"), r("RQ_STATUS"), r("RequestStatus")}))
    End Sub

    <Fact>
    Public Sub DischargedAdmissionRefusesSaveAndDeleteWithItsStatus()
        ' The count is taken first so the test can show that a refused save inserts nothing.
        Dim before = Db.Scalar("SELECT count(*) FROM surgery_request_item")
        ' IP5003 is discharged in the test data, so the status text comes back and the transaction
        ' is never committed.
        Assert.Equal("Discharged", _bll.SaveSurgeryRequest(New List(Of IPSurgeryRequestDto) From {Item("SU011", {"D002"}, {"D004"}, ipNo:="IP5003", ptNo:="PT1002")}))
        Assert.Equal(before, Db.Scalar("SELECT count(*) FROM surgery_request_item"))

        Dim reqNo = NewRequest(Item("SU031", {"D002"}, {"D004"}))
        ' Changes the shared admission. Finally restores it so that later tests still find IP5001
        ' admitted.
        Db.Scalar("UPDATE admission SET status = 'Discharged' WHERE ip_no = 'IP5001'")
        Try
            Assert.Equal("Discharged", _bll.DeleteSurgeryRequest(reqNo))
        Finally
            Db.Scalar("UPDATE admission SET status = 'Admitted' WHERE ip_no = 'IP5001'")
        End Try
        ' The refused delete left the item uncancelled.
        Assert.Equal("0", PageRows(reqNo)(0)("Removed"))
    End Sub

    <Fact>
    Public Sub AgeIsComputedFromTheDateOfBirth()
        Dim man = New PatientBLL().GetPatientById("PT1001", "", "", "", "").Rows(0)
        Dim infant = New PatientBLL().GetPatientById("PT1003", "", "", "", "").Rows(0)
        ' Years, months and days come from PostgreSQL's age() on date_of_birth and today's date.
        ' For example, the infant is 0 years, 4 months and 12 days.
        Assert.Equal({45, 2, 10}, {man("PTN_YEARAGE"), man("PTN_MONTHAGE"), man("PTN_DAYAGE")})
        Assert.Equal({0, 4, 12}, {infant("PTN_YEARAGE"), infant("PTN_MONTHAGE"), infant("PTN_DAYAGE")})
    End Sub

    <Fact>
    Public Sub ConvertToDateTakesOnlyTheExactFormat()
        Dim gen As New GenFunction, d As Date
        ' The "tt" specifier reads PM, so 02:30 becomes 14:30.
        Assert.True(gen.ConvertToDate("05/01/2027 02:30:00 PM", d, "dd/MM/yyyy hh:mm:ss tt"))
        Assert.Equal(New Date(2027, 1, 5, 14, 30, 0), d)
        ' Any other layout, and an empty string, fails rather than being parsed loosely.
        Assert.False(gen.ConvertToDate("2027-01-05 14:30", d, "dd/MM/yyyy hh:mm:ss tt"))
        Assert.False(gen.ConvertToDate("", d, "dd/MM/yyyy hh:mm:ss tt"))
    End Sub
End Class
