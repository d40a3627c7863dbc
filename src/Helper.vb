Imports System.Configuration
Imports System.Data.Common
Imports System.Text
Imports Npgsql

Namespace Global.Fennoren.Web.Help

    Public Enum ErrorMsgFormat
        Detailed
    End Enum

    ''' <summary>
    ''' Connection, options and message helpers shared by the bill formats.
    ''' </summary>
    Public Class Helper

        ''' <summary>
        ''' A new, closed connection to the point-of-sale database named Shopaid in Web.config.
        ''' </summary>
        Public Shared Function GetConnection() As DbConnection
            Return New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Shopaid").ConnectionString)
        End Function

        ''' <summary>
        ''' The value of the option key for the store, or Nothing where the store has no such
        ''' option.
        ''' </summary>
        Public Shared Function GetOptionValue4ParamKey(ByVal key As String, ByVal storeCode As Integer, ByVal connection As DbConnection, ByVal transaction As DbTransaction) As String
            Using command As DbCommand = connection.CreateCommand()
                command.Transaction = transaction
                command.CommandText = "SELECT option_value FROM options WHERE option_key = @key AND store_code = @store"
                AddParameter(command, "key", key)
                AddParameter(command, "store", storeCode)
                Dim value As Object = command.ExecuteScalar()
                If value Is Nothing OrElse IsDBNull(value) Then
                    Return Nothing
                End If
                Return CStr(value)
            End Using
        End Function

        ''' <summary>
        ''' The format string for the report's amounts, from the DecimalPlaces setting in
        ''' Web.config. For example, 2 gives "{0:0.00}".
        ''' </summary>
        Public Shared Function GetPrecision4Reports() As String
            Dim places As Integer = CInt(ConfigurationManager.AppSettings("DecimalPlaces"))
            If places = 0 Then
                Return "{0:0}"
            End If
            Return "{0:0." & New String("0"c, places) & "}"
        End Function

        ''' <summary>
        ''' The exception's type and message, followed by those of its inner exceptions.
        ''' </summary>
        Public Shared Function FormatErrorMessage(ByVal ex As Exception, ByVal format As ErrorMsgFormat) As String
            Dim sbMessage As New StringBuilder
            While ex IsNot Nothing
                If sbMessage.Length > 0 Then
                    sbMessage.Append(" ---> ")
                End If
                sbMessage.Append(ex.GetType().FullName & ": " & ex.Message)
                ex = ex.InnerException
            End While
            Return sbMessage.ToString
        End Function

        Friend Shared Sub AddParameter(ByVal command As DbCommand, ByVal name As String, ByVal value As Object)
            Dim parameter As DbParameter = command.CreateParameter()
            parameter.ParameterName = name
            parameter.Value = value
            command.Parameters.Add(parameter)
        End Sub

    End Class

End Namespace
