Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Specialized
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports System.Xml
Imports System.Web

''' <summary>
''' Reads the store's OleDb database for the service: the admin address, customer names and password
''' checks and changes. The connection string is read once from the configuration file and then
''' kept.
''' </summary>
Public Class StoreFrontAccess
	Private Shared _lock As New Object()
	''' <summary>
	''' Empty means not yet read; once GetConnectionString succeeds, the value stays for the life of
	''' the AppDomain.
	''' </summary>
	Private Shared _connectionString As String = String.Empty

#Region "Member Access"
	Public Shared Function ConnectionString() As String
		If (_connectionString = String.Empty) Then
			GetConnectionString()
		End If
		Return _connectionString
	End Function

#End Region

#Region "Public Functions"

#Region "Administration"
	Public Shared Function GetPrimaryEmail() As String
		Try
			' Reads the first row's PrimaryEmail from the Admin table; any failure is rethrown
			' wrapped with the original as inner exception.
			Return CType(OleDbHelper.ExecuteScalar(ConnectionString, CommandType.Text, "select PrimaryEmail from Admin"), String)
		Catch ex As System.Exception
			Throw New ApplicationException("Can not read primary email address.", ex)
		End Try
	End Function

	''' <summary>
	''' Returns the distinct customer emails, sorted, without Nothing or empty values; an empty
	''' array when there are none.
	''' </summary>
	Public Shared Function GetUserNames() As String()
		Dim ds As DataSet = Nothing
		Dim resultList As New System.Collections.ArrayList
		Dim row As DataRow
		Dim uname As String

		Try
			ds = OleDbHelper.ExecuteDataset(ConnectionString, _
				CommandType.Text, "SELECT DISTINCT Email FROM Customers")

			If ds.Tables.Count > 0 Then
				For Each row In ds.Tables(0).Rows
					' DataRow column lookup ignores case, so EMail finds the Email column of the
					' query.
					If Not row.IsNull("EMail") Then
						uname = row("EMail").ToString()
						If (uname <> String.Empty) Then
							resultList.Add(uname)
						End If
					End If
				Next
			End If

			' ArrayList.Sort uses the default string comparer, which is culture-sensitive.
			resultList.Sort()
			Return CType(resultList.ToArray(GetType(String)), String())

		Finally
			' The dataset is disposed whether the query succeeds or throws.
			If ds Is Nothing Then
			Else
				ds.Dispose()
				ds = Nothing
			End If
		End Try
	End Function

#End Region

#Region "Logon/Password"

	''' <summary>
	''' Returns the affected row count; 0 means no customer matched that email with that old
	''' password, so nothing changed.
	''' </summary>
	Public Shared Function SetPassword(ByVal username As String, ByVal oldpass As String, ByVal newpass As String) As Integer
		Dim retvalue As Integer
		Try
			Dim usernameParam As OleDbParameter = New OleDbParameter("", username)
			Dim oldPassParam As OleDbParameter = New OleDbParameter("", oldpass)
			Dim newPassParam As OleDbParameter = New OleDbParameter("", newpass)
			' OleDb parameters are positional, so they are passed in the order of the question
			' marks: new password, email, old password.
			retvalue = OleDbHelper.ExecuteNonQuery( _
				 ConnectionString _
				, CommandType.Text _
				, "update Customers set Pass = ? where EMail = ? and Pass = ?" _
				, newPassParam _
				, usernameParam _
				, oldPassParam _
			)
		Catch ex As OleDbException
			Throw New ApplicationException( _
				String.Format( _
					"Can not update password for {0}." _
					, username _
				) _
				, ex _
			)
		End Try
		Return retvalue
	End Function

	'check for Username/Password combination
	Public Shared Function GetPassword(ByVal username As String, ByVal password As String) As String
		Try
			Dim usernameParam As OleDbParameter = New OleDbParameter("", username)
			Dim passwordParam As OleDbParameter = New OleDbParameter("", password)
			Return CType(OleDbHelper.ExecuteScalar( _
				 ConnectionString _
				, CommandType.Text _
				, "select Pass from Customers where EMail = ? and Pass = ?" _
				, usernameParam _
				, passwordParam _
				), String _
			)
		Catch ex As System.Exception
			Throw New ApplicationException( _
				String.Format( _
					"Can not check password for {0}." _
					, username _
				) _
				, ex _
			)
		End Try
	End Function

#End Region

#End Region 'Public Functions

#Region "Support Functions"

	Private Shared Sub GetConnectionString()
		' The context is checked before the lock; without a current web request this throws at
		' once.
		If (HttpContext.Current Is Nothing) Then
			Throw New ApplicationException("Can retrieve current web context.")
		End If
		SyncLock _lock
			Try
				Dim xmlDoc As XmlDocument = New XmlDocument
				' The file read is the AppDomain's own configuration file, not a separate settings
				' file.
				xmlDoc.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
				Dim xmlNode As XmlNode = xmlDoc.SelectSingleNode("//StoreFrontConfiguration/add[@key='StoreFront.DataAccess.ConnectionString']")
				If Not (xmlNode Is Nothing) Then
					' Example: a value of Data Source=[MapPath]store.mdb, with the configuration
					' file in C:\site, gives Data Source=C:\site\store.mdb.
					_connectionString = xmlNode.Attributes("value").Value.Replace("[MapPath]", _
					 Path.GetDirectoryName(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile) & Path.DirectorySeparatorChar)
				Else
					Throw New ApplicationException("Can not find StoreFront connection string.")
				End If

			Catch e As Exception
				' Every failure in the block, including the missing-key exception above, comes out
				' as this parse error, with the first error as inner exception.
				Throw New ApplicationException("Can not parse web.config", e)
			End Try
		End SyncLock
	End Sub

#End Region 'Support Functions

End Class
