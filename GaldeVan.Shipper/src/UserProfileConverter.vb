Imports System.IO
Imports System.Windows.Forms
Imports System.Security.Cryptography

''' <summary>
''' Returns well-known folder paths with every primary directory separator replaced by the alternate
''' one; on Windows, C:\Users\a\Documents becomes C:/Users/a/Documents. The methods are instance
''' members and keep no state.
''' </summary>
Public Class UserProfileConverter

	Public Function GetApplicationData() As String
		Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).Replace(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
	End Function

	Public Function GetApplicationPath() As String
		Return Application.StartupPath.Replace(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
	End Function

	Public Function GetMyDocuments() As String
		Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments).Replace(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
	End Function


End Class
