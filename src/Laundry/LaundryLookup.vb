Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' The lists that the Issue/Receipt page picks its codes from, as JSON for jQuery UI autocomplete:
''' list=outlets (the departments and outlets mapped to laundry, of one DOC_TYPE, or all for A),
''' list=employees (house keeping) and list=items (with their laundry stock).
''' </summary>
Public Class LaundryLookup
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Call New GenFunction().CheckSession()
        Dim hoCode As String = Trim(CStr(context.Session("HoCode")))
        Dim bll As New LaundryBLL
        Dim entries As New List(Of Dictionary(Of String, Object))
        Select Case context.Request("list")
            Case "outlets"
                Dim type As String = context.Request("type")
                For Each row As DataRow In bll.GetSavedOutlets(hoCode).Rows
                    If type = "A" OrElse row("DOC_TYPE") = type Then entries.Add(Entry(row("DEPNAME"), row("OU_CODE")))
                Next
            Case "employees"
                For Each row As DataRow In bll.GetHKEmployees(hoCode).Rows
                    entries.Add(Entry(row("EMC_NAME"), row("EM_CODE")))
                Next
            Case "items"
                For Each row As DataRow In bll.GetLaundryItems(hoCode).Rows
                    Dim item As Dictionary(Of String, Object) = Entry(row("ITEM_NAME"), row("ITEM_CODE"))
                    item("stock") = row("LLN_STOCK")
                    entries.Add(item)
                Next
        End Select
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(entries))
    End Sub

    Private Shared Function Entry(ByVal name As Object, ByVal code As Object) As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {{"value", name}, {"code", code}}
    End Function

End Class
