Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>One surgery of a surgery request, as the surgery request page hands it to the business layer.</summary>
    Public Class IPSurgeryRequestDto
        ''' <summary>
        ''' When this is empty or Nothing on the first item, SaveSurgeryRequest creates a new
        ''' request. Only the first item's value is read.
        ''' </summary>
        Public Property ReqNo As String
        Public Property IpNo As String
        Public Property PatientNo As String
        Public Property SurDate As Date
        ''' <summary>
        ''' SaveSurgeryRequest does not write this; the type follows from the surgery.
        ''' </summary>
        Public Property SurTypeCode As String
        Public Property SurgeryCode As String
        Public Property AnsTypeCode As String
        Public Property SurPriority As String
        Public Property Remarks As String
        Public Property ReqDocCode As String
        Public Property UserCode As String
        Public Property OuCode As String
        Public Property MultiHospitalCode As String
        ''' <summary>
        ''' True sends the item to an UPDATE keyed by ReqNo and SurgeryCode; False inserts a new
        ''' item row.
        ''' </summary>
        Public Property Saved As Boolean
        ''' <summary>
        ''' The order matters: position n becomes seq n, so it fills SurgenCode n. The read-back
        ''' shows five surgeon slots and two anaesthetist slots.
        ''' </summary>
        Public Property SurDoctorCode As List(Of String)
        Public Property AnaesDoctorCode As List(Of String)
    End Class

End Namespace
