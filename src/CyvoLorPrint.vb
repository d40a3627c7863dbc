' Forces a page break after every fourteenth detail row unless it is the last row, and labels each
' page as number out of total.
Imports DevExpress.XtraReports.UI
Public Class CyvoLorPrint

    Dim RecordCount = 0
    Dim PrintedCount = 0
    Dim productLengthPerLine As Int32 = 35
    Dim productLinesPerPage As Integer = 14

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        RecordCount = RecordCount + 1
        PrintedCount = PrintedCount + 1

        ' Skipped on the final row, so with 28 rows only row 14 breaks.
        If Detail.Report.RowCount > PrintedCount Then
            If RecordCount = productLinesPerPage Then
                Detail.PageBreak = PageBreak.AfterBand
                RecordCount = 0
            Else
                Detail.PageBreak = PageBreak.None
            End If
        End If

    End Sub

    Private Sub lblPageNo_PrintOnPage(ByVal sender As Object, ByVal e As DevExpress.XtraReports.UI.PrintOnPageEventArgs) Handles lblPageNo.PrintOnPage
        ' PageIndex is zero-based, so the first of three pages reads 1 / 3.
        lblPageNo.Text = e.PageIndex + 1 & " / " & e.PageCount
    End Sub


End Class
