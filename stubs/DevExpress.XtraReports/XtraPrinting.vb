' Stand-in for DevExpress XtraReports 8.2 (DevExpress.XtraPrinting), which no registry serves:
' the printing types that the bill layout names, written from their callers.
Imports System.Drawing

Namespace DevExpress.XtraPrinting

    <Flags()> _
    Public Enum BorderSide
        None = 0
        Top = 2
        Bottom = 8
    End Enum

    Public Enum TextAlignment
        TopLeft
        MiddleLeft
        MiddleCenter
        MiddleRight
    End Enum

    Public Structure PaddingInfo
        Public ReadOnly Left, Right, Top, Bottom As Integer

        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer, ByVal dpi As Single)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
    End Structure

End Namespace

Namespace DevExpress.XtraPrinting.Drawing

    Public Enum DirectionMode
        Horizontal
        ForwardDiagonal
    End Enum

    ''' <summary>Text printed across every page of a report.</summary>
    Public Class Watermark
        Public Property Text As String = ""
        Public Property TextDirection As DirectionMode
        Public Property Font As Font = New Font("Verdana", 60.0!)
        Public Property ForeColor As Color = Color.Red
        Public Property TextTransparency As Integer
        Public Property ShowBehind As Boolean
        Public Property PageRange As String = ""
    End Class

End Namespace
