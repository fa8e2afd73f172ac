Imports System.Runtime.InteropServices

' COM interfaces (mshtmhst.idl, oleidl.idl, docobj.idl) through which MyWebBrowser acts as the
' browser's client site. Only IOleObject.SetClientSite and IOleCommandTarget.Exec are called, so
' those two interfaces declare the vtable only up to the method used.

<StructLayout(LayoutKind.Sequential)> _
Public Structure tagPOINT
    ''' <summary>
    ''' Two 32-bit integers in sequential layout, matching the native POINT that ShowContextMenu,
    ''' ShowHelp and tagMSG carry.
    ''' </summary>
    Public x As Integer
    Public y As Integer
End Structure

''' <summary>
''' The field order left, top, right, bottom must stay as declared, because ResizeBorder passes this
''' structure by reference to native code.
''' </summary>
<StructLayout(LayoutKind.Sequential)> _
Public Structure tagRECT
    Public left As Integer
    Public top As Integer
    Public right As Integer
    Public bottom As Integer
End Structure

''' <summary>
''' Passed by reference in TranslateAccelerator, so the field order and sizes here decide where
''' native code reads each member.
''' </summary>
<StructLayout(LayoutKind.Sequential)> _
Public Structure tagMSG
    Public hwnd As IntPtr
    Public message As Integer
    Public wParam As IntPtr
    Public lParam As Integer
    Public time As Integer
    Public pt As tagPOINT
End Structure

''' <summary>
''' Both host string fields are raw pointers, so the marshaller copies no text for them. Whatever
''' fills them must supply memory that native code can read.
''' </summary>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
Public Structure DOCHOSTUIINFO
    Public cbSize As Integer
    Public dwFlags As Integer
    Public dwDoubleClick As Integer
    Public pchHostCss As IntPtr
    Public pchHostNS As IntPtr
End Structure

''' <summary>
''' With an IUnknown-based interface, each member maps to a vtable slot after QueryInterface, AddRef
''' and Release. Reordering these members makes native calls reach the wrong method.
''' </summary>
<ComImport(), Guid("00000118-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IOleClientSite
    Sub SaveObject()
    Sub GetMoniker(ByVal dwAssign As Integer, ByVal dwWhichMoniker As Integer, <MarshalAs(UnmanagedType.Interface)> ByRef ppmk As Object)
    Sub GetContainer(<MarshalAs(UnmanagedType.Interface)> ByRef ppContainer As Object)
    Sub ShowObject()
    Sub OnShowWindow(ByVal fShow As Boolean)
    Sub RequestNewObjectLayout()
End Interface

<ComImport(), Guid("B722BCC7-4E68-101B-A2BC-00AA00404770"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IOleDocumentSite
    Sub ActivateMe(<MarshalAs(UnmanagedType.Interface)> ByRef pViewToActivate As Object)
End Interface

<ComImport(), Guid("BD3F23C0-D43E-11CF-893B-00AA00BDCE1A"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IDocHostUIHandler
    ''' <summary>
    ''' PreserveSig members hand their Integer result straight back as the HRESULT. The other
    ''' members turn a thrown exception into a failure HRESULT and return success otherwise.
    ''' </summary>
    <PreserveSig()> Function ShowContextMenu(ByVal dwID As Integer, ByRef ppt As tagPOINT, <MarshalAs(UnmanagedType.IUnknown)> ByVal pcmdtReserved As Object, <MarshalAs(UnmanagedType.IDispatch)> ByVal pdispReserved As Object) As Integer
    Sub GetHostInfo(ByRef pInfo As DOCHOSTUIINFO)
    Sub ShowUI(ByVal dwID As Integer, ByRef pActiveObject As Object, ByRef pCommandTarget As Object, ByRef pFrame As Object, ByRef pDoc As Object)
    Sub HideUI()
    Sub UpdateUI()
    Sub EnableModeless(ByVal fEnable As Integer)
    Sub OnDocWindowActivate(ByVal fActivate As Integer)
    Sub OnFrameWindowActivate(ByVal fActivate As Integer)
    Sub ResizeBorder(ByRef prcBorder As tagRECT, ByVal pUIWindow As Integer, ByVal fFrameWindow As Integer)
    <PreserveSig()> Function TranslateAccelerator(ByRef lpMsg As tagMSG, ByRef pguidCmdGroup As Guid, ByVal nCmdID As Integer) As Integer
    Sub GetOptionKeyPath(<MarshalAs(UnmanagedType.BStr)> ByRef pchKey As String, ByVal dw As Integer)
    Function GetDropTarget(ByRef pDropTarget As Object) As Object
    ''' <summary>
    ''' The returned object is marshalled as IDispatch, so a script in the page can reach it
    ''' late-bound.
    ''' </summary>
    Function GetExternal() As <MarshalAs(UnmanagedType.IDispatch)> Object
    ''' <summary>
    ''' Because this is PreserveSig, the returned code itself tells the browser whether ppchURLOut
    ''' holds a translated address.
    ''' </summary>
    <PreserveSig()> Function TranslateUrl(ByVal dwTranslate As Integer, <MarshalAs(UnmanagedType.BStr)> ByVal pchURLIn As String, <MarshalAs(UnmanagedType.BStr)> ByRef ppchURLOut As String) As Integer
    Function FilterDataObject(ByVal pDO As System.Windows.Forms.IDataObject) As System.Windows.Forms.IDataObject
End Interface

<ComImport(), Guid("C4D244B0-D43E-11CF-893B-00AA00BDCE1A"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IDocHostShowUI
    ''' <summary>
    ''' The chosen button is written to lpResult. The returned code tells the browser whether the
    ''' host handled the message.
    ''' </summary>
    <PreserveSig()> Function ShowMessage(ByVal hwnd As IntPtr, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpstrText As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpstrCaption As String, ByVal dwType As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpstrHelpFile As String, ByVal dwHelpContext As Integer, ByRef lpResult As Integer) As Integer
    <PreserveSig()> Function ShowHelp(ByVal hwnd As IntPtr, <MarshalAs(UnmanagedType.LPWStr)> ByVal pszHelpFile As String, ByVal uCommand As Integer, ByVal dwData As Integer, ByVal ptMouse As tagPOINT, <MarshalAs(UnmanagedType.IDispatch)> ByVal pDispatchObjectHit As Object) As Integer
End Interface

<ComImport(), Guid("00000112-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IOleObject
    ''' <summary>
    ''' SetClientSite is the first method after IUnknown, so this single member is enough to reach
    ''' its slot.
    ''' </summary>
    Sub SetClientSite(ByVal pClientSite As IOleClientSite)
End Interface

<ComImport(), Guid("B722BCCB-4E68-101B-A2BC-00AA00404770"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IOleCommandTarget
    ''' <summary>
    ''' QueryStatus must stay declared although it is never called, because it fills the slot before
    ''' Exec. Without it, Exec would call the QueryStatus slot.
    ''' </summary>
    <PreserveSig()> Function QueryStatus(ByRef pguidCmdGroup As Guid, ByVal cCmds As Integer, ByVal prgCmds As IntPtr, ByVal pCmdText As IntPtr) As Integer
    ''' <summary>
    ''' pvaIn and pvaOut are marshalled as VARIANT pointers. The HRESULT comes back as the return
    ''' value, and zero means success.
    ''' </summary>
    <PreserveSig()> Function Exec(ByRef pguidCmdGroup As Guid, ByVal nCmdID As Integer, ByVal nCmdexecopt As Integer, ByRef pvaIn As Object, ByRef pvaOut As Object) As Integer
End Interface
