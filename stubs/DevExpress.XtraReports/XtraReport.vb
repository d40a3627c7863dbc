' Stand-in for DevExpress XtraReports 8.2 (DevExpress.XtraReports.UI), which no registry serves:
' a report of bands, printed row by row onto pages, written from its callers.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing

Namespace DevExpress.XtraReports.UI

    Public Enum PageBreak
        None
        AfterBand
    End Enum

    Public Class Band
        Inherits XRControl
        Public ReadOnly Property Controls As New List(Of XRControl)
        Public Property Height As Integer
        Public Property PageBreak As PageBreak
        Public Property Report As XtraReport
    End Class

    Public Class DetailBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

    ''' <summary>A control as printed on one page: its box within the band and its text then.</summary>
    Friend Class PrintedControl
        Public Control As XRControl
        Public Bounds As Rectangle
        Public Text As String
        Public Font As Font
    End Class

    Friend Class PrintedBand
        Public Band As Band
        Public Top As Integer
        Public ReadOnly Controls As New List(Of PrintedControl)
    End Class

    Public Class XtraReport
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Bands As New List(Of Band)
        Public Property Font As Font
        ''' <summary>
        ''' Margins start at zero in this stub, whereas a new XtraReport starts with 100 on each
        ''' side, in hundredths of an inch.
        ''' </summary>
        Public Property Margins As New Margins(0, 0, 0, 0)
        Public Property PageHeight As Integer
        Public Property PageWidth As Integer
        Public Property PaperKind As PaperKind
        Public Property Version As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property Watermark As New XtraPrinting.Drawing.Watermark

        Private document As List(Of List(Of PrintedBand))

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The printed pages, made once: the Detail band for each data row, the page
        ''' header and footer on every page, the report footer after the last row.</summary>
        Friend Function Pages() As List(Of List(Of PrintedBand))
            If document IsNot Nothing Then Return document
            document = New List(Of List(Of PrintedBand))
            For Each b In Bands
                b.Report = Me
            Next
            Dim header = Bands.OfType(Of PageHeaderBand).FirstOrDefault()
            Dim detail = Bands.OfType(Of DetailBand).FirstOrDefault()
            Dim footer = Bands.OfType(Of PageFooterBand).FirstOrDefault()
            Dim rows As New List(Of DataRow)
            ' Only a DataSet is read, through its table named by DataMember. Any other DataSource
            ' gives no rows and so no Detail band, while XtraReports also binds data tables, lists
            ' and other sources.
            If TypeOf DataSource Is DataSet Then rows.AddRange(CType(DataSource, DataSet).Tables(DataMember).Rows.Cast(Of DataRow))
            _RowCount = rows.Count

            Dim bottom = PageHeight - Margins.Bottom - If(footer Is Nothing, 0, footer.Height)
            Dim page As List(Of PrintedBand) = Nothing
            Dim y As Integer
            Dim breakPending = True
            Dim place = Sub(band As Band)
                            If band Is Nothing Then Return
                            If breakPending OrElse y + band.Height > bottom Then
                                page = New List(Of PrintedBand)
                                document.Add(page)
                                y = Margins.Top
                                breakPending = False
                                If header IsNot Nothing Then page.Add(Print(header, y)) : y += header.Height
                            End If
                            page.Add(Print(band, y))
                            y += band.Height
                        End Sub

            For Each row In rows
                For Each c In Flatten(detail.Controls)
                    c.DataBindings.Apply(c, row)
                Next
                detail.OnBeforePrint()
                place(detail)
                breakPending = detail.PageBreak = PageBreak.AfterBand
            Next
            place(Bands.OfType(Of ReportFooterBand).FirstOrDefault())
            For Each p In document
                If footer IsNot Nothing Then p.Add(Print(footer, bottom))
            Next

            ' Each control learns its page and the page count; what it then holds is printed there.
            For index = 0 To document.Count - 1
                For Each printed In document(index).SelectMany(Function(b) b.Controls)
                    printed.Control.Text = printed.Text
                    printed.Control.OnPrintOnPage(New PrintOnPageEventArgs(index, document.Count))
                    printed.Text = printed.Control.Text
                Next
            Next
            Return document
        End Function

        Private Function Print(ByVal band As Band, ByVal top As Integer) As PrintedBand
            Dim printed As New PrintedBand With {.Band = band, .Top = top}
            For Each c In band.Controls
                Place(printed, c, Point.Empty, If(band.Font, Font))
            Next
            Return printed
        End Function

        ' Table rows stack within their table; cells sit at their Location within their row.
        Private Shared Sub Place(ByVal printed As PrintedBand, ByVal c As XRControl, ByVal origin As Point, ByVal font As Font)
            If Not c.Visible Then Return
            Dim bounds As New Rectangle(origin + New Size(c.Location), c.Size)
            font = If(c.Font, font)
            If Not c.Inner.Any() Then
                printed.Controls.Add(New PrintedControl With {.Control = c, .Bounds = bounds, .Text = c.Text, .Font = font})
            End If
            For Each child In c.Inner
                Place(printed, child, bounds.Location, font)
                If TypeOf c Is XRTable Then bounds.Y += child.Size.Height
            Next
        End Sub

        Private Shared Function Flatten(ByVal controls As IEnumerable(Of XRControl)) As IEnumerable(Of XRControl)
            Return controls.SelectMany(Function(c) {c}.Concat(Flatten(c.Inner)))
        End Function

    End Class

End Namespace
