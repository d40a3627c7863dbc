' On load, builds a bill print from a named format, fills in the transaction it identifies, and
' shows the result in the page's report viewer, writing any exception's message to the response
' instead.
Imports Fennoren.Shopaid
Imports Fennoren.Shopaid.Interfaces
Partial Public Class WebForm1
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim billPrint As IBillPrint = BillFormatFactory.PlugFormat("CyvoLor")

            billPrint.StoreCode = 2
            billPrint.TerminalNumber = 1
            billPrint.TransactionDate = CDate("2015-06-09")
            billPrint.TransactionNumber = 1021
            billPrint.TransactionSeries = "SC"
            billPrint.FilePath = Server.MapPath("")
            billPrint.Type = "BillCopy"

            ' A result that is not an XtraReport fails this cast and lands in the catch below.
            Me.rptViewer.Report = CType(billPrint.CreatePrint(), DevExpress.XtraReports.UI.XtraReport)
        Catch ex As Exception
            Response.Write(ex.Message)
        End Try
    End Sub

End Class
