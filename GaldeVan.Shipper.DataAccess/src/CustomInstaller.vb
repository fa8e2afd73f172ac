' Installer that acts on the setup program's after-install and before-uninstall events. After
' install, on hosts whose OS version is below 5.0, it edits the installed Shipper.exe.config so
' the configProvider element has refresh-on-change and encryption switched off. Before uninstall,
' it deletes a license file from the install folder and a shipments file from a per-user
' application data folder. It then decides, from the removeall parameter or by asking the user,
' whether to also delete the saved configuration files. Both handlers read their paths from the
' install context, and exceptions are caught and sent to the context log instead of escaping the
' handler.
Imports System.Xml
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.Windows.Forms

Imports GaldeVan.Shipper.Config


' Package an instance of the WindowWrapper class and pass 
' it to the MessageBox static Show method as the owner window. 
<RunInstaller(true)> Public Class CustomInstaller

    Inherits Installer
    ''' <summary>
    ''' Container created by InitializeComponent and released in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "Windows Form Designer generated code"
    ''' <summary>
    ''' The component container is released only when disposing is True; the base installer then
    ''' disposes its own state.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent
    End Sub

    ''' <summary>
    ''' Adapts a raw window handle to IWin32Window so MessageBox.Show can take it as an owner; the
    ''' handle is stored exactly as given, zero included.
    ''' </summary>
    Private Class WindowWrapper
        Implements System.Windows.Forms.IWin32Window
        Public Sub New(ByVal handle As IntPtr)
            _hwnd = handle
        End Sub

        Public ReadOnly Property Handle() As IntPtr Implements System.Windows.Forms.IWin32Window.Handle
            Get
                Return _hwnd
            End Get
        End Property

        Private _hwnd As IntPtr
    End Class

    <DllImport("user32.dll", _
      EntryPoint:="GetForegroundWindow", _
      SetLastError:=True)> _
    Private Shared Function GetForegroundWindow() As IntPtr
    End Function

    Private Declare Function GetActiveWindow Lib "user32.dll" _
    Alias "GetActiveWindow" () As IntPtr

    ''' <summary>
    ''' Without a non-empty targetdir parameter the handler returns before reading or changing any
    ''' file.
    ''' </summary>
    Private Sub CustomInstaller_AfterInstall(ByVal sender As System.Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles MyBase.AfterInstall
        Dim sw As StreamWriter
        Try

            Dim targetDir As String
            If Context.Parameters.ContainsKey("targetdir") Then
                targetDir = Context.Parameters("targetdir")
                If targetDir = String.Empty Then
                    If Not sw Is Nothing Then sw.WriteLine("Targetdir is empty.")
                    Exit Sub
                End If
            Else
                If Not sw Is Nothing Then sw.WriteLine("Targetdir parameter is missing.")
                Exit Sub
            End If

            If System.Environment.OSVersion.Version.CompareTo(New Version("5.0.0.0")) = -1 Then
                If Not sw Is Nothing Then sw.WriteLine("OS Version {0} old...reconfiguring app.config.", System.Environment.OSVersion.Version)

                Dim configPath As String = Path.Combine(targetDir, "Shipper.exe.config")
                If IO.File.Exists(configPath) Then
                    Dim xmlDoc As New XmlDocument
                    xmlDoc.Load(configPath)
                    ' If this element path is absent, nothing is changed and the file is not
                    ' saved.
                    Dim xmlConfigProvider As System.Xml.XmlNode = xmlDoc.SelectSingleNode("configuration/applicationConfigurationManagement/configSection/configProvider")
                    If Not xmlConfigProvider Is Nothing Then
                        ' An attribute missing from the element makes this indexer return Nothing,
                        ' so the assignment throws and the outer Catch logs it; the document is
                        ' then not saved.
                        xmlConfigProvider.Attributes("refreshOnChange").Value = "false"
                        xmlConfigProvider.Attributes("encrypted").Value = "false"
                        xmlDoc.Save(configPath)
                    Else
                        If Not sw Is Nothing Then sw.WriteLine("Can not find config section.")
                    End If
                Else
                    If Not sw Is Nothing Then sw.WriteLine("Can not find config file {0}.", configPath)
                End If

            End If


        Catch ex As Exception
            If Not sw Is Nothing Then sw.WriteLine(ex.ToString)
            ' The error is logged, not rethrown, so a failed reconfiguration does not stop the
            ' installation.
            If Not Context Is Nothing Then Context.LogMessage(ex.ToString)
        Finally
            If Not sw Is Nothing Then sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A missing or empty targetdir here only skips the license deletion; the application data
    ''' cleanup below still runs.
    ''' </summary>
    Private Sub CustomInstaller_BeforeUninstall(ByVal sender As System.Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles MyBase.BeforeUninstall
        Dim sw As StreamWriter
        Try
            Dim targetDir As String
            If Context.Parameters.ContainsKey("targetdir") Then
                targetDir = Context.Parameters("targetdir")
                If targetDir = String.Empty Then
                    If Not sw Is Nothing Then sw.WriteLine("Targetdir is empty.")
                Else
                    CustomInstallerLibrary.DeleteFile(Path.Combine(targetDir, "AutoTrialLicense.lic"), sw)
                End If
            Else
                If Not sw Is Nothing Then sw.WriteLine("Targetdir parameter is missing.")
            End If

            Dim dataPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            ' Context.Parameters returns Nothing for a missing manufacturer or productname, which
            ' makes Path.Combine throw into the Catch below.
            dataPath = Path.Combine(dataPath, Context.Parameters("manufacturer"))
            dataPath = Path.Combine(dataPath, Context.Parameters("productname"))

            If IO.Directory.Exists(dataPath) Then
                CustomInstallerLibrary.DeleteFile(Path.Combine(dataPath, "Shipments.xml"), sw)

                Dim removeUserConfig As Boolean = False

                ' This count is taken after Shipments.xml is removed, so the question is asked
                ' only if other files remain in the folder.
                If IO.Directory.GetFiles(dataPath).GetLength(0) > 0 Then
                    ' A non-empty removeall value decides without prompting, through
                    ' IsParameterTrue; the dialog appears only when it is absent or empty.
                    If Context.Parameters.ContainsKey("removeall") AndAlso Context.Parameters("removeall") <> String.Empty Then
                        removeUserConfig = Context.IsParameterTrue("removeall")
                    Else
                        Dim cancelQuery As String = "Do you want to keep your current configuration? "

                        cancelQuery &= Environment.NewLine & Environment.NewLine

                        cancelQuery &= "Select Yes if you are repairing or upgrading Shipper."

                        Dim hwnd As IntPtr
                        Try
                            ' If the handle lookup throws, a zero handle is used instead.
                            hwnd = GetActiveWindow()
                        Catch
                            hwnd = IntPtr.Zero
                        End Try

                        ' Answering Yes keeps the configuration, so removeUserConfig is the
                        ' inverse of the answer: No deletes the files.
                        If MessageBox.Show(New WindowWrapper(hwnd), cancelQuery, "Shipper Uninstall", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            removeUserConfig = False
                        Else
                            removeUserConfig = True
                        End If
                    End If
                End If

                ' Only these two files are deleted; the folder itself is not.
                If removeUserConfig Then
                    CustomInstallerLibrary.DeleteFile(Path.Combine(dataPath, "Shipper.config"), sw)
                    CustomInstallerLibrary.DeleteFile(Path.Combine(dataPath, "Shipper.bin"), sw)
                End If
            End If

        Catch ex As Exception
            If Not sw Is Nothing Then sw.WriteLine(ex.ToString)
            If Not Context Is Nothing Then Context.LogMessage(ex.ToString)
        Finally
            If Not sw Is Nothing Then sw.Close()
        End Try
    End Sub
End Class
