Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Sysatro.CAS.Core

''' <summary>The surgery request page's look-ups, as JSON for jQuery UI's autocomplete:
''' NS/SurgeryLookup.ashx?list=SurgeryType|Surgery|Surgeon|Anaesthetist|AnaesthesiaType&amp;term=...
''' (Surgery also takes typeCode). Each entry has label and value (the name) and code.</summary>
Public Class SurgeryLookupHandler
    Implements IHttpHandler

    ''' <summary>
    ''' The handler keeps no per-request state in fields, so one instance can serve many requests.
    ''' </summary>
    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim master As New SurgeryMasterBLL, dt As DataTable
        ' A missing term becomes "", which matches every row.
        Dim sTerm As String = If(context.Request("term"), "")

        ' An unknown or missing list name gets status 400 with an empty body.
        Select Case context.Request("list")
            Case "SurgeryType"
                dt = master.GetSurgeryTypes(sTerm)
            Case "Surgery"
                dt = master.GetSurgeries(If(context.Request("typeCode"), ""), sTerm)
            ' Both roles are drawn from the same doctor list.
            Case "Surgeon", "Anaesthetist"
                dt = master.GetDoctors(sTerm)
            Case "AnaesthesiaType"
                dt = master.GetAnaesthesiaTypes(sTerm)
            Case Else
                context.Response.StatusCode = 400
                Return
        End Select

        Dim items As New List(Of Dictionary(Of String, String))
        For Each dr As DataRow In dt.Rows
            ' label and value are both the name, so the autocomplete shows and fills in the name.
            ' code travels alongside for the page to keep.
            items.Add(New Dictionary(Of String, String) From {{"label", dr("name")}, {"value", dr("name")}, {"code", dr("code")}})
        Next
        context.Response.ContentType = "application/json"
        ' Writes a JSON array such as
        ' [{"label":"Appendectomy","value":"Appendectomy","code":"SU011"}].
        context.Response.Write(New JavaScriptSerializer().Serialize(items))
    End Sub

End Class
