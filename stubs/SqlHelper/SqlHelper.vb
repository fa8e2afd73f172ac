' Stand-in for SqlHelper of the data access application block (Microsoft.ApplicationBlocks.Data),
' which BVC2004's StoreDatalayer and BVC2004MissingServices call. Written from those calls alone: each
' method opens a SqlClient connection from the connection string and runs a command text or a stored
' procedure. A stored procedure called with bare values gets its parameters from the server
' (SqlCommandBuilder.DeriveParameters) and the values in their order; a value that is itself a
' parameter gives its Value.

Public NotInheritable Class SqlHelper

    Private Sub New()
    End Sub

    Public Shared Function ExecuteDataset(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As DataSet
        Using connection As New SqlConnection(connectionString)
            connection.Open()
            Using command As SqlCommand = PrepareCommand(connection, commandType, commandText, commandParameters)
                Return Fill(command)
            End Using
        End Using
    End Function

    Public Shared Function ExecuteDataset(ByVal connectionString As String, ByVal spName As String, ByVal ParamArray parameterValues() As Object) As DataSet
        Using connection As New SqlConnection(connectionString)
            connection.Open()
            Using command As SqlCommand = PrepareProcedure(connection, spName, parameterValues)
                Return Fill(command)
            End Using
        End Using
    End Function

    ''' <summary>The reader closes the connection when it is closed.</summary>
    Public Shared Function ExecuteReader(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As SqlDataReader
        Dim connection As New SqlConnection(connectionString)
        Try
            connection.Open()
            Dim command As SqlCommand = PrepareCommand(connection, commandType, commandText, commandParameters)
            Dim reader As SqlDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
            command.Parameters.Clear()
            Return reader
        Catch
            connection.Close()
            Throw
        End Try
    End Function

    Public Shared Function ExecuteScalar(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As Object
        Using connection As New SqlConnection(connectionString)
            connection.Open()
            Using command As SqlCommand = PrepareCommand(connection, commandType, commandText, commandParameters)
                Dim result As Object = command.ExecuteScalar()
                command.Parameters.Clear()
                Return result
            End Using
        End Using
    End Function

    Public Shared Function ExecuteNonQuery(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As Integer
        Using connection As New SqlConnection(connectionString)
            connection.Open()
            Using command As SqlCommand = PrepareCommand(connection, commandType, commandText, commandParameters)
                Dim rows As Integer = command.ExecuteNonQuery()
                command.Parameters.Clear()
                Return rows
            End Using
        End Using
    End Function

    Public Shared Function ExecuteNonQuery(ByVal connectionString As String, ByVal spName As String, ByVal ParamArray parameterValues() As Object) As Integer
        Using connection As New SqlConnection(connectionString)
            connection.Open()
            Using command As SqlCommand = PrepareProcedure(connection, spName, parameterValues)
                Return command.ExecuteNonQuery()
            End Using
        End Using
    End Function

    Private Shared Function PrepareCommand(ByVal connection As SqlConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal commandParameters() As SqlParameter) As SqlCommand
        Dim command As New SqlCommand(commandText, connection)
        command.CommandType = commandType
        If Not commandParameters Is Nothing Then
            For Each parameter As SqlParameter In commandParameters
                If Not parameter Is Nothing Then
                    ' A null value is sent as DBNull, as an input parameter with no value is not sent at all.
                    If parameter.Value Is Nothing AndAlso (parameter.Direction = ParameterDirection.Input OrElse parameter.Direction = ParameterDirection.InputOutput) Then
                        parameter.Value = DBNull.Value
                    End If
                    command.Parameters.Add(parameter)
                End If
            Next
        End If
        Return command
    End Function

    Private Shared Function PrepareProcedure(ByVal connection As SqlConnection, ByVal spName As String, ByVal parameterValues() As Object) As SqlCommand
        Dim command As New SqlCommand(spName, connection)
        command.CommandType = CommandType.StoredProcedure
        If parameterValues Is Nothing OrElse parameterValues.Length = 0 Then Return command
        ' This stub asks the server for the procedure's parameters on every call, whereas the
        ' application block's SqlHelper stores each derived set in SqlHelperParameterCache and
        ' asks only once per connection string and procedure.
        SqlCommandBuilder.DeriveParameters(command)
        If command.Parameters.Count > 0 AndAlso command.Parameters(0).Direction = ParameterDirection.ReturnValue Then
            command.Parameters.RemoveAt(0)
        End If
        If command.Parameters.Count <> parameterValues.Length Then
            Throw New ArgumentException("Parameter count does not match Parameter Value count.")
        End If
        For i As Integer = 0 To parameterValues.Length - 1
            Dim value As Object = parameterValues(i)
            If TypeOf value Is IDataParameter Then value = CType(value, IDataParameter).Value
            If value Is Nothing Then value = DBNull.Value
            command.Parameters(i).Value = value
        Next
        Return command
    End Function

    Private Shared Function Fill(ByVal command As SqlCommand) As DataSet
        Dim ds As New DataSet()
        Using adapter As New SqlDataAdapter(command)
            adapter.Fill(ds)
        End Using
        command.Parameters.Clear()
        Return ds
    End Function

End Class
