Imports System.Text.RegularExpressions

''' <summary>Each job of NS/SurgeryRequest.aspx through the started site (host/start), as a browser posts it.</summary>
Public Class SurgeryRequestPageTests

    ''' <summary>
    ''' Finds the first element whose id equals the given id exactly and captures only the text
    ''' before its first child tag, trimmed; an id that is not on the page yields an empty string
    ''' rather than an error.
    ''' </summary>
    Private Shared Function Text(ByVal site As SiteClient, ByVal id As String) As String
        Return Regex.Match(site.Html, "id=""" & id & """[^>]*>([^<]*)").Groups(1).Value.Trim
    End Function

    ''' <summary>Types a surgery type and surgery as the look-ups set them, and clicks the add image.</summary>
    Private Shared Sub AddRow(ByVal site As SiteClient, ByVal typeCode As String, ByVal typeName As String, ByVal code As String, ByVal name As String)
        ' Fills both the shown name and the hidden code, the pair a look-up pick would set; the
        ' add image is clicked only after both are in place.
        site.SetValue("TxtSurgeryType", typeName)
        site.SetValue("hidSurgeryTypeCode", typeCode)
        site.SetValue("TxtSurgeryName", name)
        site.SetValue("hidSurgeryCode", code)
        site.ClickImage("imgAdd")
    End Sub

    ''' <summary>
    ''' The row argument is the zero-based index of the surgery row whose doctor controls are filled
    ''' and whose add button is clicked; it defaults to the first row.
    ''' </summary>
    Private Shared Sub AddSurgeon(ByVal site As SiteClient, ByVal name As String, ByVal code As String, Optional ByVal row As Integer = 0)
        site.SetValue("txtDSurName", name, row)
        site.SetValue("hidSurDocCode", code, row)
        site.Click("btnaddSurgens", row)
    End Sub

    ''' <summary>
    ''' Works like AddSurgeon but on the anaesthetist controls, for which the tests expect a cap of
    ''' two instead of five.
    ''' </summary>
    Private Shared Sub AddAnaesthetist(ByVal site As SiteClient, ByVal name As String, ByVal code As String, Optional ByVal row As Integer = 0)
        site.SetValue("TxtDAnsName", name, row)
        site.SetValue("hidAnsDocCode", code, row)
        site.Click("btnaddans", row)
    End Sub

    ''' <summary>
    ''' Matches every element whose id contains an underscore followed by the label, as the prefixed
    ''' ids of controls repeated per row do, and captures the text before the next tag; results come
    ''' in page order, so index n is the nth matching control.
    ''' </summary>
    Private Shared Function Labels(ByVal site As SiteClient, ByVal label As String) As String()
        Return Regex.Matches(site.Html, "id=""[^""]*_" & label & "[^""]*""[^>]*>([^<]*)<").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray
    End Function

    ''' <summary>A row ready to save: surgery, a surgeon, an anaesthetist and the anaesthesia type.</summary>
    Private Shared Sub AddFullRow(ByVal site As SiteClient, ByVal code As String, ByVal name As String, ByVal row As Integer)
        ' AddRow always appends a new surgery row, so the row passed here must be the index that
        ' new row receives, or the doctors land on a different row.
        AddRow(site, "ST01", "General Surgery", code, name)
        AddSurgeon(site, "Dr. Beena Thomas", "D002", row)
        AddAnaesthetist(site, "Dr. Divya Menon", "D004", row)
        ' The anaesthesia type is set per row; SaveTheRequest shows a save is refused while it is
        ' missing.
        site.SetValue("TxtAnsType", "Spinal Anaesthesia", row)
        site.SetValue("hidAnsTypeCode", "AT02", row)
    End Sub

    ''' <summary>
    ''' Flattens a request into one comparable string: per item, the surgery code, priority,
    ''' remarks, time as YYYY-MM-DD HH24:MI, anaesthesia type code, then role letter plus doctor
    ''' code; DESC on role puts S before A, so two surgeons and one anaesthetist read
    ''' SD002,SD003,AD004, and items are joined by "; " in slno order. In PostgreSQL || gives NULL
    ''' if any part is NULL and string_agg skips NULLs.
    ''' </summary>
    Private Shared Function Stored(ByVal reqNo As String) As String
        Return Db.Scalar("SELECT string_agg(i.surgery_code || ' ' || i.priority || ' ' || i.remarks || ' ' || to_char(i.surgery_date, 'YYYY-MM-DD HH24:MI') || ' ' || " &
                         "i.ans_type_code || ' ' || (SELECT string_agg(d.role || d.doctor_code, ',' ORDER BY d.role DESC, d.seq) FROM surgery_request_doctor d WHERE d.slno = i.slno), " &
                         "'; ' ORDER BY i.slno) FROM surgery_request_item i WHERE i.req_no = @p0", reqNo)
    End Function

    <Fact>
    Public Sub VisitWithoutSessionGoesToSignInAndComesBack()
        ' A new client has no session, so the page redirects to Login.aspx with the page path
        ' URL-encoded in ReturnUrl; only the start of the URL is compared.
        Dim site As New SiteClient
        site.Open(SiteClient.Admitted)
        Assert.StartsWith(SiteClient.Base & "/Login.aspx?ReturnUrl=%2fNS%2fSurgeryRequest.aspx", site.Url)
        ' The sign-in page must not show any patient data.
        Assert.DoesNotContain("John", site.Html)

        ' After signing in, the client is expected to land back on the page it first asked for.
        site = SiteClient.SignedIn()
        Assert.Equal(SiteClient.Base & SiteClient.Admitted, site.Url)
        Assert.Contains("Mr. John Samuel", site.Html)
    End Sub

    <Fact>
    Public Sub OpenForAnAdmittedPatientShowsTheAdmission()
        Dim site = SiteClient.SignedIn()

        ' Name, sex and age arrive in one div, with &nbsp; separators and a span, so the raw inner
        ' HTML up to the first closing div is compared instead of using Text.
        Assert.Equal("Mr. John Samuel&nbsp;,&nbsp;  <span>Male / 45Y 2M 10D</span>", Regex.Match(site.Html, "id=""Div_Patient_Name""[^>]*>(.*?)</div>").Groups(1).Value)
        ' The attending doctor's code is not shown as text; it is read from the hiddocode form
        ' field.
        Assert.Equal({"PT1001", "IP5001", "Surgical Ward", "Private", "Room 101", "B101-1", "Acute appendicitis", "Dr. Anil Kumar", "D001"},
                     {Text(site, "Div_Patient_ID"), Text(site, "Div_IP_Number"), Text(site, "Div_Nursing_Station"), Text(site, "Div_Room_Type"), Text(site, "Div_Room"),
                      Text(site, "Div_Bed_Number"), Text(site, "Div_Sur_Req_Admis_Reason"), Text(site, "Div_Sur_Req_DocName"), site.Fields("hiddocode")})
        ' Only the shape of the admission time is checked: two-digit day and month, four-digit
        ' year and a 12-hour clock with AM or PM.
        Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d [AP]M$", Text(site, "Div_Admission_Date"))
        ' The request date defaults to the current day, so only the day part is compared.
        Assert.StartsWith(Date.Now.ToString("dd/MM/yyyy"), Text(site, "Div_Sur_Req_ReqDate"))
        ' When the query string names a patient, the patient-number box is not rendered.
        Assert.DoesNotContain("name=""txtpatientId""", site.Html)

        ' an infant's age has no years
        site.Open("/NS/SurgeryRequest.aspx?Pt_No=PT1003&IpNo=IP5002&AdmitDate=&DoCode=")
        ' An age under one year is shown as months and days only, and the " / " between sex and
        ' age is left out.
        Assert.Contains("<span>Female 4M 12D</span>", site.Html)

        ' a name is shown as text, brackets and all
        Db.Scalar("INSERT INTO patient VALUES ('PT1004', 'Baby', 'ANU <TWIN 1>', 'F', current_date - 3) ON CONFLICT DO NOTHING")
        site.Open("/NS/SurgeryRequest.aspx?Pt_No=PT1004&IpNo=&AdmitDate=&DoCode=")
        ' The upper-case stored name is shown in title case, with a dot after the title and the
        ' angle brackets HTML-encoded, so they appear as text instead of markup.
        Assert.Contains(">Baby. Anu &lt;Twin 1&gt;&nbsp;,", site.Html)
    End Sub

    <Fact>
    Public Sub FindAPatientByNumberAndListTheAdmissionsRequests()
        ' A stored request is seeded first so that View, after the search, has a row to find.
        Dim reqNo = NewRequest(Item("SU013", {"D003"}, {"D004"}))
        ' Blank query values open the page in search mode, with the patient-number box and search
        ' image present.
        Dim site = SiteClient.SignedIn("/NS/SurgeryRequest.aspx?Pt_No=&IpNo=&AdmitDate=&DoCode=")
        Assert.Contains("name=""txtpatientId""", site.Html)
        Assert.Contains("id=""imgsearch""", site.Html)

        ' Searching fills the same admission divs that a direct open with a patient fills.
        site.Fields("txtpatientId") = "PT1001"
        site.Click("btnsearch")
        Assert.Equal({"IP5001", "Surgical Ward", "B101-1"}, {Text(site, "Div_IP_Number"), Text(site, "Div_Nursing_Station"), Text(site, "Div_Bed_Number")})
        Assert.Contains("Mr. John Samuel", site.Html)

        site.Click("btnView")
        ' PreviousRow locates a list row by an item's slno, which Slno looks up from the request
        ' number and surgery code.
        Assert.Contains("Cholecystectomy", site.PreviousRow(Slno(reqNo, "SU013")))

        ' a number that finds nobody leaves no admission to save against
        site.Fields("txtpatientId") = "PT9999"
        site.Click("btnsearch")
        ' Every field is valid here, so the only thing left to refuse the save is the missing
        ' admission, reported through a ShowError script call.
        site.Fields("txtSurDate") = "22/01/2027 04:30:00 PM"
        AddFullRow(site, "SU011", "Appendectomy", 0)
        site.Click("btSave")
        Assert.Contains("ShowError('Error','Surgery Request Not Saved/Edited, Patient is Not Admitted');", site.Html)
    End Sub

    <Fact>
    Public Sub AddASurgeryRow()
        Dim site = SiteClient.SignedIn()
        ' Type is validated before name; each warning leaves the row list unchanged.
        site.ClickImage("imgAdd")
        Assert.True(site.Warned("Surgery Type Cannot be Blank"))
        site.SetValue("TxtSurgeryType", "General Surgery")
        site.SetValue("hidSurgeryTypeCode", "ST01")
        site.ClickImage("imgAdd")
        Assert.True(site.Warned("Surgery Name Cannot be Blank"))

        AddRow(site, "ST01", "General Surgery", "SU011", "Appendectomy")
        AddRow(site, "ST02", "Orthopaedic Surgery", "SU021", "Knee Replacement")
        Assert.Equal({"General Surgery", "Orthopaedic Surgery"}, Labels(site, "lblSurType"))
        Assert.Equal({"Appendectomy", "Knee Replacement"}, Labels(site, "lblSurName"))
        ' The hidden code of each row carries its surgery code, indexed from zero in the order
        ' rows were added.
        Assert.Equal({"SU011", "SU021"}, {site.Value("hidSurNameCode", 0), site.Value("hidSurNameCode", 1)})

        ' Adding the same surgery again is refused and the row count stays at two.
        AddRow(site, "ST01", "General Surgery", "SU011", "Appendectomy")
        Assert.True(site.Warned("Surgery Already Added"))
        Assert.Equal(2, Labels(site, "lblSurName").Length)
    End Sub

    <Fact>
    Public Sub AddSurgeonsToARow()
        Dim site = SiteClient.SignedIn()
        AddRow(site, "ST01", "General Surgery", "SU011", "Appendectomy")
        ' Five distinct surgeons reach the cap that the next attempt hits.
        For Each code In {"D002", "D003", "D004", "D005", "D006"}
            AddSurgeon(site, "Dr " & code, code)
        Next
        Assert.Equal({"Dr D002", "Dr D003", "Dr D004", "Dr D005", "Dr D006"}, Labels(site, "lblSurgeonName"))

        ' With the list full, each following attempt is expected to give its own warning instead
        ' of the maximum one; some expected texts end in a space, which is part of the text
        ' compared.
        AddSurgeon(site, "Dr. Gopal Nair", "D007")
        Assert.True(site.Warned("Maximum 5 doctors are Allowed "))
        AddSurgeon(site, "Dr D002", "D002")
        Assert.True(site.Warned("Doctor Already Exists"))
        ' A typed name with no hidden code means nothing was picked from the look-up; a code with
        ' no name gets a different warning.
        AddSurgeon(site, "Nobody", "")
        Assert.True(site.Warned("Doctor Not Exists"))
        AddSurgeon(site, "", "D008")
        Assert.True(site.Warned("Please Add A Doctor"))
        ' None of the refused attempts added a doctor.
        Assert.Equal(5, Labels(site, "lblSurgeonName").Length)
    End Sub

    <Fact>
    Public Sub AddAnaesthetistsToARow()
        Dim site = SiteClient.SignedIn()
        AddRow(site, "ST01", "General Surgery", "SU011", "Appendectomy")
        AddAnaesthetist(site, "Dr. Divya Menon", "D004")
        AddAnaesthetist(site, "Dr. Eapen George", "D005")
        Assert.Equal({"Dr. Divya Menon", "Dr. Eapen George"}, Labels(site, "lblAnesthetistname"))

        AddAnaesthetist(site, "Dr. Gopal Nair", "D007")
        Assert.True(site.Warned("Maximum 2 doctors are Allowed "))
        AddAnaesthetist(site, "Dr. Divya Menon", "D004")
        Assert.True(site.Warned("Doctor Already Exists"))
        AddAnaesthetist(site, "Nobody", "")
        Assert.True(site.Warned("Doctor Not Exists"))
        AddAnaesthetist(site, "", "D008")
        Assert.True(site.Warned("Please Add A Doctor "))
        Assert.Equal(2, Labels(site, "lblAnesthetistname").Length)
    End Sub

    <Fact>
    Public Sub RemoveASurgeonAndAnAnaesthetist()
        Dim site = SiteClient.SignedIn()
        AddRow(site, "ST01", "General Surgery", "SU011", "Appendectomy")
        AddSurgeon(site, "Dr. Beena Thomas", "D002")
        AddSurgeon(site, "Dr. Charles Mathew", "D003")
        AddAnaesthetist(site, "Dr. Divya Menon", "D004")
        AddAnaesthetist(site, "Dr. Eapen George", "D005")

        ' The index picks the doctor within the row's list: 0 removes the first surgeon, 1 the
        ' second anaesthetist.
        site.ClickImage("ImgSDelete", 0)
        site.ClickImage("imgaDelete", 1)
        Assert.Equal({"Dr. Charles Mathew"}, Labels(site, "lblSurgeonName"))
        Assert.Equal({"Dr. Divya Menon"}, Labels(site, "lblAnesthetistname"))
    End Sub

    <Fact>
    Public Sub SaveTheRequest()
        Dim site = SiteClient.SignedIn()
        ' Each save attempt supplies only the piece the previous warning asked for, which walks
        ' the checks in order: date, surgery row, anaesthesia type, surgeons, anaesthetists.
        site.Click("btSave")
        Assert.True(site.Warned("Please Add Surgery Date"))
        site.Fields("txtSurDate") = "22/01/2027 04:30:00 PM"
        site.Click("btSave")
        Assert.True(site.Warned("Please Add Surgery Type And Surgery Name"))
        AddRow(site, "ST01", "General Surgery", "SU011", "Appendectomy")
        site.Click("btSave")
        Assert.True(site.Warned("Please Add Anaesthesia Type"))
        site.SetValue("TxtAnsType", "Spinal Anaesthesia")
        site.SetValue("hidAnsTypeCode", "AT02")
        site.Click("btSave")
        Assert.True(site.Warned("Please Add Surgeons"))
        AddSurgeon(site, "Dr. Beena Thomas", "D002")
        AddSurgeon(site, "Dr. Charles Mathew", "D003")
        site.Click("btSave")
        Assert.True(site.Warned("Please Add Anaesthetists"))
        AddAnaesthetist(site, "Dr. Divya Menon", "D004")
        site.SetValue("DdlSurPriority", "H")
        site.SetValue("txtremarks", "nil by mouth")

        site.Click("btSave")
        Assert.Contains("$('#divMessage').html('Surgery Request Saved Successfully')", site.Html)
        ' The 12-hour 04:30 PM is stored as 16:30, and surgeons sort before the anaesthetist;
        ' after a save the date box is cleared.
        Assert.Equal("SU011 H nil by mouth 2027-01-22 16:30 AT02 SD002,SD003,AD004", Stored(LastReqNo()))
        Assert.Equal("", site.Fields("txtSurDate"))

        ' a discharged admission stores nothing
        Dim before = LastReqNo()
        site = SiteClient.SignedIn("/NS/SurgeryRequest.aspx?Pt_No=PT1002&IpNo=IP5003&AdmitDate=&DoCode=D002")
        site.Fields("txtSurDate") = "22/01/2027 04:30:00 PM"
        AddFullRow(site, "SU013", "Cholecystectomy", 0)
        site.Click("btSave")
        Assert.Contains("ShowError('Error','Surgery Request Not Saved/Edited, Patient is Discharged');", site.Html)
        Assert.Equal(before, LastReqNo())
    End Sub

    <Fact>
    Public Sub ViewPreviousListsTheRequestsAndOnlyRequestedOnesCarryEditAndDelete()
        Dim reqNo = NewRequest(Item("SU022", {"D002"}, {"D004"}), Item("SU023", {"D003"}, {"D004"}))
        ' The second item's status is changed in the database directly; the list shows it as
        ' Scheduled.
        Db.Scalar("UPDATE surgery_request_item SET status_code = 'S' WHERE req_no = @p0 AND surgery_code = 'SU023'", reqNo)
        Dim site = SiteClient.SignedIn()
        ' The previous-requests list is not rendered until View is clicked.
        Assert.Null(site.PreviousRow(Slno(reqNo, "SU022")))

        site.Click("btnView")
        Dim requested = site.PreviousRow(Slno(reqNo, "SU022")), scheduled = site.PreviousRow(Slno(reqNo, "SU023"))
        ' Cells starting with $ are name fragments of the row's edit and delete image buttons;
        ' only the Requested row carries them.
        For Each cell In {reqNo, "Hip Replacement", "Dr. Anil Kumar", "05/01/2027 02:30:00 PM", "Requested", "$imgView", "$ImgbtnDel"}
            Assert.Contains(cell, requested)
        Next
        Assert.Contains("Scheduled", scheduled)
        Assert.DoesNotContain("$imgView", scheduled)
        Assert.DoesNotContain("$ImgbtnDel", scheduled)
    End Sub

    <Fact>
    Public Sub EditARequest()
        Dim reqNo = NewRequest(Item("SU012", {"D002", "D003"}, {"D004", "D005"}))
        Dim site = SiteClient.SignedIn()
        site.Click("btnView")
        ' The edit button's full control name is taken from the row's HTML and clicked, which
        ' loads the request back into the form.
        site.ClickImage(Regex.Match(site.PreviousRow(Slno(reqNo, "SU012")), "name=""([^""]*\$imgView)""").Groups(1).Value)

        Assert.Equal({"Hernia Repair"}, Labels(site, "lblSurName"))
        Assert.Equal({"Dr. Beena Thomas", "Dr. Charles Mathew"}, Labels(site, "lblSurgeonName"))
        Assert.Equal({"Dr. Divya Menon", "Dr. Eapen George"}, Labels(site, "lblAnesthetistname"))
        ' In edit mode hidPrevSlno holds the request number that the save will update.
        Assert.Equal({"H", "05/01/2027 02:30:00 PM", reqNo, "General Anaesthesia"},
                     {site.Value("DdlSurPriority"), site.Fields("txtSurDate"), site.Fields("hidPrevSlno"), site.Value("TxtAnsType")})

        ' Priority and date apply to the whole request, so in the stored string both items carry L
        ' and the new time.
        site.SetValue("DdlSurPriority", "L")
        site.Fields("txtSurDate") = "10/02/2027 09:15:00 AM"
        site.ClickImage("imgaDelete", 1)
        ' The new surgery becomes row 1, after the loaded row 0.
        AddFullRow(site, "SU013", "Cholecystectomy", 1)
        site.Click("btSave")

        Assert.Contains("$('#divMessage').html('Surgery Request Edited Successfully')", site.Html)
        ' The first item keeps its remarks and AT01 but loses its second anaesthetist; the new
        ' item has empty remarks, hence the double space.
        Assert.Equal("SU012 L fasting 2027-02-10 09:15 AT01 SD002,SD003,AD004; SU013 L  2027-02-10 09:15 AT02 SD002,AD004", Stored(reqNo))
    End Sub

    <Fact>
    Public Sub DeleteARequest()
        ' The doubled apostrophe is SQL escaping inside the string literal.
        Db.Scalar("INSERT INTO surgery VALUES ('SU024', 'Baker''s Cyst Excision', 'ST02') ON CONFLICT DO NOTHING")
        Dim reqNo = NewRequest(Item("SU021", {"D002"}, {"D004"}), Item("SU024", {"D002"}, {"D004"}))
        ' The slno is read up front because the row disappears from the list once deleted.
        Dim slno = Db.Slno(reqNo, "SU021")
        Dim site = SiteClient.SignedIn()
        site.Click("btnView")
        site.ClickImage(Regex.Match(site.PreviousRow(slno), "name=""([^""]*\$ImgbtnDel)""").Groups(1).Value)
        ' Clicking delete only writes a Confirmation script naming the request and surgery;
        ' nothing is removed yet.
        Assert.Contains("Confirmation('Are you sure to Delete Surgery Request No:" & reqNo & ", Surgery:Knee Replacement');", site.Html)
        ' an apostrophe in the surgery name stays inside the script's string
        site.ClickImage(Regex.Match(site.PreviousRow(Db.Slno(reqNo, "SU024")), "name=""([^""]*\$ImgbtnDel)""").Groups(1).Value)
        Assert.Contains("Confirmation('Are you sure to Delete Surgery Request No:" & reqNo & ", Surgery:Baker\u0027s Cyst Excision');", site.Html)

        ' Posting back btnCancel carries out the delete; the checks that follow concern the SU021
        ' item.
        site.DoPostBack("btnCancel")
        Assert.Contains("$('#divMessage').html('Surgery Request Deleted Successfully')", site.Html)
        Assert.Null(site.PreviousRow(slno))
        ' The item row stays in the table, marked removed 1 with status C; the slno is passed as
        ' text and cast to int in SQL.
        Assert.Equal("1 C", Db.Scalar("SELECT removed || ' ' || status_code FROM surgery_request_item WHERE slno = @p0::int", slno))
    End Sub

    <Fact>
    Public Sub CloseButtonIsHiddenOnlyInAPopUpOpenedWithoutAPatient()
        ' The close button shows with a patient and in a normal window without one; only PB=1
        ' together with no patient hides it.
        Dim site = SiteClient.SignedIn()
        Assert.Contains("id=""CloseButton""", site.Html)
        site.Open("/NS/SurgeryRequest.aspx?Pt_No=&IpNo=&AdmitDate=&DoCode=")
        Assert.Contains("id=""CloseButton""", site.Html)
        site.Open("/NS/SurgeryRequest.aspx?Pt_No=&IpNo=&AdmitDate=&DoCode=&PB=1")
        Assert.DoesNotContain("id=""CloseButton""", site.Html)
    End Sub

    <Fact>
    Public Sub LookUpsAnswerFromTheDatabase()
        ' A client that never signed in reads the look-up handler, which returns a JSON array of
        ' label, value and code.
        Dim site As New SiteClient
        Dim cases = {("list=SurgeryType&term=ortho", "[{""label"":""Orthopaedic Surgery"",""value"":""Orthopaedic Surgery"",""code"":""ST02""}]"),
                     ("list=Surgery&typeCode=ST01&term=HERN", "[{""label"":""Hernia Repair"",""value"":""Hernia Repair"",""code"":""SU012""}]"),
                     ("list=Surgery&typeCode=ST02&term=HERN", "[]"),
                     ("list=Surgeon&term=gopal", "[{""label"":""Dr. Gopal Nair"",""value"":""Dr. Gopal Nair"",""code"":""D007""}]"),
                     ("list=Anaesthetist&term=hari", "[{""label"":""Dr. Hari Prasad"",""value"":""Dr. Hari Prasad"",""code"":""D008""}]"),
                     ("list=AnaesthesiaType&term=spinal", "[{""label"":""Spinal Anaesthesia"",""value"":""Spinal Anaesthesia"",""code"":""AT02""}]")}
        ' The whole body is compared, so key order and spacing must match exactly; terms match
        ' regardless of case, and the Surgery list is also filtered by typeCode, so the same term
        ' under ST02 returns an empty array.
        For Each c In cases
            site.Open("/NS/SurgeryLookup.ashx?" & c.Item1)
            Assert.Equal(c.Item2, site.Html)
        Next
    End Sub
End Class
