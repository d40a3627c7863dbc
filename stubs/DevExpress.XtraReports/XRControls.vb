' Stand-in for DevExpress XtraReports 8.2 (DevExpress.XtraReports.UI), which no registry serves:
' the report controls that the bill layout uses, written from their callers.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI

    Public Class PrintOnPageEventArgs
        Inherits EventArgs

        Public ReadOnly Property PageIndex As Integer
        Public ReadOnly Property PageCount As Integer

        Friend Sub New(ByVal pageIndex As Integer, ByVal pageCount As Integer)
            Me.PageIndex = pageIndex
            Me.PageCount = pageCount
        End Sub
    End Class

    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseBorders As Boolean = True
    End Class

    ''' <summary>A control's bindings: each sets a property from a column of the row being printed.</summary>
    Public Class XRBindingCollection
        Private ReadOnly items As New List(Of String())

        ''' <summary>
        ''' The dataSource argument is ignored and only the part of dataMember after its last dot is
        ''' kept, so each binding reads the row passed to Apply. XtraReports resolves the whole
        ''' member path against the given data source.
        ''' </summary>
        Public Sub Add(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, Optional ByVal formatString As String = Nothing)
            items.Add(New String() {propertyName, dataMember, formatString})
        End Sub

        ' "Product.Price" reads column Price of the row; DBNull prints empty.
        Friend Sub Apply(ByVal control As XRControl, ByVal row As DataRow)
            For Each item In items
                Dim value As Object = row(item(1).Substring(item(1).LastIndexOf("."c) + 1))
                If IsDBNull(value) Then
                    value = ""
                ElseIf Not String.IsNullOrEmpty(item(2)) Then
                    value = String.Format(item(2), value)
                End If
                CallByName(control, item(0), CallType.Let, value.ToString())
            Next
        End Sub
    End Class

    Public Class XRControl
        Public Property Font As Font
        Public Property Location As Point
        Public Property Size As Size
        Public Property Name As String
        Public Property Padding As PaddingInfo
        Public ReadOnly Property StylePriority As New StylePriority
        Public Property TextAlignment As TextAlignment
        Public Property Borders As BorderSide
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property DataBindings As New XRBindingCollection

        Public Event BeforePrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        Public Event PrintOnPage(ByVal sender As Object, ByVal e As PrintOnPageEventArgs)

        Friend Sub OnBeforePrint()
            RaiseEvent BeforePrint(Me, New PrintEventArgs())
        End Sub

        Friend Sub OnPrintOnPage(ByVal e As PrintOnPageEventArgs)
            RaiseEvent PrintOnPage(Me, e)
        End Sub

        ' The controls printed inside this one.
        Friend Overridable Function Inner() As IEnumerable(Of XRControl)
            Return New XRControl() {}
        End Function
    End Class

    Public Class XRLabel
        Inherits XRControl
        Public Property Multiline As Boolean
    End Class

    Public Class XRTableCell
        Inherits XRControl
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public ReadOnly Property Cells As New List(Of XRTableCell)

        Friend Overrides Function Inner() As IEnumerable(Of XRControl)
            Return Cells
        End Function
    End Class

    Public Class XRTable
        Inherits XRControl
        Implements ISupportInitialize
        Public ReadOnly Property Rows As New List(Of XRTableRow)

        Friend Overrides Function Inner() As IEnumerable(Of XRControl)
            Return Rows
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XRRichText
        Inherits XRControl
        Implements ISupportInitialize
        Public Property SerializableRtfString As String = ""

        Public Sub LoadFile(ByVal path As String)
            SerializableRtfString = IO.File.ReadAllText(path)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
