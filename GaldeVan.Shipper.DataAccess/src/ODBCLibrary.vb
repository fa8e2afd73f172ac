' Wraps the native ODBC driver manager and installer APIs through P/Invoke. It can list installed
' drivers, list data source names and add a user data source. Installer failures are turned into
' an ODBCLibraryException by reading the installer's first error record. Failed driver-manager
' calls throw the same exception type, carrying the ODBC return code. The enums and constants
' mirror the numeric values the native API expects, so they must not be renumbered.
Imports System
Imports System.Collections
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' ErrorCode holds either the installer's own error code or an SQL_RETURN_CODE value, depending on
''' which path threw.
''' </summary>
Public Class ODBCLibraryException
    Inherits ApplicationException

    Private _errorCode As Integer = 0

    Public ReadOnly Property ErrorCode() As Integer
        Get
            Return _errorCode
        End Get
    End Property

    Public Sub New(ByVal message As String, ByVal errorCode As Integer)
        MyBase.New(message)
        _errorCode = errorCode
    End Sub
End Class

Public Class ODBCLibrary

#Region "ODBC API declarations"
    Private Enum SQL_DIRECTION As Short
        SQL_FETCH_NEXT = 1
        SQL_FETCH_FIRST = 2
    End Enum

    ''' <summary>
    ''' Values match the native SQLRETURN codes; callers treat both SQL_SUCCESS and
    ''' SQL_SUCCESS_WITH_INFO as success.
    ''' </summary>
    Private Enum SQL_RETURN_CODE As Short
        SQL_ERROR = -1
        SQL_INVALID_HANDLE = -2
        SQL_SUCCESS = 0
        SQL_SUCCESS_WITH_INFO = 1
        SQL_STILL_EXECUTING = 2
        SQL_NEED_DATA = 99
        SQL_NO_DATA = 100
    End Enum

    Private Enum SQL_HANDLE_TYPE As Short
        SQL_HANDLE_ENV = 1
        SQL_HANDLE_DBC = 2
        SQL_HANDLE_STMT = 3
        SQL_HANDLE_DESC = 4
    End Enum

    <DllImport("ODBC32.DLL", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function SQLAllocHandle(ByVal handleType As SQL_HANDLE_TYPE, ByVal inputHandle As IntPtr, ByRef outputHandle As IntPtr) As SQL_RETURN_CODE
    End Function

    <DllImport("ODBC32.DLL", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function SQLDataSources(ByVal envHandle As IntPtr, _
    ByVal direction As SQL_DIRECTION, ByVal serverName As StringBuilder, _
    ByVal bufferLength1 As Integer, ByRef nameLength1Ptr As Integer, _
    ByVal description As StringBuilder, ByVal bufferLength2 As Integer, _
    ByRef nameLength2Ptr As Integer) As SQL_RETURN_CODE
    End Function

    <DllImport("ODBC32.DLL", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function SQLFreeHandle(ByVal handleType As SQL_HANDLE_TYPE, ByVal inputHandle As IntPtr) As SQL_RETURN_CODE
    End Function

    <DllImport("ODBC32.DLL", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function SQLSetEnvAttr(ByVal envHandle As IntPtr, ByVal attribute As Integer, _
    ByVal attrValue As IntPtr, ByVal stringLength As Integer) As SQL_RETURN_CODE
    End Function

    ''' <summary>
    ''' SQLDataSources writes into a buffer of MAX_DSN_LENGTH + 1 characters, leaving room for the
    ''' terminating null, so longer names are truncated.
    ''' </summary>
    Private Const MAX_DSN_LENGTH As Integer = 32
    Private Const SQL_ATTR_ODBC_VERSION As Integer = 200
    Private Const SQL_OV_ODBC3 As Integer = 3
#End Region

#Region "ODBCImports"
    ''' <summary>
    ''' Returns False on failure, with no error code; details must then be fetched through
    ''' SQLInstallerError.
    ''' </summary>
    <DllImport("ODBCCP32.DLL", CharSet:=CharSet.Unicode)> _
    Private Shared Function SQLConfigDataSource(ByVal hwnd As IntPtr, ByVal request As Integer, ByVal driver As String, ByVal attributes As String) As Boolean
    End Function

    Private Const ODBC_ADD_DSN As Integer = 1
    Private Const ODBC_CONFIG_DSN As Integer = 2
    Private Const ODBC_REMOVE_DSN As Integer = 3
    Private Const ODBC_ADD_SYS_DSN As Integer = 4
    Private Const ODBC_CONFIG_SYS_DSN As Integer = 5
    Private Const ODBC_REMOVE_SYS_DSN As Integer = 6
    Private Const ODBC_REMOVE_DEFAULT_DSN As Integer = 7

    ''' <summary>
    ''' The installer fills lpszBuf with null-separated driver names, and pcbBufOut reports how many
    ''' characters it wrote.
    ''' </summary>
    <DllImport("ODBCCP32.DLL", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function SQLGetInstalledDrivers( _
        <Out()> ByVal lpszBuf As Char(), _
        ByVal cbBufMax As Integer, _
        ByRef pcbBufOut As Integer) As Boolean
    End Function

    <DllImport("ODBCCP32.DLL", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SQLInstallerError( _
        ByVal iError As Integer, _
        ByRef pfErrorCode As Integer, _
        ByVal lpszErrorMsg As StringBuilder, _
        ByVal cbErrorMsgMax As Integer, _
        ByRef pcbErrorMsg As Integer) As SQL_RETURN_CODE
    End Function

#End Region

    ''' <summary>
    ''' Passing IntPtr.Zero as the window handle means no parent window is supplied to the
    ''' installer.
    ''' </summary>
    Public Shared Sub AddDataSourceName(ByVal dsn As String, ByVal driver As String, ByVal dataPath As String)
        AddDataSourceName(IntPtr.Zero, dsn, driver, dataPath)
    End Sub

    Public Shared Sub AddDataSourceName( _
        ByVal handle As IntPtr, _
        ByVal dsn As String, _
        ByVal driver As String, _
        ByVal dataPath As String)
        ' The attribute string is a series of key=value pairs, each ending in a null character.
        ' The extra null appended at the end marks the end of the list, as SQLConfigDataSource
        ' requires. With dsn "X" and path "C:\d.mdb" it becomes
        ' "DSN=X\0Description=...\0DBQ=C:\d.mdb\0\0".
        Dim options As StringBuilder = New StringBuilder
        options.AppendFormat("DSN={0}{1}", dsn, Convert.ToChar(0))
        options.AppendFormat("Description=Shipper import/export database for UPS WorldShip{0}", Convert.ToChar(0))
        options.AppendFormat("DBQ={0}{1}", dataPath, Convert.ToChar(0))
        options.Append(Convert.ToChar(0))
        ' ODBC_ADD_DSN adds a user (not system) data source; on failure HandleError always throws,
        ' so this method either succeeds or raises ODBCLibraryException.
        If Not SQLConfigDataSource(handle, ODBC_ADD_DSN, driver, options.ToString) Then
            HandleError()
        End If
    End Sub

    ''' <summary>
    ''' Always throws. It reads installer error record 1 and trims the 512-character buffer to the
    ''' reported length. If the record itself cannot be read, it throws a generic message with the
    ''' SQLInstallerError return code.
    ''' </summary>
    Private Shared Sub HandleError()
        Dim errorCode As Integer = 0
        Dim resultLength As Integer
        Dim errorMessage As StringBuilder = New StringBuilder(512)
        Dim sqlReturnCode As SQL_RETURN_CODE = SQLInstallerError(1, errorCode, errorMessage, errorMessage.Capacity, resultLength)
        If sqlReturnCode = SQL_RETURN_CODE.SQL_SUCCESS Then
            errorMessage.Length = resultLength
            Throw New ODBCLibraryException(errorMessage.ToString, errorCode)
        Else
            Throw New ODBCLibraryException("Unknown error in ODBC library.", sqlReturnCode)
        End If
    End Sub

    ''' <summary>
    ''' On any failure, including the exception HandleError raises, the catch swallows it and the
    ''' method returns Nothing instead of an array.
    ''' </summary>
    Public Shared Function GetDrivers() As String()
        Dim driverList As String()
        Dim driverInfo(511) As Char
        Dim resultLength As Integer
        Dim results As Boolean = False
        Try
            results = SQLGetInstalledDrivers(driverInfo, driverInfo.Length, resultLength)
            ' A result length of exactly one less than the buffer size is taken to mean the list
            ' may have been cut off, so the buffer grows and the call repeats, stopping before
            ' 2^30 characters.
            While results AndAlso resultLength > 0 AndAlso resultLength = driverInfo.Length - 1 AndAlso driverInfo.Length < Math.Pow(2, 30)
                ' ReDim takes an upper bound, so a 512-element buffer becomes 1025 elements.
                ReDim driverInfo(driverInfo.Length * 2)
                results = SQLGetInstalledDrivers(driverInfo, driverInfo.Length, resultLength)
            End While
            If Not results Then
                HandleError()
                Exit Try
            End If
            Dim drivers As ArrayList = New ArrayList
            Dim delimiter As Char = Convert.ToChar(0)
            Dim startIndex As Integer = 0
            Dim delimiterIndex As Integer = 0
            ' Splits the buffer on null characters, stopping before the final terminator. With
            ' "A\0B\0\0" and resultLength 5, the first search finds index 1, giving "A", and
            ' startIndex moves to 2. The second search finds index 3, giving "B", and startIndex
            ' becomes 4, which ends the loop.
            While startIndex < resultLength - 1
                delimiterIndex = Array.IndexOf(driverInfo, delimiter, startIndex, resultLength - 1 - delimiterIndex)
                drivers.Add(New String(driverInfo, startIndex, delimiterIndex - startIndex))
                startIndex = delimiterIndex + 1
            End While
            driverList = CType(drivers.ToArray(GetType(String)), String())
        Catch ex As Exception
        End Try
        Return driverList
    End Function

    ''' <summary>
    ''' Each call allocates its own environment handle and frees it in Finally. An error while
    ''' freeing throws from Finally, which would replace any exception already in flight.
    ''' </summary>
    Public Shared Function GetDataSourceNames() As String()
        Dim environment As IntPtr = IntPtr.Zero
        Dim sqlReturnCode As SQL_RETURN_CODE = SQL_RETURN_CODE.SQL_SUCCESS
        Dim serverName As StringBuilder = New StringBuilder(MAX_DSN_LENGTH + 1)
        Dim description As StringBuilder = New StringBuilder(128)
        Dim nameLength As Integer = 0
        Dim descriptionLength As Integer = 0
        Dim dataSourceNames As String()

        Try
            sqlReturnCode = SQLAllocHandle(SQL_HANDLE_TYPE.SQL_HANDLE_ENV, IntPtr.Zero, environment)
            If sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS AndAlso sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS_WITH_INFO Then
                Throw New ODBCLibraryException("Could not allocate ODBC environment handle.", sqlReturnCode)
            End If
            ' Declares ODBC 3 behaviour on the new environment before it is used for enumeration.
            sqlReturnCode = SQLSetEnvAttr(environment, SQL_ATTR_ODBC_VERSION, New IntPtr(SQL_OV_ODBC3), 0)
            If sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS AndAlso sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS_WITH_INFO Then
                Throw New ODBCLibraryException("Could not setup ODBC Environment handle.", sqlReturnCode)
            End If
            ' The first fetch may return SQL_NO_DATA when no data sources exist; the loop below is
            ' then skipped and an empty array is returned.
            sqlReturnCode = SQLDataSources(environment, SQL_DIRECTION.SQL_FETCH_FIRST, serverName, _
                serverName.Capacity, nameLength, description, description.Capacity, descriptionLength)
            If sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS AndAlso sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS_WITH_INFO AndAlso sqlReturnCode <> SQL_RETURN_CODE.SQL_NO_DATA Then
                Throw New ODBCLibraryException("Error getting ODBC data source names.", sqlReturnCode)
            End If
            Dim nameList As ArrayList = New ArrayList
            ' Each successful fetch adds the name already in serverName before asking for the next
            ' one, so the loop ends when SQL_NO_DATA comes back.
            While sqlReturnCode = SQL_RETURN_CODE.SQL_SUCCESS OrElse sqlReturnCode = SQL_RETURN_CODE.SQL_SUCCESS_WITH_INFO
                'Continue getting names until there aren't any more
                nameList.Add(serverName.ToString)
                sqlReturnCode = SQLDataSources(environment, SQL_DIRECTION.SQL_FETCH_NEXT, serverName, _
                    serverName.Capacity, nameLength, description, description.Capacity, descriptionLength)
                If sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS AndAlso sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS_WITH_INFO AndAlso sqlReturnCode <> SQL_RETURN_CODE.SQL_NO_DATA Then
                    Throw New ODBCLibraryException("Error getting ODBC data source names.", sqlReturnCode)
                End If
            End While
            dataSourceNames = CType(nameList.ToArray(GetType(String)), String())
        Finally
            ' The handle stays IntPtr.Zero if allocation failed, so only a handle that was
            ' actually allocated is freed.
            If Not environment.Equals(IntPtr.Zero) Then
                sqlReturnCode = SQLFreeHandle(SQL_HANDLE_TYPE.SQL_HANDLE_ENV, environment)
                If sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS AndAlso sqlReturnCode <> SQL_RETURN_CODE.SQL_SUCCESS_WITH_INFO Then
                    Throw New ODBCLibraryException("Could not free ODBC environment handle.", sqlReturnCode)
                End If
            End If
        End Try
        Return dataSourceNames
    End Function

End Class
