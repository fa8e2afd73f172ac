Imports System.Reflection

Public Class MyExceptionManager

	Public Shared Sub Publish(ByVal ex As Exception)
		Try
			Dim a As System.Reflection.Assembly
			Dim t As System.Type
			Dim mi As MethodInfo
			Dim parms(0) As Object

			If Debugger.IsAttached Then Debugger.Break()

			a = [Assembly].Load("Microsoft.ApplicationBlocks.ExceptionManagement")
			If (a Is Nothing) Then
				Exit Sub
			End If
			t = a.GetType("Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager")
			If (t Is Nothing) Then
				Exit Sub
			End If
               mi = t.GetMethod("Publish", New Type() {GetType(Exception)})

			If (mi Is Nothing) Then
				Exit Sub
			End If

			parms(0) = ex

               mi.Invoke(Nothing, parms)
           Catch
               ' do nothing
           End Try

	End Sub
End Class
