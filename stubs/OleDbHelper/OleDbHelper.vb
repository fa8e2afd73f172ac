' Stand-in for OleDbHelper, the OLE DB twin of the data access block's SqlHelper, which the
' StoreFront adapters (StoreFront7 and StoreFront) call. Written from those calls alone: each method runs a command
' text (positional ? parameters in the order given) on a connection made from a connection string,
' on an open connection, or inside a transaction. Mono has no OLE DB provider: there these calls fail
' when the connection opens.

Public NotInheritable Class OleDbHelper

    Private Sub New()
    End Sub

    Public Shared Function ExecuteDataset(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As DataSet
        Using connection As New OleDbConnection(connectionString)
            connection.Open()
            Return ExecuteDataset(connection, commandType, commandText, commandParameters)
        End Using
    End Function

    Public Shared Function ExecuteDataset(ByVal connection As OleDbConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As DataSet
        Return Fill(PrepareCommand(connection, Nothing, commandType, commandText, commandParameters))
    End Function

    Public Shared Function ExecuteDataset(ByVal transaction As OleDbTransaction, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As DataSet
        Return Fill(PrepareCommand(transaction.Connection, transaction, commandType, commandText, commandParameters))
    End Function

    Public Shared Function ExecuteScalar(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As Object
        Using connection As New OleDbConnection(connectionString)
            connection.Open()
            Return ExecuteScalar(connection, commandType, commandText, commandParameters)
        End Using
    End Function

    Public Shared Function ExecuteScalar(ByVal connection As OleDbConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As Object
        Return Scalar(PrepareCommand(connection, Nothing, commandType, commandText, commandParameters))
    End Function

    Public Shared Function ExecuteScalar(ByVal transaction As OleDbTransaction, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As Object
        Return Scalar(PrepareCommand(transaction.Connection, transaction, commandType, commandText, commandParameters))
    End Function

    Public Shared Function ExecuteNonQuery(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As Integer
        Using connection As New OleDbConnection(connectionString)
            connection.Open()
            Return ExecuteNonQuery(connection, commandType, commandText, commandParameters)
        End Using
    End Function

    Public Shared Function ExecuteNonQuery(ByVal connection As OleDbConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As Integer
        Return NonQuery(PrepareCommand(connection, Nothing, commandType, commandText, commandParameters))
    End Function

    Public Shared Function ExecuteNonQuery(ByVal transaction As OleDbTransaction, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As OleDbParameter) As Integer
        Return NonQuery(PrepareCommand(transaction.Connection, transaction, commandType, commandText, commandParameters))
    End Function

    ''' <summary>
    ''' Unlike the data access block's SqlHelper, which opens a closed connection here and closes it
    ''' again after the run, this stub never opens one. ExecuteScalar and ExecuteNonQuery therefore
    ''' throw InvalidOperationException on a closed connection, while ExecuteDataset still works
    ''' because the data adapter's Fill opens and closes the connection itself. It also omits
    ''' SqlHelper's ArgumentNullException check for a null connection or command text.
    ''' </summary>
    Private Shared Function PrepareCommand(ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction, ByVal commandType As CommandType, ByVal commandText As String, ByVal commandParameters() As OleDbParameter) As OleDbCommand
        Dim command As New OleDbCommand(commandText, connection)
        command.CommandType = commandType
        If Not transaction Is Nothing Then command.Transaction = transaction
        If Not commandParameters Is Nothing Then
            For Each parameter As OleDbParameter In commandParameters
                If Not parameter Is Nothing Then
                    If parameter.Value Is Nothing AndAlso (parameter.Direction = ParameterDirection.Input OrElse parameter.Direction = ParameterDirection.InputOutput) Then
                        parameter.Value = DBNull.Value
                    End If
                    command.Parameters.Add(parameter)
                End If
            Next
        End If
        Return command
    End Function

    ' The parameters are taken off the command after each run (also when it fails), so a caller may hand the same
    ' parameter object to the next command (as the adapters do in their loops).
    Private Shared Function Fill(ByVal command As OleDbCommand) As DataSet
        Try
            Dim ds As New DataSet()
            Using adapter As New OleDbDataAdapter(command)
                adapter.Fill(ds)
            End Using
            Return ds
        Finally
            command.Parameters.Clear()
            command.Dispose()
        End Try
    End Function

    Private Shared Function Scalar(ByVal command As OleDbCommand) As Object
        Try
            Return command.ExecuteScalar()
        Finally
            command.Parameters.Clear()
            command.Dispose()
        End Try
    End Function

    Private Shared Function NonQuery(ByVal command As OleDbCommand) As Integer
        Try
            Return command.ExecuteNonQuery()
        Finally
            command.Parameters.Clear()
            command.Dispose()
        End Try
    End Function

End Class
