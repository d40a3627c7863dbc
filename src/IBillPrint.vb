Namespace Global.Fennoren.Shopaid.Interfaces

    ''' <summary>
    ''' A bill format: the caller sets the transaction properties, then CreatePrint builds the
    ''' report for that bill.
    ''' </summary>
    Public Interface IBillPrint
        Property StoreCode() As Integer
        Property TerminalNumber() As Integer
        Property TransactionDate() As Date
        Property TransactionNumber() As Integer
        Property TransactionSeries() As String
        Property Type() As String
        Property FilePath() As String
        Property Mode() As String
        Function CreatePrint() As Object
    End Interface

End Namespace
