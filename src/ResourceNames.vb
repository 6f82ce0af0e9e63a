Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.SessionState

''' <summary>The names that the approval screen's name boxes offer, at ~/Theatre/ResourceNames.ashx?type=SR|AN|SN|CN|EQ&amp;term=…:
''' the resources of the type whose name starts with term, as JSON (label, code, speciality).</summary>
Public Class Theatre_ResourceNames
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Call New GenFunction().CheckSession()
        Dim names As DataTable = New TheaterBLL().GetResourceNames(Convert.ToString(context.Request("type")), Convert.ToString(context.Request("term")))
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(
            names.Rows.Cast(Of DataRow)().Select(Function(row) New With {.label = row("name"), .code = row("code"), .speciality = row("speciality")}).ToList()))
    End Sub

End Class
