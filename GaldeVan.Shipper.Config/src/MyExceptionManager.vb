' Hands an exception to an exception-publishing library located by reflection at run time, so the
' program runs whether or not that library can be loaded.
Option Explicit On
Option Strict On

Public Class MyExceptionManager
    Public Sub New()
    End Sub

    Public Shared Sub Publish(ByVal ex As Exception)
        Try
            ' A missing assembly, type or one-Exception Publish overload makes the method return
            ' quietly, and the catch absorbs any other error, including one thrown by Publish
            ' itself, so callers never see a failure.
            Dim myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadWithPartialName("Microsoft.ApplicationBlocks.ExceptionManagement")
            If myAssembly Is Nothing Then
                Return
            End If
            Dim managerType As Type = myAssembly.GetType("Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager")
            If managerType Is Nothing Then
                Return
            End If
            Dim methodPublish As System.Reflection.MethodInfo = managerType.GetMethod("Publish", New Type() {GetType(Exception)})
            If methodPublish Is Nothing Then
                Return
            End If
            methodPublish.Invoke(Nothing, New Object() {ex})
        Catch
            ' Intentionally left blank. :-)
        End Try
    End Sub
End Class
