Imports System.Collections.Specialized
Imports System.Reflection
Imports System.Security.Permissions
Imports System.Windows.Forms

Public Class MyExceptionManager

	''' <summary>
	''' Publishes through the Exception Management Application Block, found by reflection at run
	''' time. Any failure is swallowed, so publishing never throws: a missing assembly, type or
	''' method, or an exception from the publisher itself.
	''' </summary>
	Public Shared Sub Publish(ByVal ex As Exception, ByVal owner As IWin32Window)
		Try
			'load the assembly
			Dim asm As [Assembly] = _
				 Assembly.LoadWithPartialName("Microsoft.ApplicationBlocks.ExceptionManagement")
			If asm Is Nothing Then
				Exit Sub
			End If

			'get the assembly type
			Dim typ As Type = _
				asm.GetType("Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager")
			If typ Is Nothing Then
				Exit Sub
			End If

			Dim values As NameValueCollection = New NameValueCollection
			If Not owner Is Nothing Then
				' The owner window's handle is passed as text, together with the licence values
				' when a licence exists.
				values.Add("IWin32Window", owner.Handle.ToString)
			End If
			If Not Product.Shipper.License Is Nothing Then
				values.Add(Product.Shipper.License.Values)
			End If
			Dim mi As MethodInfo = typ.GetMethod("Publish", _
				New Type() {GetType(System.Exception), GetType(System.Collections.Specialized.NameValueCollection)})
			If Not mi Is Nothing Then
				mi.Invoke(Nothing, New Object() {ex, values})
			End If
		Catch
		End Try
	End Sub

	Public Shared Sub Publish(ByVal ex As Exception)
		Publish(ex, Nothing)
	End Sub
End Class
