Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Globalization

Public Class XsltDateConverter

	''' <summary>
	''' Returns value shifted by minutes and formatted. Nothing or empty gives an empty string,
	''' since VB compares Nothing as equal to String.Empty; unparsable input gives the literal
	''' '(unable to parse date)' instead of throwing.
	''' </summary>
	Public Function GetDateTime(ByVal value As String, ByVal minutes As Integer, ByVal format As String) As String
		If value = String.Empty Then
			Return String.Empty
		End If

		' Eight characters with no '/' are read exactly as yyyyMMdd; everything else goes through
		' DateTime.Parse with the current culture.
		If value.Length = 8 AndAlso value.IndexOf(CultureInfo.InvariantCulture.DateTimeFormat.DateSeparator) = -1 Then
			Dim d As DateTime
			Try
				d = DateTime.ParseExact(value, "yyyyMMdd", CultureInfo.InvariantCulture.DateTimeFormat)
				Return d.AddMinutes(minutes).ToString(format)
			Catch
				Return "(unable to parse date)"
			End Try
		Else
			Dim out As DateTime
			Try
				out = DateTime.Parse(value)
				Return out.AddMinutes(minutes).ToString(format)
			Catch
				Return "(unable to parse date)"
			End Try
		End If
	End Function

	Public Function GetDateTime(ByVal value As String, ByVal format As String) As String
		Return Me.GetDateTime(value, 0, format)
	End Function

	Public Function GetDateTimeNow(ByVal format As String) As String
		Return DateTime.Now.ToString(format)
	End Function

End Class
