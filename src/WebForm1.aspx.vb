Imports Fennoren.Shopaid
Imports Fennoren.Shopaid.Interfaces
Partial Public Class WebForm1
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim u4b As IBillPrint = BillFormatFactory.PlugFormat("CyvoLor")

            u4b.StoreCode = 2
            u4b.TerminalNumber = 1
            u4b.TransactionDate = CDate("2015-06-09")
            u4b.TransactionNumber = 1021
            u4b.TransactionSeries = "SC"
            ' An empty path maps to this page's physical folder.
            u4b.FilePath = Server.MapPath("")
            u4b.Type = "BillCopy"

            Dim rpt As Object = u4b.CreatePrint()

            ' A non-XtraReport result throws here; the catch then writes only its message and the
            ' viewer gets no report.
            Me.rptViewer.Report = CType(rpt, DevExpress.XtraReports.UI.XtraReport)
        Catch ex As Exception
            Response.Write(ex.Message)
        End Try
    End Sub

End Class
