Imports System.Collections
Imports System.Data.Common
Imports Fennoren.Web.Help

Namespace Global.Fennoren.Web.Util4BillPrint

    ''' <summary>
    ''' Calls the database functions that return a bill's parts as XML text. On a database error
    ''' each returns the error's message instead, which the bill formats report. The third
    ''' argument is taken as the callers pass it; nothing shows what it selects.
    ''' </summary>
    Public Class BillPrintHelper

        Public Shared Function GetBillCopyHeader4Print(ByVal connection As DbConnection, ByVal parameters As Hashtable, ByVal mode As Integer) As String
            Return GetBillXML(connection, "ssp_BillCopyHeader4Print", parameters)
        End Function

        Public Shared Function GetBillCopyDetail4Print(ByVal connection As DbConnection, ByVal parameters As Hashtable, ByVal mode As Integer) As String
            Return GetBillXML(connection, "ssp_BillCopyDetail4Print", parameters)
        End Function

        Public Shared Function GetBillCopyPaymentXML(ByVal connection As DbConnection, ByVal parameters As Hashtable, ByVal mode As Integer) As String
            Return GetBillXML(connection, "ssp_BillCopyPayment4Print", parameters)
        End Function

        ''' <summary>
        ''' Calls the named function with value, on a connection of its own.
        ''' </summary>
        Public Shared Function GetResult4StoredProcedure(ByVal procedureName As String, ByVal value As Object) As String
            Using connection As DbConnection = Helper.GetConnection()
                connection.Open()
                Return Execute(connection, "SELECT " & procedureName & "(@value)::text", "value", value)
            End Using
        End Function

        ' The bill is selected by the BDate, BSeries, BNumber and SCode parameters.
        Private Shared Function GetBillXML(ByVal connection As DbConnection, ByVal functionName As String, ByVal parameters As Hashtable) As String
            Return Execute(connection, "SELECT " & functionName & "(@BDate::date, @BSeries, @BNumber, @SCode)::text",
                           "BDate", parameters("BDate"), "BSeries", parameters("BSeries"), "BNumber", parameters("BNumber"), "SCode", parameters("SCode"))
        End Function

        Private Shared Function Execute(ByVal connection As DbConnection, ByVal sql As String, ByVal ParamArray namesAndValues() As Object) As String
            Try
                Using command As DbCommand = connection.CreateCommand()
                    command.CommandText = sql
                    For index As Integer = 0 To namesAndValues.Length - 1 Step 2
                        Helper.AddParameter(command, CStr(namesAndValues(index)), namesAndValues(index + 1))
                    Next
                    Return CStr(command.ExecuteScalar())
                End Using
            Catch ex As DbException
                Return ex.Message
            End Try
        End Function

    End Class

End Namespace
