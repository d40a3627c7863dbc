Imports Fennoren.Shopaid.Interfaces

Namespace Global.Fennoren.Shopaid

    ''' <summary>
    ''' Gives the bill formats of this assembly by their class name.
    ''' </summary>
    Public Class BillFormatFactory

        ''' <summary>
        ''' Creates the bill format class named formatName, for example "CyvoLor" gives a new
        ''' CyvoLor. An unknown name throws.
        ''' </summary>
        Public Shared Function PlugFormat(ByVal formatName As String) As IBillPrint
            For Each formatType As Type In GetType(BillFormatFactory).Assembly.GetTypes()
                If formatType.Name = formatName AndAlso GetType(IBillPrint).IsAssignableFrom(formatType) Then
                    Return CType(Activator.CreateInstance(formatType), IBillPrint)
                End If
            Next
            Throw New ApplicationException("Bill format " & formatName & " was not found")
        End Function

    End Class

End Namespace
