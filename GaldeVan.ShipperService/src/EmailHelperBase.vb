' Sends a shipment notification email and picks the sender at run time. The Object-based SendEmail
' unpacks a shipment ID, a paid flag and a working directory. It then tries to load the
' IEmailHelper named in the EmailHelperType setting by reflection. When that yields nothing, the
' subclass's own two-argument SendEmail handles the shipment.
Imports System.Configuration
Imports System.Reflection
Imports System.IO

Public MustInherit Class EmailHelperBase
    Implements IEmailHelper

    Public Sub SendEmail(ByVal state As Object)

        'Only want enough arguments to identify shipment
        ' and payment status
        If state Is Nothing Then Exit Sub
        ' state must be an Object array of at least three items in this order; any other shape
        ' throws on these casts.
        Dim shipmentID As String = CStr(CType(state,Object())(0))
        Dim paid As Boolean = CBool(CType(state,Object())(1))
        Dim cwd As String = CStr(CType(state,Object())(2))

        ' Don't send mail when can't create order in 
        ' order to allow bad address alerts.
        If shipmentID = String.Empty Then Exit Sub

        ' The current directory belongs to the whole process, so this change is seen by every
        ' thread.
        Directory.SetCurrentDirectory(cwd)

        Dim ehType As String = ConfigurationSettings.AppSettings("EmailHelperType")
        Dim emailHelper As IEmailHelper = Nothing

        If ehType <> String.Empty Then
	        Try
	            ' The setting is read as "ClassName, AssemblyName". A missing comma, a failed load
	            ' or a type that isn't an IEmailHelper throws and is swallowed, and so does a
	            ' class that isn't found. Each of these leaves emailHelper Nothing.
	            Dim className As String = ehType.Split(","c)(0).Trim()
	            Dim assemblyName As String = ehType.Split(","c)(1).Trim()
	            Dim assem As System.Reflection.Assembly = _
	            System.Reflection.Assembly.Load(assemblyName)

	            emailHelper = CType(assem.CreateInstance(className, True),  _
	            IEmailHelper)
	        Catch
	        End Try
    	End If

        If emailHelper Is Nothing Then
            SendEmail(shipmentID, paid)
        Else
            emailHelper.SendEmail(shipmentID, paid)
        End If

    End Sub

    Public MustOverride Sub SendEmail(ByVal shipmentID As String, _
 ByVal [void] As Boolean) Implements IEmailHelper.SendEmail

End Class
