Imports System.Web
Imports System.Web.Hosting
Imports System.Web.UI
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Web
Imports Fennoren.Shopaid
Imports Fennoren.Web.Help

''' <summary>
''' Runs inside the ASP.NET application that serves src/, as the page does. Only strings cross
''' the application domain.
''' </summary>
Public Class Runner
    Inherits MarshalByRefObject

    Private Shared ReadOnly Site As New Lazy(Of Runner)(AddressOf Host)

    Public Shared ReadOnly Property Current As Runner
        Get
            Return Site.Value
        End Get
    End Property

    ''' <summary>The application folder, src/, seen from tests/bin/Debug/net48.</summary>
    Public Shared ReadOnly Src As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Runner).Assembly.Location), "..", "..", "..", "..", "src"))

    ' The application's bin must hold this assembly for the host to create the runner there.
    Private Shared Function Host() As Runner
        Dim assemblyPath As String = GetType(Runner).Assembly.Location
        Dim copy As String = Path.Combine(Src, "bin", Path.GetFileName(assemblyPath))
        File.Copy(assemblyPath, copy, True)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() File.Delete(copy)
        Return CType(ApplicationHost.CreateApplicationHost(GetType(Runner), "/shopaid", Src), Runner)
    End Function

    ''' <summary>WebForm1.aspx as the ASP.NET runtime renders it.</summary>
    Public Function RenderPage() As String
        Using writer As New StringWriter
            HttpRuntime.ProcessRequest(New SimpleWorkerRequest("WebForm1.aspx", "", writer))
            Return writer.ToString
        End Using
    End Function

    ''' <summary>
    ''' Bill SC(number) of 9 June 2015 printed by the CyvoLor format and shown by the report
    ''' viewer, or the message of the error that CreatePrint throws.
    ''' </summary>
    Public Function Print(ByVal type As String, ByVal storeCode As Integer, ByVal number As Integer) As String
        HttpContext.Current = New HttpContext(New SimpleWorkerRequest("WebForm1.aspx", "", New StringWriter))
        Dim bill = BillFormatFactory.PlugFormat("CyvoLor")
        bill.StoreCode = storeCode
        bill.TransactionDate = CDate("2015-06-09")
        bill.TransactionNumber = number
        bill.TransactionSeries = "SC"
        bill.Type = type
        Try
            Dim viewer As New ReportViewer With {.Report = CType(bill.CreatePrint(), XtraReport)}
            Using writer As New StringWriter
                viewer.RenderControl(New HtmlTextWriter(writer))
                Return writer.ToString
            End Using
        Catch ex As ApplicationException
            Return ex.Message
        End Try
    End Function

    ''' <summary>Runs SQL on the application's database, with values as @p0, @p1, ...</summary>
    Public Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using connection = Helper.GetConnection(), command = connection.CreateCommand()
            connection.Open()
            command.CommandText = sql
            For index = 0 To values.Length - 1
                Dim parameter = command.CreateParameter()
                parameter.ParameterName = "p" & index
                parameter.Value = values(index)
                command.Parameters.Add(parameter)
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

End Class
