' Hands an exception to an external exception-publishing library found by reflection at run time.
' The assembly load, the type lookup and the static Publish(Exception) lookup each exit quietly
' when they find nothing. Any exception thrown along the way, including one from Publish itself,
' is swallowed.
Imports System.Reflection

'Publishes through Microsoft.ApplicationBlocks.ExceptionManagement with a
'late-bound reference, so that the assembly need not be present.
Public Class MyExceptionManager
	Public Shared Sub Publish(ByVal ex As Exception)
		Try 
			Dim exceptionAssembly As System.Reflection.Assembly
			Dim exceptionManagerType As Type
			Dim publishMethod As MethodInfo
			
			exceptionAssembly = Assembly.Load("Microsoft.ApplicationBlocks.ExceptionManagement")

			If exceptionAssembly Is Nothing Then
				Exit Sub
			End If
		
			exceptionManagerType = exceptionAssembly.GetType("Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager")
			
			If exceptionManagerType Is Nothing Then
				Exit Sub
			End If 
			
			' Only a public overload taking exactly one Exception matches.
			publishMethod = exceptionManagerType.GetMethod("Publish", _
						New Type() {GetType(Exception)})
			
			If publishMethod Is Nothing Then
				Exit Sub
			End If
			
			' A Nothing target calls it as a shared method.
			publishMethod.Invoke(Nothing, New Object() {ex})
			
		Catch
		End Try
		
	End Sub
End Class
