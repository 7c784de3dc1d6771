Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class NS_SurgeryRequest
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds one surgeon table per entry row while an AddRow command rebuilds the entry repeater.
    ''' Tables are added in row order, so Tables(j) belongs to row j. A new page instance is created
    ''' for every request, so this set only lives for one postback.
    ''' </summary>
    Dim _DtSurSet As New DataSet
    ''' <summary>
    ''' Anaesthetist counterpart of _DtSurSet. It is filled in the same loop and indexed the same
    ''' way, so Tables(j) holds the anaesthetists of entry row j during an AddRow rebuild.
    ''' </summary>
    Dim _DtAnsSet As New DataSet
    ''' <summary>
    ''' Scratch table for one surgeon list (DSurName, DSurCode, ItemSlno, Removed). The add and
    ''' delete handlers rebuild it from a nested repeater's posted items and then rebind that
    ''' repeater to it.
    ''' </summary>
    Dim _DtSurgn As New DataTable
    ''' <summary>
    ''' Scratch table for one anaesthetist list, with the same four-column shape as _DtSurgn. It is
    ''' used by the AddAnaesthetists and DeleteItem paths.
    ''' </summary>
    Dim _DtAns As New DataTable
    ''' <summary>
    ''' Flat request rows with up to five surgeons and two anaesthetists per row. Page_Load gives it
    ''' 31 fixed columns on every request. FillRepeater appends master data to it, and ViewRow adds
    ''' the single row being edited. Rows are added by position, so column order matters.
    ''' </summary>
    Dim _DtAllData As New DataTable
    ''' <summary>
    ''' Empty template with the entry repeater's columns. Binding RptAddSurgery to it clears all
    ''' surgery entry rows.
    ''' </summary>
    Dim _DtList As New DataTable
    Private _genFun As New GenFunction

    ''' <summary>
    ''' Binds the surgery entry repeater: to DtApList when editing an existing request, otherwise to
    ''' the empty _DtList. It then loads the patient's saved requests into the history repeater
    ''' RptItemDetails and appends them to _DtAllData. Any exception is logged and swallowed, so the
    ''' page still renders with whatever was bound.
    ''' </summary>
    Private Sub FillRepeater(Optional ByVal DtApList As DataTable = Nothing)
        Dim IpSurgeryReqBLL As New IPSurgeryRequestBLL
        Dim dt As DataTable

        Try
            _DtList.Columns.Add("SurgeryType")
            _DtList.Columns.Add("SurgeryTypeCode")
            _DtList.Columns.Add("SurgeryName")
            _DtList.Columns.Add("SurgeryCode")
            _DtList.Columns.Add("AnsType")
            _DtList.Columns.Add("AnsTypeCode")
            _DtList.Columns.Add("Remarks")
            _DtList.Columns.Add("Saved")

            ' The edit path passes _DtAllData here. The entry repeater is bound first, while that
            ' table still holds only the viewed row, and its ItemDataBound handler reads surgeons
            ' from that row before the master rows are appended below.
            If Not DtApList Is Nothing Then
                RptAddSurgery.DataSource = DtApList
                RptAddSurgery.DataBind()
                With RptAddSurgery
                    ' DataBind recreates the dropdowns, so each one's selection is set again
                    ' afterwards. Every item takes the Priority of the first source row; in the
                    ' ViewRow path the source has exactly one row.
                    For i = 0 To RptAddSurgery.Items.Count - 1
                        CType(.Items(i).FindControl("DdlSurPriority"), DropDownList).SelectedValue = DtApList.Rows(0)("Priority").ToString
                    Next
                End With
            Else
                RptAddSurgery.DataSource = _DtList
                RptAddSurgery.DataBind()
            End If


            dt = New DataTable
            dt.Columns.Add("Slno")
            dt.Columns.Add("ReqNo")
            dt.Columns.Add("SurgeryName")
            dt.Columns.Add("SurgeryCode")
            dt.Columns.Add("SurgeryType")
            dt.Columns.Add("SurgeryTypeCode")
            dt.Columns.Add("DoctorCode")
            dt.Columns.Add("DoctorName")
            dt.Columns.Add("Priority")
            dt.Columns.Add("AnsType")
            dt.Columns.Add("SurgeryDate")
            dt.Columns.Add("AnsTypeCode")
            dt.Columns.Add("Remarks")
            dt.Columns.Add("Saved")
            dt.Columns.Add("Removed")
            dt.Columns.Add("SurgenCode1")
            dt.Columns.Add("SurgenName1")
            dt.Columns.Add("SurgenCode2")
            dt.Columns.Add("SurgenName2")
            dt.Columns.Add("SurgenCode3")
            dt.Columns.Add("SurgenName3")
            dt.Columns.Add("SurgenCode4")
            dt.Columns.Add("SurgenName4")
            dt.Columns.Add("SurgenCode5")
            dt.Columns.Add("SurgenName5")
            dt.Columns.Add("AnsDocCode1")
            dt.Columns.Add("AnsDocName1")
            dt.Columns.Add("AnsDocCode2")
            dt.Columns.Add("AnsDocName2")
            dt.Columns.Add("RQ_STATUS")
            dt.Columns.Add("RequestStatus")

            ' Request("IpNo") searches the query string and form values. A non-blank IpNo is used
            ' first, then the IP number already shown on the page. Only when both are blank is the
            ' displayed patient ID passed, with a blank IP number.
            If Request("IpNo").Trim.Length > 0 Then
                dt = IpSurgeryReqBLL.GetMasterData(Request("IpNo"), "")
            ElseIf Div_IP_Number.InnerText.Trim.Length > 0 Then
                dt = IpSurgeryReqBLL.GetMasterData(Div_IP_Number.InnerText.Trim, "")
            Else
                dt = IpSurgeryReqBLL.GetMasterData(Div_IP_Number.InnerText.Trim, Div_Patient_ID.InnerText.Trim)
            End If


            ' ItemArray copies values by position into _DtAllData's 31 columns, so the master data
            ' must come back in that same column order. A row wider than the table would throw and
            ' end up in the log.
            For Each dr As DataRow In dt.Rows
                _DtAllData.Rows.Add(dr.ItemArray)
            Next
            ' The history list shows the same rows. RptItemDetails_ItemDataBound hides removed
            ' rows and limits the view and delete buttons per row.
            RptItemDetails.DataSource = dt
            RptItemDetails.DataBind()

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & _
                                 "Exception: " & ex.Message & " " & _
                                 "Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Sub

    ''' <summary>
    ''' Called at the start of every request, because page fields start empty on each postback. The
    ''' Count = 0 guard stops a second call within the same request from adding duplicate column
    ''' names.
    ''' </summary>
    Sub BindDataTableColumns()
        If _DtAllData.Columns.Count = 0 Then
            _DtAllData.Columns.Add("Slno")
            _DtAllData.Columns.Add("ReqNo")
            _DtAllData.Columns.Add("SurgeryName")
            _DtAllData.Columns.Add("SurgeryCode")
            _DtAllData.Columns.Add("SurgeryType")
            _DtAllData.Columns.Add("SurgeryTypeCode")
            _DtAllData.Columns.Add("DoctorCode")
            _DtAllData.Columns.Add("DoctorName")
            _DtAllData.Columns.Add("Priority")
            _DtAllData.Columns.Add("AnsType")
            _DtAllData.Columns.Add("SurgeryDate")
            _DtAllData.Columns.Add("AnsTypeCode")
            _DtAllData.Columns.Add("Remarks")
            _DtAllData.Columns.Add("Saved")
            _DtAllData.Columns.Add("Removed")
            _DtAllData.Columns.Add("SurgenCode1")
            _DtAllData.Columns.Add("SurgenName1")
            _DtAllData.Columns.Add("SurgenCode2")
            _DtAllData.Columns.Add("SurgenName2")
            _DtAllData.Columns.Add("SurgenCode3")
            _DtAllData.Columns.Add("SurgenName3")
            _DtAllData.Columns.Add("SurgenCode4")
            _DtAllData.Columns.Add("SurgenName4")
            _DtAllData.Columns.Add("SurgenCode5")
            _DtAllData.Columns.Add("SurgenName5")
            _DtAllData.Columns.Add("AnsDocCode1")
            _DtAllData.Columns.Add("AnsDocName1")
            _DtAllData.Columns.Add("AnsDocCode2")
            _DtAllData.Columns.Add("AnsDocName2")
            _DtAllData.Columns.Add("RQ_STATUS")
            _DtAllData.Columns.Add("RequestStatus")
        End If
    End Sub

    ''' <summary>
    ''' Shows or clears the #divMessage banner through a jQuery script sent to the browser. An empty
    ''' message hides the banner. A non-empty one is shown and, when bAutoHide is True, fades out
    ''' after a 6000 ms delay.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sFunc As String

        If sMessage = "" Then
            sFunc = "$('#divMessage').html('').hide();"
        Else
            sFunc = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"

            If bAutoHide Then
                sFunc = sFunc & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If

        _genFun.RunScript(Me, sFunc, False)
    End Sub

    ''' <summary>
    ''' Fills the patient header (ID, IP number, name, gender and age, admission date, doctor, ward
    ''' and bed) and the hidden fields that decide whether the next save creates, edits or deletes a
    ''' request. All parameters are optional. Ptno switches the lookup from the request values to a
    ''' patient-number search. Errors are logged, not thrown.
    ''' </summary>
    Private Sub LoadPatientInfo(Optional ByVal SurgeryDate As String = "", Optional ByVal Reqno As String = "", Optional ByVal Removed As String = "", Optional Ptno As String = "")
        Dim Ptnumber As String, AdmitDate As String, IpNumber As String = "", Doctorname As String = "", Bedno As String, NursStation As String = "", Gender As String = "", PatientName As String, RTypeCode As String, RoomDesc As String
        Dim dtPt As New DataTable
        Dim dtIN As New DataTable
        Dim Ptbll As New PatientBLL()
        Dim InptBLL As New InPatientBLL

        ' With no Ptno, the patient number, IP number and admission date all come from request
        ' values. With a Ptno, the IP number is looked up instead.
        If Ptno = "" Then
            Ptnumber = Request("Pt_No")
            IpNumber = Request("IpNo")
            AdmitDate = Request("AdmitDate")
        Else
            Ptnumber = Ptno
            ' The inpatient list returned by this call is filtered in memory by patient number.
            ' Single quotes are doubled so the Select filter expression stays valid. Only the
            ' IP_NO of the first match is used. With no match, IpNumber stays "" and the bed-info
            ' block below is skipped.
            Dim dr As DataRow() = InptBLL.GetInPatientList("", "", False, DateTime.MinValue, False, "", "", "", False, "").Select("[pt_no]='" & Ptnumber.Replace("'", "''") & "'")
            If Not IsNothing(dr) And dr.Count > 0 Then
                IpNumber = dr(0)("IP_NO").ToString
            End If
        End If

        Try
            If Ptnumber.Trim.Length > 0 Then
                dtPt = Ptbll.GetPatientById(Ptnumber, "", "", "", "")
                Div_Patient_ID.InnerText = Ptnumber
                Div_IP_Number.InnerText = IpNumber
                ' Dots are removed from the title and ". " is added back, then the whole string is
                ' converted to proper case. For example, title "MR." with name "RAVI KUMAR" gives
                ' "Mr. Ravi Kumar".
                PatientName = StrConv(dtPt.Rows(0)("PTC_TITLE").ToString.Replace(".", "") & ". " & dtPt.Rows(0)("PTC_PTNAME"), VbStrConv.ProperCase)
                Div_Admission_Date.InnerText = AdmitDate


                ' Every sex code maps to a non-empty label, and unknown codes become "Other".
                ' Because of that, the age separators below are always added.
                Select Case dtPt.Rows(0)("PTC_SEX")
                    Case "M"
                        Gender = "Male"
                    Case "F"
                        Gender = "Female"
                    Case "T"
                        Gender = "Transgender"
                    Case "O"
                        Gender = "Other"
                    Case Else
                        Gender = "Other"
                End Select


                ' Each age part is appended only when it is above zero. For example, sex "F" with
                ' 34 years, 2 months and 0 days gives "Female / 34Y 2M".
                If dtPt.Rows(0)("PTN_YEARAGE") > 0 Then
                    If Gender <> "" Then
                        Gender &= " / "
                    End If
                    Gender &= dtPt.Rows(0)("PTN_YEARAGE") & "Y"
                End If

                If dtPt.Rows(0)("PTN_MONTHAGE") > 0 Then
                    If Gender <> "" Then
                        Gender &= " "
                    End If
                    Gender &= dtPt.Rows(0)("PTN_MONTHAGE") & "M"
                End If

                If dtPt.Rows(0)("PTN_DAYAGE") > 0 Then
                    If Gender <> "" Then
                        Gender &= " "
                    End If
                    Gender &= dtPt.Rows(0)("PTN_DAYAGE") & "D"
                End If
                ' Only the patient name is HTML-encoded. The gender and age part is built from
                ' fixed labels and numbers.
                Div_Patient_Name.InnerHtml = System.Web.HttpUtility.HtmlEncode(PatientName) & "&nbsp;,&nbsp;  <span>" & Gender & "</span>"
            End If

            ' When bed information is available, it replaces the admission date taken from the
            ' request with the stored admission date, formatted as day/month/year with 12-hour
            ' time. It also stores the admitting doctor's code in hiddocode, which
            ' SaveSurgeryRequest uses when no DoCode is in the request.
            If IpNumber.Length > 0 Then
                dtIN = InptBLL.GetPatientBedInfoById(IpNumber, "")
                Div_Admission_Date.InnerText = _genFun.GetDateString(dtIN.Rows(0)("Admission_Date"), "dd/MM/yyyy hh:mm:ss tt")
                Doctorname = dtIN.Rows(0)("Doctor_Name")
                hiddocode.Value = dtIN.Rows(0)("Doctor_Code")
                Div_Sur_Req_DocName.InnerText = Doctorname
                NursStation = dtIN.Rows(0)("Nursing_Station")
                Div_Nursing_Station.InnerText = NursStation
                Bedno = dtIN.Rows(0)("Bed_Number")
                Div_Bed_Number.InnerText = Bedno
                RTypeCode = dtIN.Rows(0)("Room_Type")
                Div_Room_Type.InnerText = RTypeCode
                If Not IsDBNull(dtIN.Rows(0)("RMC_DESC")) Then
                    RoomDesc = dtIN.Rows(0)("RMC_DESC")
                    Div_Room.InnerText = RoomDesc
                Else
                    Div_Room.InnerText = ""
                End If

                Div_Sur_Req_Admis_Reason.InnerText = dtIN.Rows(0)("AdmissionReason")
            End If

            ' The request date is always the server's current time and is only displayed;
            ' SaveSurgeryRequest does not read it.
            Div_Sur_Req_ReqDate.InnerText = DateTime.Now.ToString("dd/MM/yyyy hh:mm tt")

            If SurgeryDate <> "" Then
                Dim dteDate As Date
                ' The stored date text is parsed and rewritten with the invariant culture, so the
                ' AM/PM marker and digits match the format that SaveSurgeryRequest parses back out
                ' of txtSurDate.
                _genFun.ConvertToDate(SurgeryDate, dteDate, "dd/MM/yyyy hh:mm:ss tt")
                txtSurDate.Value = dteDate.ToString("dd/MM/yyyy hh:mm:ss tt", Globalization.CultureInfo.InvariantCulture)
            End If

            ' A request number in hidPrevSlno makes the next save an edit (or, with hidRemovedVal,
            ' a delete) instead of a new request. ClearControls empties it again.
            If Reqno <> "" Then
                hidPrevSlno.Value = Reqno
            End If

            ' Any non-empty value here, including "0", sends SaveSurgeryRequest down the delete
            ' path.
            If Removed <> "" Then
                hidRemovedVal.Value = Removed
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & _
                                 "Exception: " & ex.Message & " " & _
                                 "Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Builds one IPSurgeryRequestDto per surgery entry row, with nested surgeon and anaesthetist
    ''' codes, then saves them, or deletes the request when hidRemovedVal is set. A Boolean result
    ''' means success. Any other result is shown in an error dialog. On success the form is reset
    ''' through FillRepeater and ClearControls.
    ''' </summary>
    Private Sub SaveSurgeryRequest()
        Dim SurgeryReqBLL As New IPSurgeryRequestBLL
        Dim SurList As List(Of IPSurgeryRequestDto) = New List(Of IPSurgeryRequestDto)()
        Dim rptSur As New Repeater
        Dim rptAns As New Repeater
        Dim objresp
        Try
            If ValidatePage() Then

                ' Every DTO gets the same surgery date, patient, IP number, user, outlet,
                ' requesting doctor and request number. Only the surgery, anaesthesia type,
                ' priority, remarks, saved flag and doctor lists vary by row.
                With RptAddSurgery
                    For i = 0 To RptAddSurgery.Items.Count - 1

                        Dim dto As New IPSurgeryRequestDto
                        ' txtSurDate must be in exactly this pattern, which LoadPatientInfo writes
                        ' and the date picker is expected to produce.
                        _genFun.ConvertToDate(txtSurDate.Value, dto.SurDate, "dd/MM/yyyy hh:mm:ss tt")
                        dto.AnsTypeCode = CType(.Items(i).FindControl("hidAnsTypeCode"), HtmlInputHidden).Value
                        dto.SurTypeCode = CType(.Items(i).FindControl("hidSurTypeCode"), HtmlInputHidden).Value
                        dto.SurgeryCode = CType(.Items(i).FindControl("hidSurNameCode"), HtmlInputHidden).Value
                        dto.SurPriority = CType(.Items(i).FindControl("DdlSurPriority"), DropDownList).SelectedValue
                        dto.Remarks = CType(.Items(i).FindControl("txtremarks"), HtmlTextArea).Value
                        dto.IpNo = Div_IP_Number.InnerText.Trim()
                        dto.PatientNo = Div_Patient_ID.InnerText.Trim()
                        dto.UserCode = Session("UserCode").ToString
                        ' The session outlet code is used first. The ou_code request value is used
                        ' only when the session has none, and if both are missing OuCode is left
                        ' unset.
                        If Not IsNothing(Session("OutletCode")) Then
                            dto.OuCode = Session("OutletCode").ToString
                        ElseIf Not IsNothing(Request("ou_code")) AndAlso Request("ou_code").Length > 0 Then
                            dto.OuCode = Request("ou_code").Trim
                        End If

                        ' A DoCode request value is used first. Otherwise the admitting doctor
                        ' code stored by LoadPatientInfo in hiddocode is used.
                        If Request("DoCode").Length > 0 Then
                            dto.ReqDocCode = Request("DoCode")
                        Else
                            dto.ReqDocCode = hiddocode.Value
                        End If

                        dto.MultiHospitalCode = Session("HoCode").ToString

                        ' All rows share the request number from hidPrevSlno. A blank value means
                        ' a new request.
                        If hidPrevSlno.Value <> "" Then
                            dto.ReqNo = hidPrevSlno.Value
                        Else
                            dto.ReqNo = ""
                        End If

                        ' hidSaved "0" gives False and any other value gives True. Rows added
                        ' through AddRow start with Saved = 0, and rows loaded through ViewRow
                        ' carry 1.
                        dto.Saved = IIf(CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value = 0, False, True)


                        ' Codes are collected in the nested repeaters' item order. Items hidden
                        ' because they are flagged removed are still in Items, so their codes are
                        ' collected too.
                        rptSur = CType(.Items(i).FindControl("RptSurgens"), Repeater)  'surgeons
                        rptAns = CType(.Items(i).FindControl("RptAnsDoc"), Repeater) 'anasthetists

                        Dim SurDoctorCode As List(Of String) = New List(Of String)

                        With rptSur
                            For j = 0 To rptSur.Items.Count - 1
                                Dim Code As String = CType(.Items(j).FindControl("hidSDocCode"), HtmlInputHidden).Value
                                SurDoctorCode.Add(Code)
                            Next

                        End With
                        dto.SurDoctorCode = SurDoctorCode


                        Dim AnsDoctorCode As List(Of String) = New List(Of String)

                        With rptAns
                            For j = 0 To rptAns.Items.Count - 1
                                Dim Code As String = CType(.Items(j).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                                AnsDoctorCode.Add(Code)
                            Next
                        End With
                        dto.AnaesDoctorCode = AnsDoctorCode

                        SurList.Add(dto)

                    Next
                End With

                ' Deletion passes only the request number, so the DTO list built above is ignored
                ' on that path.
                If hidRemovedVal.Value = "" Then
                    objresp = SurgeryReqBLL.SaveSurgeryRequest(SurList)
                Else
                    objresp = SurgeryReqBLL.DeleteSurgeryRequest(hidPrevSlno.Value)
                End If


                ' The business layer returns a Boolean on success. Any other value is put into the
                ' error text after "Patient is ".
                If TypeOf (objresp) Is Boolean Then
                    If hidPrevSlno.Value <> "" Then

                        If hidRemovedVal.Value <> "" Then
                            ShowMessage("Surgery Request Deleted Successfully")
                            FillRepeater()
                            ClearControls()
                        Else
                            ShowMessage("Surgery Request Edited Successfully")
                            FillRepeater()
                            ClearControls()
                        End If


                    Else
                        ShowMessage("Surgery Request Saved Successfully")
                        FillRepeater()
                        ClearControls()
                    End If

                Else
                    ' The failure dialog does not reset the form, so the user's entries stay in
                    ' place for another attempt.
                    _genFun.RunScript(Me, "ShowError('Error','Surgery Request Not Saved/Edited, Patient is " & objresp & "');", False)

                End If


            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & _
                                 "Exception: " & ex.Message & " " & _
                                 "Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Surgery Request Not Saved/Edited');", False)
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: patient number, surgery date, then, except when deleting, each
    ''' entry row. The first failure shows a warning, moves focus to the offending field and returns
    ''' False. A delete request (hidRemovedVal set) only needs a surgery date.
    ''' </summary>
    Private Function ValidatePage() As Boolean
        Dim rptSurgn As New Repeater
        Dim rptAns As New Repeater
        ' The patient number text box must be filled only when the page was opened without a Pt_no
        ' query value, which is when Page_Load shows that text box.
        If Request.QueryString("Pt_no").Trim.Length > 0 Then
            If Div_Patient_ID.InnerText.Trim.Length = 0 Then
            End If
        Else
            If txtpatientId.Value.Length = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please Enter Patient Number');", False)
                txtpatientId.Focus()
                Return False
            End If
        End If




        If txtSurDate.Value = "" Then
            _genFun.RunScript(Me, "ShowError('Warning','Please Add Surgery Date');", False)
            txtSurDate.Focus()
            Return False
        Else
            If hidRemovedVal.Value = "" Then

                ' With no entry rows, focus goes to the surgery type box in the repeater's first
                ' child control. That control holds the new-surgery input fields rather than a
                ' data row.
                If RptAddSurgery.Items.Count < 1 Then
                    _genFun.RunScript(Me, "ShowError('Warning','Please Add Surgery Type And Surgery Name');", False)
                    Dim ctrl As Control
                    ctrl = Me.RptAddSurgery.Controls(0).Controls(0)
                    CType(ctrl.FindControl("TxtSurgeryType"), HtmlInputText).Focus()
                    Return False
                End If


                ' Each row needs an anaesthesia type code, at least one surgeon and at least one
                ' anaesthetist. The item counts include items hidden as removed.
                With RptAddSurgery
                    For i = 0 To RptAddSurgery.Items.Count - 1
                        If CType(.Items(i).FindControl("hidAnsTypeCode"), HtmlInputHidden).Value = "" Then
                            _genFun.RunScript(Me, "ShowError('Warning','Please Add Anaesthesia Type');", False)
                            CType(.Items(i).FindControl("TxtAnsType"), HtmlInputText).Focus()
                            Return False

                        End If

                        rptSurgn = CType(.Items(i).FindControl("RptSurgens"), Repeater) 'surgeons
                        rptAns = CType(.Items(i).FindControl("RptAnsDoc"), Repeater) 'anasthetists

                        If rptSurgn.Items.Count < 1 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Please Add Surgeons');", False)
                            CType(.Items(i).FindControl("txtDSurName"), HtmlInputText).Focus()
                            Return False
                        End If

                        If rptAns.Items.Count < 1 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Please Add Anaesthetists');", False)
                            CType(.Items(i).FindControl("TxtDAnsName"), HtmlInputText).Focus()
                            Return False
                        End If

                    Next
                End With
            End If
            Return True


        End If
    End Function

    ''' <summary>
    ''' Clears the surgery date and the two hidden fields that switch saving into edit or delete
    ''' mode, so the next save creates a new request.
    ''' </summary>
    Private Sub ClearControls()
        txtSurDate.Value = ""
        hidPrevSlno.Value = ""
        hidRemovedVal.Value = ""

    End Sub

    ''' <summary>
    ''' Runs on every request. The column setup must happen before any handler touches _DtAllData,
    ''' because page fields are rebuilt empty on each postback and control events run after Load.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _genFun.CheckSession()
            BindDataTableColumns()

            ' Data is loaded only on the first visit. On postbacks the repeaters keep their items
            ' from view state, and the event handlers rebuild any data they need from those items.
            If Not Page.IsPostBack Then

                FillRepeater()
                LoadPatientInfo()


            End If

            ' With no Pt_no in the query string, the page works in search mode: a patient number
            ' text box and search image replace the fixed patient ID.
            If Request.QueryString("Pt_no").Trim.Length = 0 Then
                Div_Patient_ID.Visible = False
                txtpatientId.Visible = True
                imgsearch.Visible = True

                'close button on modal pop up hide
                If Not IsNothing(Request.QueryString("PB")) AndAlso Request.QueryString("PB").Length > 0 Then
                    CloseButton.Visible = False
                End If

            Else
                Div_Patient_ID.Visible = True
                txtpatientId.Visible = False
                imgsearch.Visible = False
            End If

            ' Once a patient number has been typed, the search image is hidden.
            If txtpatientId.Value.Length > 0 Then
                imgsearch.Visible = False
            End If

            ' SetPagination is registered again on every request, because scripts registered
            ' during one response do not carry over to the next.
            _genFun.RunScript(Me, "SetPagination();", False)

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & _
                                 "Exception: " & ex.Message & " " & _
                                 "Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Handles commands from the surgery entry repeater. AddRow adds a surgery row. AddSurgens and
    ''' AddAnaesthetists add a doctor to the clicked row's nested list. Each path rebuilds state
    ''' from the posted controls, because the page's data tables are empty on a postback.
    ''' </summary>
    Protected Sub RptAddSurgery_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles RptAddSurgery.ItemCommand

        Dim dtSur As DataTable
        ' DrawPicker is registered again so the date picker is drawn after this postback.
        _genFun.RunScript(Me, "DrawPicker();", False)

        dtSur = New DataTable
        Dim newSur As ArrayList = New ArrayList

        Dim rwSur As DataRow
        Dim rwSurgen As DataRow
        Dim ItemSlno As Integer = 0


        dtSur.Columns.Add("SurgeryType")
        dtSur.Columns.Add("SurgeryTypeCode")
        dtSur.Columns.Add("SurgeryName")
        dtSur.Columns.Add("SurgeryCode")
        dtSur.Columns.Add("AnsType")
        dtSur.Columns.Add("AnsTypeCode")
        dtSur.Columns.Add("Remarks")
        dtSur.Columns.Add("Saved")

        ' Only these three command names have a branch; any other command builds the empty dtSur
        ' and returns without change.
        Select Case e.CommandName


            Case "AddRow"
                Dim repSurgens As New Repeater
                Dim repAns As New Repeater
                Dim ddlSur As New DropDownList
                Dim ctrl As Control
                ' The new surgery's type and name fields live in the repeater's first child
                ' control. FindControl called on that child searches within it.
                ctrl = Me.RptAddSurgery.Controls(0).Controls(0)

                ' Both hidden codes must be set, meaning the user picked a type and a name, before
                ' anything is rebuilt.
                If CType(ctrl.FindControl("hidSurgeryTypeCode"), HtmlInputHidden).Value = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Surgery Type Cannot be Blank');", False)
                    CType(ctrl.FindControl("TxtSurgeryType"), HtmlInputText).Focus()
                    Exit Sub
                End If

                If CType(ctrl.FindControl("hidSurgeryCode"), HtmlInputHidden).Value = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Surgery Name Cannot be Blank');", False)
                    CType(ctrl.FindControl("TxtSurgeryName"), HtmlInputText).Focus()
                    Exit Sub
                End If

                ' DataBind below recreates every item, so each existing row is first copied into
                ' dtSur. Its nested doctor lists go into the per-row sets, and its priority goes
                ' into newSur, all at the same index i.
                With RptAddSurgery
                    dtSur.Clear()
                    For i = 0 To RptAddSurgery.Items.Count - 1
                        Dim _DtSurSub As New DataTable
                        Dim _DtAnsSub As New DataTable
                        _DtSurSub.Columns.Add("DSurName")
                        _DtSurSub.Columns.Add("DSurCode")
                        _DtSurSub.Columns.Add("ItemSlno")
                        _DtSurSub.Columns.Add("Removed")
                        _DtAnsSub.Columns.Add("DAnsName")
                        _DtAnsSub.Columns.Add("DAnsCode")
                        _DtAnsSub.Columns.Add("ItemSlno")
                        _DtAnsSub.Columns.Add("Removed")

                        rwSur = dtSur.NewRow()
                        rwSur("SurgeryType") = CType(.Items(i).FindControl("lblSurType"), Label).Text
                        rwSur("SurgeryTypeCode") = CType(.Items(i).FindControl("hidSurTypeCode"), HtmlInputHidden).Value
                        rwSur("SurgeryName") = CType(.Items(i).FindControl("lblSurName"), Label).Text
                        rwSur("SurgeryCode") = CType(.Items(i).FindControl("hidSurNameCode"), HtmlInputHidden).Value
                        rwSur("AnsType") = CType(.Items(i).FindControl("TxtAnsType"), HtmlInputText).Value
                        rwSur("AnsTypeCode") = CType(.Items(i).FindControl("hidAnsTypeCode"), HtmlInputHidden).Value
                        rwSur("Remarks") = CType(.Items(i).FindControl("txtremarks"), HtmlTextArea).Value
                        rwSur("Saved") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value

                        dtSur.Rows.Add(rwSur)
                        repSurgens = CType(.Items(i).FindControl("RptSurgens"), Repeater)
                        repAns = CType(.Items(i).FindControl("RptAnsDoc"), Repeater)
                        ddlSur = CType(.Items(i).FindControl("DdlSurPriority"), DropDownList)
                        newSur.Add(ddlSur.SelectedValue)
                        With repSurgens
                            _DtSurgn.Clear()
                            For j = 0 To repSurgens.Items.Count - 1
                                rwSurgen = _DtSurSub.NewRow()
                                rwSurgen("DSurName") = CType(.Items(j).FindControl("lblSurgeonName"), Label).Text
                                rwSurgen("DSurCode") = CType(.Items(j).FindControl("hidSDocCode"), HtmlInputHidden).Value
                                rwSurgen("ItemSlno") = CType(.Items(j).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                                rwSurgen("Removed") = CType(.Items(j).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                                _DtSurSub.Rows.Add(rwSurgen)
                            Next
                        End With
                        _DtSurSub.AcceptChanges()
                        ' Adding an unnamed table to the DataSet gives it a generated name. Only
                        ' its position is used later.
                        _DtSurSet.Tables.Add(_DtSurSub)

                        With repAns
                            For l = 0 To repAns.Items.Count - 1
                                rwSur = _DtAnsSub.NewRow()
                                rwSur("DAnsName") = CType(.Items(l).FindControl("lblAnesthetistname"), Label).Text
                                rwSur("DAnsCode") = CType(.Items(l).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                                rwSur("ItemSlno") = CType(.Items(l).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                                rwSur("Removed") = CType(.Items(l).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                                _DtAnsSub.Rows.Add(rwSur)

                            Next
                        End With
                        _DtAnsSub.AcceptChanges()
                        _DtAnsSet.Tables.Add(_DtAnsSub)
                    Next

                End With

                Dim ctrlAdd As Control
                ctrlAdd = Me.RptAddSurgery.Controls(0).Controls(0)

                ' The visible text boxes are checked as well as the hidden codes checked earlier,
                ' so a code left over from a cleared box does not pass.
                If CType(ctrlAdd.FindControl("TxtSurgeryType"), HtmlInputText).Value = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Surgery Type Cannot be Blank');", False)
                    CType(ctrlAdd.FindControl("TxtSurgeryType"), HtmlInputText).Focus()
                    Exit Sub
                End If

                If CType(ctrlAdd.FindControl("TxtSurgeryName"), HtmlInputText).Value = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Surgery Name Cannot be Blank');", False)
                    CType(ctrlAdd.FindControl("TxtSurgeryName"), HtmlInputText).Focus()
                    Exit Sub
                End If

                ' Surgery codes must be unique across the entry rows. Quotes are doubled for the
                ' Select filter, and a duplicate aborts before anything is rebound.
                If dtSur.Select("SurgeryCode='" & CType(ctrlAdd.FindControl("hidSurgeryCode"), HtmlInputHidden).Value.Replace("'", "''") & "'").Count = 0 Then
                    rwSur = dtSur.NewRow()
                    rwSur("AnsType") = ""
                    rwSur("AnsTypeCode") = ""
                    rwSur("Remarks") = ""
                    rwSur("Saved") = 0
                    rwSur("SurgeryType") = CType(ctrlAdd.FindControl("TxtSurgeryType"), HtmlInputText).Value
                    rwSur("SurgeryTypeCode") = CType(ctrlAdd.FindControl("hidSurgeryTypeCode"), HtmlInputHidden).Value
                    rwSur("SurgeryName") = CType(ctrlAdd.FindControl("TxtSurgeryName"), HtmlInputText).Value
                    rwSur("SurgeryCode") = CType(ctrlAdd.FindControl("hidSurgeryCode"), HtmlInputHidden).Value
                    dtSur.Rows.Add(rwSur)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Surgery Already Added');", False)
                    CType(ctrlAdd.FindControl("TxtSurgeryName"), HtmlInputText).Focus()
                    Exit Sub
                End If

                ' The new row is always last, with empty anaesthesia fields and Saved = 0, so
                ' SaveSurgeryRequest treats it as unsaved.
                dtSur.AcceptChanges()
                RptAddSurgery.DataSource = dtSur
                RptAddSurgery.DataBind()

                Dim SurDoc As New HtmlInputText

                ' Each Focus call replaces the previous target, so focus ends on the surgeon box
                ' of the last row, which is the one just added.
                For i = 0 To RptAddSurgery.Items.Count - 1
                    SurDoc = DirectCast(RptAddSurgery.Items(i).FindControl("txtDSurName"), HtmlInputText)
                    SurDoc.Focus()

                Next
                'start index of surgery/anasthetis reprter is 0 and last index is < minus the last item is last added record , so here we only count up to last record with out last added item so count is Rpt.items.count -2
                'if ddlpriority is exists in Form1.aspx, it is vanished ,so need to re-assign after databinding reapter with datasource
                For j = 0 To RptAddSurgery.Items.Count - 2
                    ' For example, with two existing rows plus the new one, Items.Count is 3, so j
                    ' runs 0 to 1 and uses Tables(0) and Tables(1). The new row at index 2 keeps
                    ' empty doctor lists and the default priority.
                    repSurgens = CType(RptAddSurgery.Items(j).FindControl("RptSurgens"), Repeater)
                    repSurgens.DataSource = _DtSurSet.Tables(j)
                    repSurgens.DataBind()

                    repAns = CType(RptAddSurgery.Items(j).FindControl("RptAnsDoc"), Repeater)
                    repAns.DataSource = _DtAnsSet.Tables(j)
                    repAns.DataBind()

                    ddlSur = CType(RptAddSurgery.Items(j).FindControl("DdlSurPriority"), DropDownList)
                    ddlSur.SelectedValue = newSur(j).ToString()
                Next

            ' Rebuilds the clicked row's surgeon list from its posted items, checks the typed
            ' doctor, and rebinds with the doctor added. A maximum of five surgeons applies.
            Case "AddSurgens"
                Dim rptSurgn As New Repeater
                rptSurgn = CType(e.Item.FindControl("RptSurgens"), Repeater)

                _DtSurgn.Columns.Add("DSurName")
                _DtSurgn.Columns.Add("DSurCode")
                _DtSurgn.Columns.Add("ItemSlno")
                _DtSurgn.Columns.Add("Removed")

                With rptSurgn
                    _DtSurgn.Clear()
                    For i = 0 To rptSurgn.Items.Count - 1
                        rwSurgen = _DtSurgn.NewRow()
                        rwSurgen("DSurName") = CType(.Items(i).FindControl("lblSurgeonName"), Label).Text
                        rwSurgen("DSurCode") = CType(.Items(i).FindControl("hidSDocCode"), HtmlInputHidden).Value
                        rwSurgen("ItemSlno") = CType(.Items(i).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                        rwSurgen("Removed") = CType(.Items(i).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                        ' ItemSlno ends as the last item's number, not the largest. With items 0,
                        ' 1 and 2 the new surgeon gets 3. After deleting 1 from 0, 1, 2, the next
                        ' one still gets 3.
                        ItemSlno = rwSurgen("ItemSlno")
                        _DtSurgn.Rows.Add(rwSurgen)
                    Next
                End With

                rwSurgen = _DtSurgn.NewRow()

                Dim SurDoc As New HtmlInputText, Docid As New HtmlInputHidden
                SurDoc = CType(e.Item.FindControl("txtDSurName"), HtmlInputText)
                Docid = CType(e.Item.FindControl("hidSurDocCode"), HtmlInputHidden)

                ' Duplicates are checked by doctor code. An empty code is also matched, so a
                ' second unresolved name reports "Doctor Already Exists".
                If _DtSurgn.Select("DSurCode='" & Docid.Value.Replace("'", "''") & "'").Count = 0 Then
                    If SurDoc.Value <> "" Then
                        rwSurgen("DSurName") = SurDoc.Value
                        rwSurgen("DSurCode") = Docid.Value
                        rwSurgen("ItemSlno") = ItemSlno + 1
                        rwSurgen("Removed") = 0
                        _DtSurgn.Rows.Add(rwSurgen)

                        ' A typed name with no selected code is rejected. The row was added to
                        ' _DtSurgn but is not bound, so the repeater is unchanged.
                        If String.IsNullOrEmpty(Docid.Value) Then
                            _genFun.RunScript(Me, "ShowError('Warning','Doctor Not Exists');", False)
                            SurDoc.Value = ""
                            SurDoc.Focus()
                        Else

                            ' The count is taken before the new doctor is bound. With four
                            ' existing items, 4 < 5 and the list grows to five; with five, the add
                            ' is refused.
                            If rptSurgn.Items.Count < 5 Then '5 surgeons only allowed
                                _DtSurgn.AcceptChanges()
                                rptSurgn.DataSource = _DtSurgn
                                rptSurgn.DataBind()
                            Else
                                _genFun.RunScript(Me, "ShowError('Warning','Maximum 5 doctors are Allowed ');", False)
                                ' Focus lands on the priority list of the last entry row, because
                                ' each Focus call replaces the previous one.
                                With RptAddSurgery
                                    For i = 0 To RptAddSurgery.Items.Count - 1
                                        CType(.Items(i).FindControl("DdlSurPriority"), DropDownList).Focus()
                                    Next
                                End With
                                SurDoc.Value = ""
                                Docid.Value = ""
                                Exit Sub
                            End If
                            SurDoc.Value = ""
                            Docid.Value = ""
                            SurDoc.Focus()
                        End If
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Please Add A Doctor');", False)
                        SurDoc.Focus()
                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Doctor Already Exists');", False)
                    SurDoc.Value = ""
                    SurDoc.Focus()
                End If

            ' Mirror of AddSurgens for the clicked row's anaesthetist list, using the anaesthetist
            ' controls, with a maximum of two.
            Case "AddAnaesthetists"
                Dim rptAns As New Repeater
                rptAns = CType(e.Item.FindControl("RptAnsDoc"), Repeater)

                _DtAns.Columns.Add("DAnsName")
                _DtAns.Columns.Add("DAnsCode")
                _DtAns.Columns.Add("ItemSlno")
                _DtAns.Columns.Add("Removed")

                With rptAns
                    _DtAns.Clear()
                    For i = 0 To rptAns.Items.Count - 1
                        rwSurgen = _DtAns.NewRow()
                        rwSurgen("DAnsName") = CType(.Items(i).FindControl("lblAnesthetistname"), Label).Text
                        rwSurgen("DAnsCode") = CType(.Items(i).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                        rwSurgen("ItemSlno") = CType(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                        ItemSlno = rwSurgen("ItemSlno")
                        rwSurgen("Removed") = CType(.Items(i).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                        _DtAns.Rows.Add(rwSurgen)
                    Next
                End With

                rwSurgen = _DtAns.NewRow()

                Dim AnsDoc As New HtmlInputText, Ansid As New HtmlInputHidden
                AnsDoc = CType(e.Item.FindControl("TxtDAnsName"), HtmlInputText)
                Ansid = CType(e.Item.FindControl("hidAnsDocCode"), HtmlInputHidden)

                ' Same duplicate and empty-code handling as the surgeon path, keyed on DAnsCode.
                If _DtAns.Select("DAnsCode='" & Ansid.Value.Replace("'", "''") & "'").Count = 0 Then
                    If AnsDoc.Value <> "" Then
                        rwSurgen("DAnsName") = AnsDoc.Value
                        rwSurgen("DAnsCode") = Ansid.Value
                        rwSurgen("ItemSlno") = ItemSlno + 1
                        rwSurgen("Removed") = 0
                        _DtAns.Rows.Add(rwSurgen)
                        If String.IsNullOrEmpty(Ansid.Value) Then
                            _genFun.RunScript(Me, "ShowError('Warning','Doctor Not Exists');", False)
                            AnsDoc.Value = ""
                            AnsDoc.Focus()
                        Else

                            ' With one existing anaesthetist the list grows to two; with two, the
                            ' add is refused and focus moves to the last row's remarks box.
                            If rptAns.Items.Count < 2 Then '2 anasthetists only allowed
                                _DtAns.AcceptChanges()
                                rptAns.DataSource = _DtAns
                                rptAns.DataBind()
                            Else


                                _genFun.RunScript(Me, "ShowError('Warning','Maximum 2 doctors are Allowed ');", False)

                                With RptAddSurgery
                                    For i = 0 To RptAddSurgery.Items.Count - 1
                                        CType(.Items(i).FindControl("txtremarks"), HtmlTextArea).Focus()
                                    Next
                                End With
                                AnsDoc.Value = ""
                                Ansid.Value = ""
                                Exit Sub
                            End If

                            AnsDoc.Value = ""
                            Ansid.Value = ""
                            AnsDoc.Focus()
                        End If
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Please Add A Doctor ');", False)
                        AnsDoc.Focus()
                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Doctor Already Exists');", False)
                    AnsDoc.Value = ""
                    AnsDoc.Focus()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Runs for each data item of the surgery entry repeater. It rebinds the item's nested lists
    ''' and, when _DtAllData holds rows, fills them from the surgeon and anaesthetist columns of
    ''' _DtAllData's first row. In the ViewRow path that row is the request being edited.
    ''' </summary>
    Protected Sub RptAddSurgery_ItemDataBound(ByVal sender As Object, ByVal e As RepeaterItemEventArgs) Handles RptAddSurgery.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            Dim _DtSurSub As New DataTable()
            Dim newdtAns As New DataTable()
            Dim _DtAnsSub As New DataTable()
            Dim SurCount, AnsCount As Integer
            Dim rwSurSub, rwAnsSub As DataRow
            Dim dv As DataView
            Dim SurConcat As DataTable, AnsConcat As DataTable
            Dim newrwSur, newrwAns As DataRow
            Dim rptAns As New Repeater
            Dim rptSurgn As New Repeater

            rptSurgn = CType(e.Item.FindControl("RptSurgens"), Repeater)

            With rptSurgn
                For i = 0 To rptSurgn.Items.Count - 1
                    rwSurSub = _DtSurSub.NewRow
                    rwSurSub("DSurName") = CType(.Items(i).FindControl("lblSurgeonName"), Label).Text
                    _DtSurgn.Rows.Add(rwSurSub)
                Next
            End With
            _DtSurSub.AcceptChanges()

            rptSurgn.DataSource = _DtSurSub
            rptSurgn.DataBind()

            ' The anaesthetist list is rebuilt from its current name labels before it is rebound.
            rptAns = CType(e.Item.FindControl("RptAnsDoc"), Repeater)
            _DtAnsSub.Columns.Add("DAnsName")

            With rptAns
                _DtAnsSub.Clear()
                For i = 0 To rptAns.Items.Count - 1
                    rwAnsSub = _DtAnsSub.NewRow
                    rwAnsSub("DAnsName") = CType(.Items(i).FindControl("lblAnesthetistname"), Label).Text
                    _DtAnsSub.Rows.Add(rwAnsSub)
                Next
            End With
            _DtAnsSub.AcceptChanges()

            rptAns.DataSource = _DtAnsSub
            rptAns.DataBind()

            ' Master rows are appended to _DtAllData only after this binding in FillRepeater. On
            ' the ViewRow path this block therefore sees just the viewed row, and on other paths
            ' _DtAllData is still empty here.
            If _DtAllData.Rows.Count > 0 Then


                _DtSurgn.Columns.Add("DSurName")
                _DtSurgn.Columns.Add("DSurCode")
                _DtSurgn.Columns.Add("ItemSlno")
                _DtSurgn.Columns.Add("Removed")

                newdtAns.Columns.Add("DAnsName")
                newdtAns.Columns.Add("DAnsCode")
                newdtAns.Columns.Add("ItemSlno")
                newdtAns.Columns.Add("Removed")


                dv = New DataView(_DtAllData)

                ' The flat Surgen and AnsDoc column pairs are split out so they can be walked by
                ' slot number.
                SurConcat = dv.ToTable(False, "SurgenCode1", "SurgenName1", "SurgenCode2", "SurgenName2", "SurgenCode3", "SurgenName3", "SurgenCode4", "SurgenName4", "SurgenCode5", "SurgenName5")
                AnsConcat = dv.ToTable(False, "AnsDocCode1", "AnsDocName1", "AnsDocCode2", "AnsDocName2")

                'FOR SURGEONS
                For SurCount = 0 To (SurConcat.Columns.Count / 2) - 1

                    ' Ten columns give five code/name pairs, so SurCount runs 0 to 4 and reads
                    ' SurgenName1 to SurgenName5. Empty names are skipped.
                    If SurConcat.Rows(0)("SurgenName" & SurCount + 1) <> "" Then
                        newrwSur = _DtSurgn.NewRow
                        newrwSur("DSurName") = SurConcat.Rows(0)("SurgenName" & SurCount + 1)
                        newrwSur("DSurCode") = SurConcat.Rows(0)("SurgenCode" & SurCount + 1)
                        ' ItemSlno keeps the slot index, so names in slots 1 and 3 get ItemSlno 0
                        ' and 2. AddSurgens then numbers the next doctor from the last value.
                        newrwSur("ItemSlno") = SurCount
                        newrwSur("Removed") = 0
                        _DtSurgn.Rows.Add(newrwSur)
                    End If
                Next

                rptSurgn.DataSource = _DtSurgn
                rptSurgn.DataBind()
                'FOR ANASTHETISTS
                For AnsCount = 0 To (AnsConcat.Columns.Count / 2) - 1

                    If AnsConcat.Rows(0)("AnsDocName" & AnsCount + 1) <> "" Then
                        newrwAns = newdtAns.NewRow
                        newrwAns("DAnsName") = AnsConcat.Rows(0)("AnsDocName" & AnsCount + 1)
                        newrwAns("DAnsCode") = AnsConcat.Rows(0)("AnsDocCode" & AnsCount + 1)
                        newrwAns("ItemSlno") = AnsCount
                        newrwAns("Removed") = 0
                        newdtAns.Rows.Add(newrwAns)
                    End If
                Next

                rptAns.DataSource = newdtAns
                rptAns.DataBind()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs whenever an entry item is created, both during DataBind and when items are rebuilt from
    ''' view state on a postback. The nested repeaters' handlers are attached here in code, so it
    ''' must happen on every request for their delete commands and row hiding to fire.
    ''' </summary>
    Protected Sub RptAddSurgery_ItemCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptAddSurgery.ItemCreated
        Dim repSur As New Repeater, repAns As New Repeater
        repSur = CType(e.Item.FindControl("RptSurgens"), Repeater)

        If repSur IsNot Nothing Then
            AddHandler repSur.ItemDataBound, AddressOf RptSur_ItemDataBound
            AddHandler repSur.ItemCommand, AddressOf RptSur_ItemCommand
        End If

        repAns = CType(e.Item.FindControl("RptAnsDoc"), Repeater)

        If repAns IsNot Nothing Then
            AddHandler repAns.ItemDataBound, AddressOf RptAns_ItemDataBound
            AddHandler repAns.ItemCommand, AddressOf RptAns_ItemCommand
        End If
    End Sub

    ''' <summary>
    ''' Deletes one surgeon from the nested repeater that raised the command. The list is rebuilt
    ''' from every posted item except the one whose hidSurItemSlno equals the command argument, then
    ''' rebound.
    ''' </summary>
    Public Sub RptSur_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs)
        Dim rwsur As DataRow
        Dim rptSurgn As New Repeater
        _genFun.RunScript(Me, "DrawPicker();", False)

        rptSurgn = CType(source, Repeater)
        _DtSurgn.Columns.Add("DSurName")
        _DtSurgn.Columns.Add("DSurCode")
        _DtSurgn.Columns.Add("ItemSlno")
        _DtSurgn.Columns.Add("Removed")

        Select Case e.CommandName

            Case "DeleteItem"
                With rptSurgn
                    _DtSurgn.Clear()
                    For i = 0 To rptSurgn.Items.Count - 1
                        ' Surviving items keep their original ItemSlno, so numbers can have gaps
                        ' after a delete.
                        If e.CommandArgument <> CType(.Items(i).FindControl("hidSurItemSlno"), HtmlInputHidden).Value Then
                            rwsur = _DtSurgn.NewRow()
                            rwsur("DSurName") = CType(.Items(i).FindControl("lblSurgeonName"), Label).Text
                            rwsur("DSurCode") = CType(.Items(i).FindControl("hidSDocCode"), HtmlInputHidden).Value
                            If e.CommandArgument = CType(.Items(i).FindControl("hidSurItemSlno"), HtmlInputHidden).Value Then
                                rwsur("Removed") = 1
                            Else
                                rwsur("Removed") = CType(.Items(i).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                            End If
                            rwsur("ItemSlno") = CType(.Items(i).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                            _DtSurgn.Rows.Add(rwsur)

                        End If
                    Next
                End With

                _DtSurgn.AcceptChanges()
                rptSurgn.DataSource = _DtSurgn
                rptSurgn.DataBind()
        End Select

    End Sub

    ''' <summary>
    ''' Anaesthetist counterpart of RptSur_ItemCommand. It rebuilds the list without the item whose
    ''' hidanItemSlno equals the command argument and rebinds it.
    ''' </summary>
    Private Sub RptAns_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs)
        Dim rwsur As DataRow
        Dim rptAns As New Repeater
        _genFun.RunScript(Me, "DrawPicker();", False)
        rptAns = CType(source, Repeater)


        _DtAns.Columns.Add("DAnsName")
        _DtAns.Columns.Add("DAnsCode")
        _DtAns.Columns.Add("ItemSlno")
        _DtAns.Columns.Add("Removed")

        Select Case e.CommandName

            Case "DeleteItem"
                With rptAns
                    _DtAns.Clear()
                    For i = 0 To rptAns.Items.Count - 1
                        ' The comparison is between the command argument and the hidden field's
                        ' text, so both must use the same number format.
                        If e.CommandArgument <> CType(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value Then
                            rwsur = _DtAns.NewRow()
                            rwsur("DAnsName") = CType(.Items(i).FindControl("lblAnesthetistname"), Label).Text
                            rwsur("DAnsCode") = CType(.Items(i).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                            If e.CommandArgument = CType(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value Then
                                rwsur("Removed") = 1
                            Else
                                rwsur("Removed") = CType(.Items(i).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                            End If
                            rwsur("ItemSlno") = CType(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                            _DtAns.Rows.Add(rwsur)
                        End If
                    Next
                End With

                _DtAns.AcceptChanges()
                rptAns.DataSource = _DtAns
                rptAns.DataBind()
        End Select

    End Sub

    ''' <summary>
    ''' Hides surgeon items whose Removed flag equals 1. They stay in Items, so their codes are
    ''' still collected by SaveSurgeryRequest and counted by the limit and validation checks.
    ''' </summary>
    Private Sub RptSur_ItemDataBound(ByVal sender As Object, ByVal e As RepeaterItemEventArgs)
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidSurRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides anaesthetist items whose Removed flag equals 1, matching the surgeon handler.
    ''' </summary>
    Private Sub RptAns_ItemDataBound(ByVal sender As Object, ByVal e As RepeaterItemEventArgs)
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidAnsRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' DrawPicker is registered after saving so the date picker is present whichever message the
    ''' save produced.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.Click
        SaveSurgeryRequest()
        _genFun.RunScript(Me, "DrawPicker();", False)

    End Sub

    ''' <summary>
    ''' In the history list, removed requests are hidden. The view and delete buttons appear only on
    ''' rows whose status is "R".
    ''' </summary>
    Protected Sub RptItemDetails_ItemDataBound(ByVal sender As Object, ByVal e As RepeaterItemEventArgs) Handles RptItemDetails.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
            If CType(e.Item.FindControl("hidreqStat"), HtmlInputHidden).Value <> "R" Then
                e.Item.FindControl("imgView").Visible = False
                e.Item.FindControl("ImgbtnDel").Visible = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Reloads the history list from the database and shows it again. ViewRow hides it while a
    ''' request is being edited.
    ''' </summary>
    Protected Sub btnView_Click(sender As Object, e As EventArgs) Handles btnView.Click
        FillRepeater()
        RptItemDetails.Visible = True
        _genFun.RunScript(Me, "DrawPicker();", False)
    End Sub

    ''' <summary>
    ''' ViewRow loads one history row into the entry form for editing. DeleteRow stores the row's
    ''' identifiers in hidden fields and asks for confirmation; btnCancel_ServerClick later reads
    ''' them.
    ''' </summary>
    Protected Sub RptItemDetails_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles RptItemDetails.ItemCommand
        _genFun.RunScript(Me, "DrawPicker();", False)
        Select Case e.CommandName
            Case "ViewRow"

                Dim ReqNo As String, SurgeryDate As String, DocName As String, DocCode As String
                Dim AnsType As String, AnsCode As String, Remarks As String
                Dim SurPriority As String, ItemSlno As String, SurgeryName As String
                Dim SurgeryCode As String, SurgeryType As String, SurgeryTypeCode As String
                Dim Surgen1 As String, Surgen2 As String, Surgen3 As String, Surgen4 As String
                Dim Surgen5 As String, AnsDoc1 As String, AnsDoc2 As String, Sur1 As String, Sur2 As String, Sur3 As String, Sur4 As String, Sur5 As String, Ans1 As String, Ans2 As String


                ' The command argument carries the request number. The other values come from
                ' hidden fields inside the clicked history item.
                ReqNo = e.CommandArgument.ToString
                SurgeryDate = CType(e.Item.FindControl("hidSurgeryDate"), HtmlInputHidden).Value
                SurgeryName = e.CommandSource.Attributes("data-SurName").ToString
                SurgeryCode = CType(e.Item.FindControl("hdnSurgeryCode"), HtmlInputHidden).Value
                SurgeryType = CType(e.Item.FindControl("hidSurgeryType"), HtmlInputHidden).Value
                SurgeryTypeCode = CType(e.Item.FindControl("hdnSurgeryTypeCode"), HtmlInputHidden).Value
                DocName = CType(e.Item.FindControl("hdndocName"), HtmlInputHidden).Value
                DocCode = CType(e.Item.FindControl("hdnDoctorCode"), HtmlInputHidden).Value
                SurPriority = CType(e.Item.FindControl("hidPriority"), HtmlInputHidden).Value
                AnsType = CType(e.Item.FindControl("hidAnsType"), HtmlInputHidden).Value
                AnsCode = CType(e.Item.FindControl("hidAnsTypeCode"), HtmlInputHidden).Value
                Remarks = CType(e.Item.FindControl("hidRemarks"), HtmlInputHidden).Value

                Surgen1 = CType(e.Item.FindControl("hidSurgenCode1"), HtmlInputHidden).Value
                Sur1 = CType(e.Item.FindControl("hidSurgenName1"), HtmlInputHidden).Value
                Surgen2 = CType(e.Item.FindControl("hidSurgenCode2"), HtmlInputHidden).Value
                Sur2 = CType(e.Item.FindControl("hidSurgenName2"), HtmlInputHidden).Value
                Surgen3 = CType(e.Item.FindControl("hidSurgenCode3"), HtmlInputHidden).Value
                Sur3 = CType(e.Item.FindControl("hidSurgenName3"), HtmlInputHidden).Value
                Surgen4 = CType(e.Item.FindControl("hidSurgenCode4"), HtmlInputHidden).Value
                Sur4 = CType(e.Item.FindControl("hidSurgenName4"), HtmlInputHidden).Value
                Surgen5 = CType(e.Item.FindControl("hidSurgenCode5"), HtmlInputHidden).Value
                Sur5 = CType(e.Item.FindControl("hidSurgenName5"), HtmlInputHidden).Value

                AnsDoc1 = CType(e.Item.FindControl("hidAnsDocCode1"), HtmlInputHidden).Value
                Ans1 = CType(e.Item.FindControl("hidAnsDocName1"), HtmlInputHidden).Value
                AnsDoc2 = CType(e.Item.FindControl("hidAnsDocCode2"), HtmlInputHidden).Value
                Ans2 = CType(e.Item.FindControl("hidAnsDocName2"), HtmlInputHidden).Value
                ' The clicked control carries the serial number and surgery name as data-
                ' attributes. CommandSource is read late-bound for these attributes.
                ItemSlno = e.CommandSource.Attributes("data-slno").ToString
                ' On this postback _DtAllData has columns but no rows yet, so this becomes its
                ' only row. Values map by position. Saved is 1 and Removed is 0, and RQ_STATUS and
                ' RequestStatus are left empty.
                _DtAllData.Rows.Add(ItemSlno, ReqNo, SurgeryName, SurgeryCode, SurgeryType, SurgeryTypeCode, DocCode, DocName, SurPriority, AnsType, SurgeryDate, AnsCode, Remarks, 1, 0, Surgen1, Sur1, Surgen2, Sur2, Surgen3, Sur3, Surgen4, Sur4, Surgen5, Sur5, AnsDoc1, Ans1, AnsDoc2, Ans2)
                ' Passing ReqNo sets hidPrevSlno, so the next save edits this request rather than
                ' creating a new one.
                LoadPatientInfo(SurgeryDate, ReqNo, "")
                ' The entry repeater binds to the single row before FillRepeater appends the
                ' master data. Its ItemDataBound handler therefore fills the surgeon and
                ' anaesthetist lists from the viewed request.
                FillRepeater(_DtAllData)
                RptItemDetails.Visible = False

            Case "DeleteRow"

                ' These hidden fields carry the row's details to btnCancel_ServerClick on the next
                ' postback.
                hdnCancelItemSlno.Value = CType(e.CommandArgument, String)

                hidCancelReqNo.Value = CType(e.Item.FindControl("hidReqNo"), HtmlInputHidden).Value

                hidCancelRemoved.Value = CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value

                hidCancelSurgeryDate.Value = CType(e.Item.FindControl("hidSurgeryDate"), HtmlInputHidden).Value

                Dim str As String = "Are you sure to Delete Surgery "

                ' Finds the row whose serial number matches the command argument and adds its
                ' request number and surgery name to the confirmation text.
                With RptItemDetails
                    For i = 0 To RptItemDetails.Items.Count - 1
                        If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then

                            str += "Request No:" + (CType(.Items(i).FindControl("hidReqNo"), HtmlInputHidden).Value)
                            str += ", Surgery:" + (CType(.Items(i).FindControl("hidSurgeryName"), HtmlInputHidden).Value)

                        End If
                    Next

                End With

                ' The text is JavaScript-encoded so quotes in surgery names cannot break the
                ' script string.
                _genFun.RunScript(Me, "Confirmation('" & System.Web.HttpUtility.JavaScriptStringEncode(str) & "');", True)

        End Select
    End Sub

    ''' <summary>
    ''' Loads the typed patient number through the inpatient lookup, keeps the page in search mode,
    ''' then lists that patient's requests. FillRepeater runs after LoadPatientInfo because it reads
    ''' the IP number and patient ID that LoadPatientInfo writes.
    ''' </summary>
    Protected Sub btnsearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        Dim Ptno As String = txtpatientId.Value

        LoadPatientInfo("", "", "", Ptno)
        txtpatientId.Visible = True
        imgsearch.Visible = True
        Div_Patient_ID.Visible = False
        _genFun.RunScript(Me, "DrawPicker();", False)
        FillRepeater()
        txtSurDate.Focus()
    End Sub

    ''' <summary>
    ''' Performs the confirmed deletion. The hidden fields saved by DeleteRow feed LoadPatientInfo,
    ''' which sets hidPrevSlno and hidRemovedVal before the normal save routine runs.
    ''' </summary>
    Protected Sub btnCancel_ServerClick(sender As Object, e As EventArgs) Handles btnCancel.ServerClick

        Dim reqno As String = hidCancelReqNo.Value
        Dim removed As String = hidCancelRemoved.Value
        Dim surgeryDate As String = hidCancelSurgeryDate.Value

        ' The row's Removed value is passed as the removal marker. For a visible row it is
        ' typically "0", which is still non-empty, so the save takes the delete path.
        LoadPatientInfo(surgeryDate, reqno, removed, "")

        ' Reuses the save button's path. ValidatePage still requires a surgery date, which the
        ' call above restores from the stored row.
        btSave_Click(sender, e)


    End Sub

End Class
