Imports System.Reflection

''' <summary>
''' Passes exceptions to the Exception Management Application Block, found by name at run time, so
''' this assembly needs no reference to it.
''' </summary>
Public Class MyExceptionManager

	Public Shared Sub Publish(ByVal ex As Exception)
		Try
			Dim exceptionAssembly As System.Reflection.Assembly
			Dim exceptionManagerType As System.Type
			Dim publishMethod As MethodInfo
			Dim parms(0) As Object

			' Stops in an attached debugger before publishing.
			If Debugger.IsAttached Then Debugger.Break()

			' Assembly.Load throws when the assembly is absent; the bare Catch swallows that, so
			' Publish never throws to its caller.
			exceptionAssembly = [Assembly].Load("Microsoft.ApplicationBlocks.ExceptionManagement")
			If (exceptionAssembly Is Nothing) Then
				Exit Sub
			End If
			exceptionManagerType = exceptionAssembly.GetType("Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager")
			If (exceptionManagerType Is Nothing) Then
				Exit Sub
			End If
               publishMethod = exceptionManagerType.GetMethod("Publish", New Type() {GetType(Exception)})

			If (publishMethod Is Nothing) Then
				Exit Sub
			End If

			parms(0) = ex

               publishMethod.Invoke(Nothing, parms)
           Catch
               ' do nothing
           End Try

	End Sub
End Class
