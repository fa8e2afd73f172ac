Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization

Public Class SerializationHelper

	''' <summary>
	''' Writes data as XML to shipper.xml in the given folder. It deletes any shipper.bin there
	''' first, because Deserialize prefers the binary file whenever it exists and would otherwise
	''' ignore the XML just written.
	''' </summary>
	Public Shared Sub Serialize(ByVal data As Object, ByVal filePath As String)
		'serialize datacaches
		filePath = Path.Combine(filePath, "shipper.bin")

		If File.Exists(filePath) Then
			File.Delete(filePath)
		End If
		' Combine followed by ChangeExtension turns a folder such as C:\data into
		' C:\data\shipper.xml.
		filePath = Path.ChangeExtension(filePath, "xml")
		Dim stream As FileStream
		Try
			'make sure this will serialize in windows 98
			stream = File.Open(filePath, FileMode.Create)
			Dim serializer As New XmlSerializer(GetType(DataSet))
			serializer.Serialize(stream, data)
		Catch
			' On failure the partly written file is closed and deleted before rethrowing; stream
			' is set to Nothing so that Finally does not flush a closed stream.
			If Not stream Is Nothing Then
				stream.Close()
				stream = Nothing
			End If
			If File.Exists(filePath) Then
				Try
					File.Delete(filePath)
				Catch
				End Try
			End If
			Throw
		Finally
			If Not stream Is Nothing Then
				stream.Flush()
				stream.Close()
			End If
		End Try
	End Sub

	''' <summary>
	''' Returns the cached object from folder filePath: the encrypted binary shipper.bin when it
	''' exists and the OS version is at least 5.0, otherwise shipper.xml, otherwise Nothing.
	''' </summary>
	Public Shared Function Deserialize(ByVal filePath As String) As Object
		Dim formatter As New BinaryFormatter()
		Dim data As Object = Nothing

		'serialize datacaches
		filePath = Path.Combine(filePath, "shipper.bin")
		If Environment.OSVersion.Version.CompareTo(New Version(5, 0, 0, 0)) > -1 AndAlso File.Exists(filePath) Then
			'there is a versioning/binary serialization bug that results in our application
			'having corrupted objects after an upgrade - therefore, the solution here is
			'to ignore the versions

			formatter.Binder = New LocalDataBinder()
			Using reader As New StreamReader(filePath)
				Dim encoded As String = reader.ReadToEnd()
				If encoded.Length > 0 Then
					' The file holds Base64 text protected with the machine store; it is
					' decrypted, then decoded to bytes for the BinaryFormatter. An empty file
					' returns Nothing.
					Dim bytes() As Byte = Convert.FromBase64String(DataProtection.Decrypt(encoded, DataProtection.Store.Machine))
					If bytes.Length > 0 Then
						Dim ms As New MemoryStream(bytes)
						data = formatter.Deserialize(ms)
					Else
						data = Nothing
					End If
				End If

				Return data
			End Using
		Else
			filePath = Path.ChangeExtension(filePath, "xml")
			If File.Exists(filePath) Then
				Dim stream As FileStream
				Try
					'make sure this will serialize in windows 98
					stream = File.OpenRead(filePath)
					Dim serializer As New XmlSerializer(GetType(DataSet))
					data = serializer.Deserialize(stream)
					Return data
				Finally
					If Not stream Is Nothing Then
						stream.Close()
					End If
				End Try
			Else
				Return Nothing
			End If
		End If
	End Function

	Private Class LocalDataBinder
		Inherits SerializationBinder

		Public Overloads Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
			assemblyName = assemblyName.Split(","c)(0)
			Return Type.GetType(String.Format("{0}, {1}", typeName, assemblyName))
		End Function
	End Class


End Class
