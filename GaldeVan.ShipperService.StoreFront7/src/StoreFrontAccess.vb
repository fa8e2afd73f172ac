#Region "Imports"

Imports System.Web
Imports System.IO
Imports System.Xml
Imports System.Threading
Imports System.Collections.Specialized
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports System.Security.Cryptography

#End Region

''' <summary>
''' Reads administrator records, their roles and role task ids from the StoreFront database through
''' OleDbHelper, and changes an administrator's stored password; every member is Shared, so callers
''' never create an instance.
''' </summary>
Public Class StoreFrontAccess

#Region "Connection String"

    ''' <summary>
    ''' Shared by all threads; GetConnectionString holds it while it reads the configuration file
    ''' and sets _connectionString.
    ''' </summary>
    Private Shared _lock As Object = New Object()
    ''' <summary>
    ''' An empty value means the configuration file has not been read yet; once it is set, it is
    ''' reused for the life of the application domain.
    ''' </summary>
    Private Shared _connectionString As String = String.Empty

    ''' <summary>
    ''' Loads the connection string on first use and every query in this class passes it to
    ''' OleDbHelper. The empty check is made outside the lock, so two first callers can both load
    ''' the file, and each stores the same value.
    ''' </summary>
    Public Shared Function ConnectionString() As String
        If _connectionString = String.Empty Then
            GetConnectionString()
        End If
        Return _connectionString
    End Function

#End Region

#Region "Public Methods And Classes"

    ''' <summary>
    ''' Returns a filled AdminUser for the first row whose Username matches, with its password
    ''' decrypted and its role and task ids attached. When no row matches, it returns a default
    ''' AdminUser (Uid -1, empty password, IsLocked True, empty role), not Nothing.
    ''' </summary>
    Public Shared Function GetAdminUser(ByVal username As String) As AdminUser
        Dim ds As DataSet = Nothing
        Try
            Dim usernameParam As New OleDbParameter("@Username", username)
            ' OleDb binds parameters by position, so the "?" takes usernameParam whatever the
            ' parameter's name is.
            ds = OleDbHelper.ExecuteDataset(ConnectionString, CommandType.Text, "SELECT * FROM Administrators WHERE Username = ?", usernameParam)
            Dim adminUser As New AdminUser

            'pull all the values and populate the return object
            If Not ds Is Nothing AndAlso ds.Tables.Count <> 0 AndAlso ds.Tables(0).Rows.Count <> 0 Then
                ' Only the first matching row is read. A DBNull in any of these columns makes
                ' Convert throw, and the Catch below wraps that error.
                With ds.Tables(0).Rows(0)
                    adminUser.IsLocked = Convert.ToBoolean(.Item("IsLocked"))
                    adminUser.IsSuperUser = Convert.ToBoolean(.Item("IsSuperUser"))
                    adminUser.Password = Convert.ToString(.Item("Password"))
                    adminUser.Uid = Convert.ToInt64(.Item("Uid"))
                    adminUser.Username = Convert.ToString(.Item("Username"))
                End With
                'decrypting admin user password
                adminUser.Password = Decrypt(adminUser.Password)
                'now pulling up role for the user
                adminUser.Role = GetAdminRole(adminUser.Uid)
            End If
            Return adminUser
        Catch ex As Exception
            ' Every failure, including a bad stored password in Decrypt or a failed role lookup,
            ' reaches the caller as this ApplicationException, with the cause as its inner
            ' exception.
            Throw New ApplicationException("Can not retrieve admin user.", ex)
        Finally
            If Not ds Is Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns, sorted, the usernames whose role holds both the Customers and the Orders task id.
    ''' Each username costs further queries through GetAdminUser, GetAdminRole and GetAdminTasks.
    ''' </summary>
    Public Shared Function GetUserNames() As String()
        Dim userNames As New ArrayList
        Dim ds As DataSet = Nothing
        Try
            ds = OleDbHelper.ExecuteDataset(ConnectionString, CommandType.Text, "SELECT UserName FROM Administrators")
            If ds.Tables.Count > 0 Then
                Dim adminUser As AdminUser
                Dim row As DataRow
                Dim userName As String
                For Each row In ds.Tables(0).Rows
                    userName = Convert.ToString(row("UserName"))
                    ' A name that no longer finds a row comes back with an empty role, so it fails
                    ' the task test and is left out.
                    adminUser = GetAdminUser(userName)

                    ' The ids are converted to Int32 because ArrayList.IndexOf compares with
                    ' Equals, and a boxed enum value never equals the boxed Int32 that
                    ' GetAdminTasks stores. Customers is 4 and Orders is 2, so a role holding the
                    ' ids {2, 4, 9} passes, and one holding only {2} does not.
                    If adminUser.Role.Tasks.IndexOf(Convert.ToInt32(Tasks.Customers)) > -1 AndAlso adminUser.Role.Tasks.IndexOf(Convert.ToInt32(Tasks.Orders)) > -1 Then
                        userNames.Add(userName)
                    End If
                Next
            End If
            userNames.Sort() 'for now getting list of usernames sorted alphabetically
            Return userNames.ToArray(GetType(String))
        Finally
            If Not ds Is Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when all three arguments are non-empty, the old password equals the
    ''' decrypted stored one, the account is not locked and the UPDATE changes exactly one row; it
    ''' returns False in every other case.
    ''' </summary>
    Public Shared Function SetPassword(ByVal username As String, ByVal oldpass As String, ByVal newpass As String) As Boolean
        If username = String.Empty OrElse oldpass = String.Empty OrElse newpass = String.Empty Then
            Return False
        End If

        ' For an unknown username the default AdminUser has an empty password, which never equals
        ' the non-empty oldpass, so the method returns False without throwing.
        Dim adminUser As AdminUser = GetAdminUser(username)

        'make sure that password match up
        If Not oldpass.Equals(adminUser.Password) Then
            Return False
        End If

        'then make sure that user's account is not locked
        If adminUser.IsLocked Then
            Return False
        End If

        'then change the password in the storefront database and return true 
        'if and only if 1 record has been updated in the database
        Dim ret As Boolean
        Try
            'encrypting new password
            Dim encryptedPassword As String = Encrypt(newpass)
            Dim uidParam As New OleDbParameter("@Uid", adminUser.Uid)
            Dim passwordParam As New OleDbParameter("@Password", encryptedPassword)
            ' The parameters are added in the order of the "?" marks, Password first and Uid
            ' second, because OleDb matches them by position and not by name. If a Uid matched two
            ' rows, the count would be 2 and the result False, even though both rows were changed.
            ret = OleDbHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "UPDATE Administrators SET Password = ? WHERE Uid = ?", passwordParam, uidParam) = 1
        Catch exOle As OleDbException
            ' Only OleDb errors are wrapped here. An exception from Encrypt reaches the caller
            ' unchanged, and one from GetAdminUser above reaches it already wrapped.
            Throw New ApplicationException(String.Format("Can not update password for {0}.", username), exOle)
        End Try

        Return ret
    End Function

#End Region

#Region "Decryption"

    ''' <summary>
    ''' Reverses Encrypt. The value is a list of decimal byte values separated by spaces: the first
    ''' 24 are the Triple DES key, the next 8 are the IV, and the rest are the ciphertext.
    ''' </summary>
    Private Shared Function Decrypt(ByVal value As String) As String
        ' Split with no arguments splits on whitespace. A non-numeric piece, or a number above
        ' 255, makes Convert.ToByte throw.
        Dim byteValues() As String = value.Split
        Dim key(23) As Byte
        Dim IV(7) As Byte
        ' The upper bound Length - 33 gives Length - 32 data bytes: a 40-number value yields 8
        ' ciphertext bytes, and exactly 32 numbers yield an empty array. Fewer than 32 numbers
        ' throws in the loops below.
        Dim data(byteValues.Length - 33) As Byte

        Dim j As Int32
        For j = 0 To 23
            key(j) = Convert.ToByte(byteValues(j))
        Next j

        Dim k As Int32
        For k = 24 To 31
            IV(k - 24) = Convert.ToByte(byteValues(k))
        Next k

        Dim i As Int32
        For i = 32 To byteValues.Length - 1
            data(i - 32) = Convert.ToByte(byteValues(i))
        Next i

        Dim tdsp As New TripleDESCryptoServiceProvider
        tdsp.Key = key
        tdsp.IV = IV

        ' The key and IV taken from the value are passed explicitly, so the decryptor uses the
        ' ones saved with that value.
        Dim ict As ICryptoTransform = tdsp.CreateDecryptor(key, IV)

        Dim ms As New MemoryStream()
        Dim cs As New CryptoStream(ms, ict, CryptoStreamMode.Write)

        Try
            cs.Write(data, 0, data.Length)
            ' FlushFinalBlock removes the padding. If the key, IV or data do not fit together, it
            ' throws a CryptographicException.
            cs.FlushFinalBlock()
            Return System.Text.Encoding.UTF8.GetString(ms.ToArray)
        Finally
            ' Both streams are released even when decryption fails.
            ms.Close()
            cs.Clear()
        End Try
    End Function

#End Region

#Region "Encryption"

    ''' <summary>
    ''' A new TripleDESCryptoServiceProvider makes a random key and IV on each call, so the same
    ''' password gives different text each time, and the key and IV are written out with the result
    ''' so that Decrypt can read them back.
    ''' </summary>
    Private Shared Function Encrypt(ByVal value As String) As String
        Dim data() As Byte = System.Text.Encoding.UTF8.GetBytes(value)

        Dim tdsp As New TripleDESCryptoServiceProvider
        Dim ict As ICryptoTransform = tdsp.CreateEncryptor()

        Dim ms As New MemoryStream()
        Dim cs As New CryptoStream(ms, ict, CryptoStreamMode.Write)

        Try
            cs.Write(data, 0, data.Length)
            cs.FlushFinalBlock()
            Dim encryptedValue() As Byte = ms.ToArray()

            'converting result to the string
            Dim sb As New StringBuilder
            Dim i As Int32
            ' The default Triple DES key is 24 bytes and the IV 8 bytes, the same split Decrypt
            ' expects. A 5-character ASCII password is 5 UTF-8 bytes, padded to one 8-byte block,
            ' so the output holds 24 + 8 + 8 = 40 numbers.
            For i = 0 To tdsp.Key.GetUpperBound(0)
                sb.AppendFormat("{0} ", tdsp.Key(i))
            Next i

            Dim j As Int32
            For j = 0 To tdsp.IV.GetUpperBound(0)
                sb.AppendFormat("{0} ", tdsp.IV(j))
            Next j

            Dim k As Int32
            For k = 0 To encryptedValue.GetUpperBound(0)
                sb.AppendFormat("{0} ", encryptedValue(k))
            Next k

            ' Trim removes the space that follows the last number.
            Return sb.ToString.Trim
        Finally
            ms.Close()
            cs.Clear()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' These values are compared with the TaskId values read from RoleTasks.
    ''' </summary>
    Public Enum Tasks
        Orders = 2
        Customers = 4
        ManageAdministrators = 9
    End Enum

#Region "Private Methods"

    ''' <summary>
    ''' Returns the role joined to the administrator with this Uid, with its task ids filled in.
    ''' When no row matches, it returns an empty AdminRole whose Tasks list is empty.
    ''' </summary>
    Private Shared Function GetAdminRole(ByVal uid As Int64) As AdminRole
        Dim ds As DataSet = Nothing
        Try
            Dim uidParam As New OleDbParameter("@Uid", uid)
            ds = OleDbHelper.ExecuteDataset(ConnectionString, CommandType.Text, "SELECT * FROM UserRoles r INNER JOIN Administrators a ON a.RoleID = r.Uid WHERE a.Uid = ?", uidParam)
            Dim role As New AdminRole

            'now pulling role's values and assigning them to the role object
            If Not ds Is Nothing AndAlso ds.Tables.Count <> 0 AndAlso ds.Tables(0).Rows.Count <> 0 Then
                With ds.Tables(0).Rows(0)
                    role.IsSuperRole = Convert.ToBoolean(.Item("IsSuper"))
                    role.Name = Convert.ToString(.Item("Name"))
                    role.Uid = Convert.ToInt64(.Item("Uid"))
                End With
                'Role Tasks
                role.Tasks.AddRange(GetAdminTasks(role.Uid))
            End If
            Return role
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve admin roles.", ex)
        Finally
            If Not ds Is Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the TaskId of every RoleTasks row for the role as a boxed Int32, or an empty list
    ''' when there are none.
    ''' </summary>
    Private Shared Function GetAdminTasks(ByVal roleId As Int64) As ArrayList
        Dim ds As DataSet = Nothing
        Try
            Dim roleIdParam As New OleDbParameter("@RoleId", roleId)
            ds = OleDbHelper.ExecuteDataset(ConnectionString, CommandType.Text, "SELECT * FROM RoleTasks WHERE RoleId = ?", roleIdParam)
            Dim tasks As New ArrayList

            'now pulling tasks values and assigning them to the tasks object
            If Not ds Is Nothing AndAlso ds.Tables.Count <> 0 AndAlso ds.Tables(0).Rows.Count <> 0 Then
                Dim row As DataRow
                For Each row In ds.Tables(0).Rows
                    ' Int32 is stored on purpose, because GetUserNames searches this list with
                    ' Int32 values.
                    tasks.Add(Convert.ToInt32(row("TaskId")))
                Next
            End If
            Return tasks
        Catch ex As Exception
            Throw New ApplicationException("Can not retrieve role tasks.", ex)
        Finally
            If Not ds Is Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fills _connectionString from the StoreFrontConfiguration entry of the application's
    ''' configuration file, and throws when no web request context is present.
    ''' </summary>
    Private Shared Sub GetConnectionString()
        If HttpContext.Current Is Nothing Then
            Throw New ApplicationException("Can retrieve current web context.")
        End If

        SyncLock _lock
            Try
                Dim doc As New XmlDocument()
                ' With no resolver set, loading the file does not fetch external DTDs or entities.
                doc.XmlResolver = Nothing
                ' The configuration file is parsed as plain XML, so this custom section needs no
                ' configuration section handler.
                doc.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
                Dim node As XmlNode = doc.SelectSingleNode("//StoreFrontConfiguration/add[@key='StoreFront.DataAccess.ConnectionString']")

                If node Is Nothing Then
                    Throw New ApplicationException("Can not find StoreFront connection string.")
                End If

                ' Each "[MapPath]" in the value becomes the folder of the configuration file with
                ' a trailing separator, so a data file named after "[MapPath]" resolves next to
                ' that file.
                _connectionString = node.Attributes("value").Value.Replace("[MapPath]", System.IO.Path.GetDirectoryName(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile) + Path.DirectorySeparatorChar)
            Catch ex As Exception
                ' This also wraps the "Can not find" exception thrown above, so a missing key
                ' reaches callers with the parse message and its cause as the inner exception.
                Throw New ApplicationException("Can not parse web.config", ex)
            End Try
        End SyncLock
    End Sub

#End Region

#Region "Additional classes, might need to go outside this class"

    ''' <summary>
    ''' Holds one administrator record as GetAdminUser fills it in, with the password already
    ''' decrypted.
    ''' </summary>
    Public Class AdminUser

#Region "Private Fields"

        ''' <summary>
        ''' -1 marks a user that was not loaded from the database.
        ''' </summary>
        Private _uid As Int64 = -1
        Private _username As String = String.Empty
        Private _password As String = String.Empty
        Private _isSuperUser As Boolean = False
        ''' <summary>
        ''' Defaults to locked, so a user that was not found is refused by SetPassword's lock check.
        ''' </summary>
        Private _isLocked As Boolean = True
        ''' <summary>
        ''' Never Nothing by default, so GetUserNames can read Role.Tasks even for a user that was
        ''' not found.
        ''' </summary>
        Private _role As New AdminRole

#End Region

#Region "Public Properties"

        Public Property IsLocked() As Boolean
            Get
                Return _isLocked
            End Get
            Set(ByVal Value As Boolean)
                _isLocked = Value
            End Set
        End Property

        Public Property IsSuperUser() As Boolean
            Get
                Return _isSuperUser
            End Get
            Set(ByVal Value As Boolean)
                _isSuperUser = Value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return _password
            End Get
            Set(ByVal Value As String)
                _password = Value
            End Set
        End Property

        Public Property Role() As AdminRole
            Get
                Return _role
            End Get
            Set(ByVal Value As AdminRole)
                _role = Value
            End Set
        End Property

        Public Property Uid() As Int64
            Get
                Return _uid
            End Get
            Set(ByVal Value As Int64)
                _uid = Value
            End Set
        End Property

        Public Property Username() As String
            Get
                Return _username
            End Get
            Set(ByVal Value As String)
                _username = Value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Holds a role row and the task ids that GetAdminTasks read for it.
    ''' </summary>
    Public Class AdminRole

#Region "Private fields"

        Private _uid As Int64 = -1
        Private _name As String = String.Empty
        Private _isSuperRole As Boolean = False
        ''' <summary>
        ''' Holds boxed Int32 task ids.
        ''' </summary>
        Private _tasks As New ArrayList

#End Region

#Region "Public Properties"

        Public Property IsSuperRole() As Boolean
            Get
                Return _isSuperRole
            End Get
            Set(ByVal Value As Boolean)
                _isSuperRole = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
            End Set
        End Property

        ''' <summary>
        ''' Read-only, but the list it returns can be changed; GetAdminRole fills it with AddRange.
        ''' </summary>
        Public ReadOnly Property Tasks() As ArrayList
            Get
                Return _tasks
            End Get
        End Property

        Public Property Uid() As Int64
            Get
                Return _uid
            End Get
            Set(ByVal Value As Int64)
                _uid = Value
            End Set
        End Property

#End Region

    End Class


#End Region

End Class
