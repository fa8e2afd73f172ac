''' <summary>
''' Wraps the ActiveX WebBrowser control and registers itself as the browser's OLE client site, so
''' the browser calls back into the IDocHostUIHandler and IDocHostShowUI members here. Through those
''' callbacks it replaces the browser's context menu with an assigned toolbar popup menu, swallows
''' Ctrl+N and Ctrl+P, and lets the browser show its own alert boxes. During navigation,
''' BeforeNavigate2 tracks a local .tmp file being displayed and deletes it once the browser moves
''' elsewhere, and it hands local .xsl files to the shell. Print temporarily blanks the Internet
''' Explorer page header and footer in the registry. DocumentComplete is re-raised to subscribers on
''' their own UI threads.
''' </summary>
Public Class MyWebBrowser
    Implements IOleClientSite, IOleDocumentSite, IDocHostUIHandler, IDocHostShowUI

    Public Event DocumentComplete(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' A subscriber that is a Control with a created handle gets the event posted asynchronously by
    ''' BeginInvoke to the thread that owns it. Other subscribers, and controls without a handle
    ''' yet, are called synchronously on the current thread. An exception from a synchronous handler
    ''' is published and not rethrown, and it ends the loop, so later handlers in the list are not
    ''' called.
    ''' </summary>
    Protected Sub OnDocumentComplete()
        Try
            'Raise the DocumentComplete event
            If _
                Not (DocumentCompleteEvent Is Nothing) Then

                Dim e As EventArgs = EventArgs.Empty
                For Each d As DocumentCompleteEventHandler In DocumentCompleteEvent.GetInvocationList()
                    'Raise DocumentComplete event on the thread which created the control
                    If TypeOf d.Target Is Control Then
                        Dim obj As Control = DirectCast(d.Target, Control)
                        If obj.IsHandleCreated Then
                            DirectCast(d.Target, Control).BeginInvoke(d, New Object() {Me, e})
                        Else
                            d.Invoke(Me, e)
                        End If
                    Else
                        d.Invoke(Me, e)
                    End If
                Next
            End If

        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Hooking this instance in as the OCX's client site is what makes the browser call the
        ' host-UI members below; if GetOcx returns Nothing, the hook is skipped.
        Dim objOcx As Object = AxWebBrowser1.GetOcx()

        If objOcx IsNot Nothing Then
            Dim clientSite As IOleObject = DirectCast(objOcx, IOleObject)
            clientSite.SetClientSite(Me)
        End If

        ' Loads an empty page so a document exists at once; IsPrintEnabled and ViewSource act only
        ' when Document is set.
        AxWebBrowser1.Navigate("about:blank")
    End Sub

#Region " IOleClientSite Membernemen "
    ''' <summary>
    ''' HRESULTs returned to the browser: S_OK means the host handled the call, S_FALSE asks the
    ''' browser for its default handling.
    ''' </summary>
    Private Const S_OK As Integer = 0
    Private Const S_FALSE As Integer = 1
    Private Const WM_KEYDOWN = &H100

    Public Sub GetContainer(ByRef ppContainer As Object) Implements IOleClientSite.GetContainer
        ppContainer = Me
    End Sub

    Public Sub GetMoniker(ByVal dwAssign As Integer, ByVal dwWhichMoniker As Integer, ByRef ppmk As Object) Implements IOleClientSite.GetMoniker

    End Sub

    Public Sub OnShowWindow(ByVal fShow As Boolean) Implements IOleClientSite.OnShowWindow

    End Sub

    Public Sub RequestNewObjectLayout() Implements IOleClientSite.RequestNewObjectLayout

    End Sub

    Public Sub SaveObject() Implements IOleClientSite.SaveObject

    End Sub

    Public Sub ShowObject() Implements IOleClientSite.ShowObject

    End Sub


#End Region

#Region " IOleDocumentSite"
    Public Sub ActivateMe(ByRef pViewToActivate As Object) Implements IOleDocumentSite.ActivateMe

    End Sub
#End Region

#Region " IDocHostUIHandler "
    Public Sub EnableModeless(ByVal fEnable As Integer) Implements IDocHostUIHandler.EnableModeless

    End Sub

    ''' <summary>
    ''' Returning Nothing keeps the browser's own data object for clipboard and drag operations.
    ''' </summary>
    Public Function FilterDataObject(ByVal pDO As System.Windows.Forms.IDataObject) As System.Windows.Forms.IDataObject Implements IDocHostUIHandler.FilterDataObject
        Return Nothing
    End Function
#End Region

#Region " IDocHostUIHandler Membernemen "
    ''' <summary>
    ''' Command group passed with a CommandTarget ID to the document's IOleCommandTarget.Exec in
    ''' ViewSource.
    ''' </summary>
    Private CMDGUID As Guid = New Guid("ED016940-BD5B-11CF-BA4E-00C04FD70816")

    Public Function GetDropTarget(ByRef pDropTarget As Object) As Object Implements IDocHostUIHandler.GetDropTarget
        ' Returns the drop target that was passed in, unchanged.
        Return pDropTarget
    End Function

    Public Function GetExternal() As Object Implements IDocHostUIHandler.GetExternal
        Return Nothing
    End Function

    Public Sub GetHostInfo(ByRef pInfo As DOCHOSTUIINFO) Implements IDocHostUIHandler.GetHostInfo

    End Sub

    Public Sub GetOptionKeyPath(ByRef pchKey As String, ByVal dw As Integer) Implements IDocHostUIHandler.GetOptionKeyPath

    End Sub


    Public Sub HideUI() Implements IDocHostUIHandler.HideUI

    End Sub

    Public Sub OnDocWindowActivate(ByVal fActivate As Integer) Implements IDocHostUIHandler.OnDocWindowActivate

    End Sub

    Public Sub OnFrameWindowActivate(ByVal fActivate As Integer) Implements IDocHostUIHandler.OnFrameWindowActivate

    End Sub

    Public Sub ResizeBorder(ByRef prcBorder As tagRECT, ByVal pUIWindow As Integer, ByVal fFrameWindow As Integer) Implements IDocHostUIHandler.ResizeBorder

    End Sub

    ''' <summary>
    ''' Popup menu shown in place of the browser's built-in context menu; it is assigned through
    ''' UltraContextMenu.
    ''' </summary>
    Private _contextMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool

    ''' <summary>
    ''' Always returns S_OK, so the browser's own menu never appears, and with no popup menu
    ''' assigned a right-click shows nothing. The browser's point is passed to ShowPopup without
    ''' conversion.
    ''' </summary>
    Public Function ShowContextMenu(ByVal dwID As Integer, ByRef ppt As tagPOINT, ByVal pcmdtReserved As Object, ByVal pdispReserved As Object) As Integer Implements IDocHostUIHandler.ShowContextMenu
        If Not _contextMenu Is Nothing Then
            Dim point As New System.Drawing.Point(ppt.x, ppt.y)
            _contextMenu.ShowPopup(point)
        End If
        Return S_OK
    End Function

    Public Sub ShowUI(ByVal dwID As Integer, ByRef pActiveObject As Object, ByRef pCommandTarget As Object, ByRef pFrame As Object, ByRef pDoc As Object) Implements IDocHostUIHandler.ShowUI

    End Sub


    ''' <summary>
    ''' Only a WM_KEYDOWN while Ctrl is held is examined. The low byte of wParam is the virtual-key
    ''' code, which for letters equals the uppercase character code, so 78 ('N') and 80 ('P') match
    ''' Ctrl+N and Ctrl+P whether or not Shift is down. S_OK marks these as handled so the browser
    ''' takes no action; every other key returns S_FALSE.
    ''' </summary>
    Public Function TranslateAccelerator(ByRef lpMsg As tagMSG, ByRef pguidCmdGroup As System.Guid, ByVal nCmdID As Integer) As Integer Implements IDocHostUIHandler.TranslateAccelerator
        If lpMsg.message <> WM_KEYDOWN Then
            Return S_FALSE
        End If

        If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then
            Return S_FALSE
        End If

        If (lpMsg.wParam.ToInt64() And &HFF) = Convert.ToInt32("N"c) Then
            'disable CTRL+N in the browser
            Return S_OK 'we have translated the message
        End If
        If (lpMsg.wParam.ToInt64() And &HFF) = Convert.ToInt32("P"c) Then
            'disable CTRL+P in the browser
            Return S_OK 'we have translated the message
        End If
        Return S_FALSE
    End Function

    Public Function TranslateUrl(ByVal dwTranslate As Integer, ByVal pchURLIn As String, ByRef ppchURLOut As String) As Integer Implements IDocHostUIHandler.TranslateUrl
        Return S_FALSE 'leave it as is
    End Function

    Public Sub UpdateUI() Implements IDocHostUIHandler.UpdateUI

    End Sub

#End Region

#Region " IDocHostShowUI "

    Public Function ShowHelp(ByVal hwnd As IntPtr, ByVal pszHelpFile As String, ByVal uCommand As Integer, ByVal dwData As Integer, ByVal ptMouse As tagPOINT, ByVal pDispatchObjectHit As Object) As Integer Implements IDocHostShowUI.ShowHelp
        Return S_FALSE 'not implemented
    End Function

    Public Function ShowMessage(ByVal hwnd As IntPtr, ByVal lpstrText As String, ByVal lpstrCaption As String, ByVal dwType As Integer, ByVal lpstrHelpFile As String, ByVal dwHelpContext As Integer, ByRef lpResult As Integer) As Integer Implements IDocHostShowUI.ShowMessage
        ' Clearing lpResult and returning S_FALSE lets the browser display its own message box for
        ' script alerts.
        lpResult = 0
        Return S_FALSE 'display alert message
    End Function


#End Region

#Region " Command Targets "

    ''' <summary>
    ''' The command IDs used with the command target.
    ''' </summary>
    Private Enum CommandTarget
        Find = 1
        ViewSource = 2
        Options = 3
    End Enum

#End Region ' Command Targets

#Region " Component"

    ''' <summary>
    ''' Hidden from the designer's property grid, so the menu has to be assigned in code.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property UltraContextMenu() As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Get
            Return _contextMenu
        End Get
        Set(ByVal Value As Infragistics.Win.UltraWinToolbars.PopupMenuTool)
            _contextMenu = Value
        End Set
    End Property

#End Region ' Component

#Region " Helper Functions "

    ''' <summary>
    ''' Returns False without querying when no document is loaded. Otherwise the status must equal
    ''' exactly SUPPORTED combined with ENABLED; any other flag combination yields False.
    ''' </summary>
    Public Function IsPrintEnabled() As Boolean
        If AxWebBrowser1.Document Is Nothing Then
            Return False
        Else
            If AxWebBrowser1.QueryStatusWB(SHDocVw.OLECMDID.OLECMDID_PRINT) = (SHDocVw.OLECMDF.OLECMDF_SUPPORTED Or SHDocVw.OLECMDF.OLECMDF_ENABLED) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' If the browser's COM object has been released, the user is told to restart instead of the
    ''' exception propagating; other exceptions still reach the caller.
    ''' </summary>
    Public Sub Navigate(ByVal url As String)
        Try
            AxWebBrowser1.Navigate(url)
        Catch comEx As System.Runtime.InteropServices.InvalidComObjectException
            MessageBox.Show("The print preview pane is not responding. Please close and restart Shipper.", "Print Preview Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ' Internet Explorer PageSetup Printing Interface
    Private Class IEPageSetup
        ''' <summary>
        ''' Only Header and Footer are filled, by Print, so that the values can be restored after
        ''' printing.
        ''' </summary>
        Public Header As String
        Public Footer As String
        Public MarginTop As String
        Public MarginBottom As String
        Public MarginLeft As String
        Public MarginRight As String
    End Class


    Public Enum PrintFunction
        Print
        PrintPreview
    End Enum

    ''' <summary>
    ''' Does nothing unless IsPrintEnabled is True. It saves and blanks the header and footer under
    ''' the current user's Internet Explorer PageSetup key so the printout carries neither, runs the
    ''' command, and then restores them. All exceptions are swallowed, so callers get no failure
    ''' signal.
    ''' </summary>
    Public Sub Print(ByVal action As PrintFunction)
        Try
            If IsPrintEnabled() Then
                Dim RegKey As Microsoft.Win32.RegistryKey
                Dim RegPageSetup As IEPageSetup
                ' Get/Set Current Page Setup
                ' get current settings
                Try
                    ' CreateSubKey opens the key for writing, creating it if absent; if this
                    ' fails, RegKey stays Nothing and both the restore and the Close are skipped.
                    RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\PageSetup")
                    If Not RegKey Is Nothing Then
                        RegPageSetup = New IEPageSetup
                        RegPageSetup.Footer = RegKey.GetValue("footer", String.Empty).ToString
                        RegPageSetup.Header = RegKey.GetValue("header", String.Empty).ToString
                        RegKey.SetValue("footer", String.Empty)
                        RegKey.SetValue("header", String.Empty)
                    End If
                Catch
                End Try
                Try
                    Select Case action
                        ' PROMPTUSER makes the browser show its print dialog or preview window
                        ' rather than printing directly.
                        Case PrintFunction.Print : AxWebBrowser1.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_PROMPTUSER)
                        Case PrintFunction.PrintPreview : AxWebBrowser1.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINTPREVIEW, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_PROMPTUSER)
                        Case Else : Throw New ArgumentOutOfRangeException("action")
                    End Select
                    ' Pumps window messages for 500 ms so the browser can process the print
                    ' command while the header and footer are still blank, before the Finally
                    ' block puts them back.
                    Dim start As DateTime = DateTime.Now
                    Do While DateTime.Now.Subtract(start).CompareTo(TimeSpan.FromMilliseconds(500)) < 0
                        System.Windows.Forms.Application.DoEvents()
                    Loop

                Finally
                    ' Example: if the footer was empty before printing, the value is deleted
                    ' rather than written back as an empty string; a non-empty header is written
                    ' back as it was read.
                    If Not RegKey Is Nothing AndAlso Not RegPageSetup Is Nothing Then
                        If RegPageSetup.Footer = String.Empty Then
                            RegKey.DeleteValue("footer")
                        Else
                            RegKey.SetValue("footer", RegPageSetup.Footer)
                        End If
                        If RegPageSetup.Header = String.Empty Then
                            RegKey.DeleteValue("header")
                        Else
                            RegKey.SetValue("header", RegPageSetup.Header)
                        End If
                    End If
                    If Not RegKey Is Nothing Then
                        RegKey.Close()
                    End If
                End Try
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends the ViewSource command under CMDGUID to the document's IOleCommandTarget, passing one
    ''' placeholder object as both the input and output argument. It does nothing without a document
    ''' and ignores failures.
    ''' </summary>
    Public Sub ViewSource()
        If Not Me.AxWebBrowser1.Document Is Nothing Then
            Try
                Dim FakeVariant As Object = New Object()
                Dim cmdTarget As IOleCommandTarget = CType(Me.AxWebBrowser1.Document, IOleCommandTarget)

                cmdTarget.Exec(CMDGUID, _
                    CommandTarget.ViewSource, _
                    0, FakeVariant, FakeVariant)
            Catch ex As Exception
            End Try
        End If
    End Sub

#End Region ' Helper Functions

    ''' <summary>
    ''' Path of the local .tmp file currently shown, or empty when there is none; BeforeNavigate2
    ''' deletes it once the browser navigates to a different URL.
    ''' </summary>
    Private _tempfile As String = String.Empty

    Private Sub AxWebBrowser1_BeforeNavigate2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles AxWebBrowser1.BeforeNavigate2
        Try

            Dim url As String = CType(e.uRL, String)

            ' The comparison ignores case, so navigating again to the same temp file keeps it. If
            ' deletion fails, the path is still forgotten and the file is not retried.
            If _tempfile <> String.Empty Then
                If String.Compare(_tempfile, url, True) <> 0 Then
                    If System.IO.File.Exists(_tempfile) Then
                        Try
                            System.IO.File.Delete(_tempfile)
                        Catch ex As Exception
                        Finally
                            _tempfile = String.Empty
                        End Try
                    End If
                End If
            End If

            ' Only URLs that are existing local files are classified. Example: navigating to
            ' report.tmp remembers it, and a later navigation to about:blank deletes it. A .xsl
            ' file is cancelled in the browser and opened with the shell's associated program
            ' instead. Any URL that is not an existing file clears the path; by then a different
            ' temp file has already been deleted above.
            If System.IO.File.Exists(url) Then
                If String.Compare(System.IO.Path.GetExtension(url), ".tmp", True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
                    _tempfile = url
                ElseIf String.Compare(System.IO.Path.GetExtension(url), ".xsl", True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
                    e.cancel = True
                    System.Diagnostics.Process.Start(url)
                End If
            Else
                _tempfile = String.Empty
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Re-raised through OnDocumentComplete, so subscribers get this control as sender and
    ''' EventArgs.Empty instead of the browser's event arguments.
    ''' </summary>
    Private Sub AxWebBrowser1_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles AxWebBrowser1.DocumentComplete

        OnDocumentComplete()

    End Sub
End Class
