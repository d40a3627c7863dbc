' Stand-in for DevExpress XtraReports 8.2 (DevExpress.XtraReports.Web), which no registry serves:
' web controls that show a report's pages as HTML, written from their callers.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraReports.UI

Namespace DevExpress.XtraReports.Web

    ''' <summary>
    ''' This stub's toolbar adds nothing to WebControl, so it draws no buttons, unlike the
    ''' XtraReports toolbar, which shows page navigation and export items.
    ''' </summary>
    Public Class ReportToolbar
        Inherits WebControl
    End Class

    ''' <summary>Writes each page of its report as a box of the report's page size.</summary>
    Public Class ReportViewer
        Inherits WebControl

        Public Property Report As XtraReport

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            If Report Is Nothing Then Return
            Dim pages = Report.Pages()
            For Each printedPage In pages
                writer.Write("<div class=""page"" style=""position:relative;overflow:hidden;margin:8px;border:1px solid #999;width:{0}px;height:{1}px"">", Report.PageWidth, Report.PageHeight)
                If Report.Watermark.ShowBehind Then WriteWatermark(writer)
                For Each band In printedPage
                    writer.Write("<div class=""{0}"" style=""position:absolute;left:{1}px;top:{2}px"">", band.Band.GetType().Name, Report.Margins.Left, band.Top)
                    For Each c In band.Controls
                        WriteControl(writer, c)
                    Next
                    writer.Write("</div>")
                Next
                If Not Report.Watermark.ShowBehind Then WriteWatermark(writer)
                writer.Write("</div>")
            Next
        End Sub

        Private Shared Sub WriteControl(ByVal writer As HtmlTextWriter, ByVal c As PrintedControl)
            Dim style = String.Format("position:absolute;left:{0}px;top:{1}px;width:{2}px;height:{3}px;padding:0 {5}px 0 {4}px;box-sizing:border-box;text-align:{6}",
                                      c.Bounds.X, c.Bounds.Y, c.Bounds.Width, c.Bounds.Height, c.Control.Padding.Left, c.Control.Padding.Right,
                                      If(c.Control.TextAlignment.ToString().EndsWith("Right"), "right", If(c.Control.TextAlignment.ToString().EndsWith("Center"), "center", "left")))
            If c.Font IsNot Nothing Then style &= String.Format(";font:{0} {1}pt '{2}'", If(c.Font.Bold, "bold", "normal"), c.Font.Size, c.Font.Name)
            If TypeOf c.Control Is XRLabel AndAlso CType(c.Control, XRLabel).Multiline Then style &= ";white-space:pre-line"
            writer.Write("<div style=""{0}"">", style)
            If TypeOf c.Control Is XRRichText Then
                Dim rtf = CType(c.Control, XRRichText).SerializableRtfString
                If rtf <> "" Then writer.Write(RtfPipe.Rtf.ToHtml(New RtfPipe.RtfSource(New IO.StringReader(rtf)), New RtfPipe.RtfHtmlSettings()))
            Else
                writer.Write(HttpUtility.HtmlEncode(c.Text))
            End If
            writer.Write("</div>")
        End Sub

        Private Sub WriteWatermark(ByVal writer As HtmlTextWriter)
            ' PageRange is never read here, so the mark goes on every page. In XtraReports a
            ' non-empty PageRange limits the mark to the pages it lists.
            Dim mark As Watermark = Report.Watermark
            If String.IsNullOrEmpty(mark.Text) Then Return
            writer.Write("<div class=""watermark"" style=""position:absolute;left:0;top:0;width:100%;height:100%;display:flex;align-items:center;justify-content:center;font-size:{0}pt;color:rgb({1},{2},{3});opacity:{4};transform:rotate({5}deg)"">{6}</div>",
                         mark.Font.Size, mark.ForeColor.R, mark.ForeColor.G, mark.ForeColor.B, (1 - mark.TextTransparency / 255).ToString(System.Globalization.CultureInfo.InvariantCulture),
                         If(mark.TextDirection = DirectionMode.ForwardDiagonal, -45, 0), HttpUtility.HtmlEncode(mark.Text))
        End Sub

    End Class

End Namespace
