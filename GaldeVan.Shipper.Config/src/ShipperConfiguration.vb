' Holds the program's persisted settings (appearance, carrier settings, stores, printing and sync
' options) and manages the per-user file they are kept in. The shared constructor runs once before
' first use. It records the assembly version and creates the per-user folder. When no settings
' file exists, it carries over one from an older product folder, along with print formats, and
' writes a default file as a last resort. Instance reads the stored object through the
' configuration manager, falls back to a default on any failure, and passes older versions to
' UpgradeConfiguration, which stamps the current version and saves.
Imports System.Xml.Serialization

<XmlRoot(Namespace:="", IsNullable:=True)> _
Public Class ShipperConfiguration
    Implements ICloneable

#Region "Private Fields and Constants"

    ''' <summary>
    ''' Filled from the executing assembly's version in the shared constructor; every freshly
    ''' created or upgraded configuration is stamped with this string.
    ''' </summary>
    Private Shared CurrentConfigurationVersion As String

    Private _appearance As New FormAppearance
    Private _carrierSettings As New CarrierSettingsCollection
    Private _checkForUpdates As Boolean = True
    Private _configurationVersion As New Version("1.0.0.0")
    Private _displayNewDataNotification As Boolean = True
    Private _displayErrorsAsToast As Boolean = True
    Private _printCount As Integer = 100
    ''' <summary>
    ''' Built from the executable's folder each time an instance is created, for example
    ''' C:\App\Print Formats\Packing Slips.xsl when the executable is in C:\App.
    ''' </summary>
    Private _printFormat As String = IO.Path.Combine(GetPrintFormatsRootPath, "Packing Slips.xsl")
    Private _refreshAutomatically As Boolean = True
    Private _showInkButtons As Boolean = False
    Private _stores As New StoreConfigCollection
    ''' <summary>
    ''' Held in seconds although the SyncInterval property works in minutes; 60 here reads back as
    ''' 1.
    ''' </summary>
    Private _syncInterval As Integer = 60
    Private _workonline As Boolean = False

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Also runs before the New calls made inside CreateDefaultShipperConfiguration. Any failure is
    ''' only reported through Debug.Fail, so startup continues with whatever folder and file state
    ''' was reached.
    ''' </summary>
    Shared Sub New()

        CurrentConfigurationVersion = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString

        Try
            If Not IO.Directory.Exists(PrivateAppDataPath()) Then
                IO.Directory.CreateDirectory(PrivateAppDataPath())
            End If

            Dim strFile As String = IO.Path.Combine(PrivateAppDataPath, "shipper.config")

            If Not IO.File.Exists(strFile) Then
                ' The migration helpers pass ProductName to String.Replace as the search text,
                ' which throws on an empty string, so they run only when ProductName has a value.
                If Windows.Forms.Application.ProductName <> String.Empty Then
                    CopyOldShipperConfig()
                    CopyOldPrintFormats()
                End If
            End If

            ' Checked again because the migration above may have supplied the file; a default is
            ' written only when no old file was carried over.
            If Not IO.File.Exists(strFile) Then
                CreateDefaultShipperConfiguration(strFile)
            End If
        Catch ex As Exception
            Debug.Fail(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Tried in the order listed, so the first earlier product folder found wins. The initializer
    ''' runs before the Shared Sub New body even though it appears after it.
    ''' </summary>
    Private Shared oldNames() As String = New String() {"Shipper 1.3", "Shipper 1.2", "Shipper 1.1", "Shipper for UPS 1.0"}

    ''' <summary>
    ''' Ink buttons are turned on only when the provider reports recognition available; if creating
    ''' the provider throws, the flag stays False and the error goes to Debug.Fail.
    ''' </summary>
    Public Sub New()
        Try
            Dim inkProvider As New Infragistics.Win.Ink.UltraInkProvider
            _showInkButtons = inkProvider.IsInkRecognitionAvailable
        Catch ex As Exception
            Debug.Fail(ex.ToString)
        End Try
    End Sub

#End Region

#Region "Public Properties"

    Public Property Appearance() As FormAppearance
        Get
            Return _appearance
        End Get
        Set(ByVal Value As FormAppearance)
            _appearance = Value
        End Set
    End Property

    Public ReadOnly Property CarrierSettings() As CarrierSettingsCollection
        Get
            Return _carrierSettings
        End Get
    End Property

    Public Property CheckForUpdates() As Boolean
        Get
            Return _checkForUpdates
        End Get
        Set(ByVal Value As Boolean)
            _checkForUpdates = Value
        End Set
    End Property

    Public Property ConfigurationVersion() As String
        Get
            Return _configurationVersion.ToString
        End Get
        Set(ByVal Value As String)
            _configurationVersion = New Version(Value)
        End Set
    End Property

    Public Property DisplayNewDataNotification() As Boolean
        Get
            Return _displayNewDataNotification
        End Get
        Set(ByVal Value As Boolean)
            _displayNewDataNotification = Value
        End Set
    End Property

    Public Property DisplayErrorsAsToast() As Boolean
        Get
            Return _displayErrorsAsToast
        End Get
        Set(ByVal Value As Boolean)
            _displayErrorsAsToast = Value
        End Set
    End Property

    Public Property PrintCount() As Integer
        Get
            Return _printCount
        End Get
        Set(ByVal Value As Integer)
            _printCount = Value
        End Set
    End Property

    Public Property PrintFormat() As String
        Get
            Return _printFormat
        End Get
        Set(ByVal Value As String)
            _printFormat = Value
        End Set
    End Property

    Public Property RefreshAutomatically() As Boolean
        Get
            Return _refreshAutomatically
        End Get
        Set(ByVal Value As Boolean)
            _refreshAutomatically = Value
        End Set
    End Property

    Public Property ShowInkButtons() As Boolean
        Get
            Return _showInkButtons
        End Get
        Set(ByVal Value As Boolean)
            _showInkButtons = Value
        End Set
    End Property

    Public ReadOnly Property Stores() As StoreConfigCollection
        Get
            Return _stores
        End Get
    End Property

    ''' <summary>
    ''' Exposed in minutes over a seconds field with integer division: a stored 90 reads as 1, and
    ''' setting 2 stores 120.
    ''' </summary>
    Public Property SyncInterval() As Integer
        Get
            Return _syncInterval \ 60
        End Get
        Set(ByVal Value As Integer)
            _syncInterval = Value * 60
        End Set
    End Property

    ''' <summary>
    ''' Minutes become milliseconds through TimeSpan, so the default 1 gives 60000; Convert.ToInt32
    ''' throws OverflowException above 35791 minutes.
    ''' </summary>
    Public ReadOnly Property SyncIntervalMilliseconds() As Integer
        Get
            Return Convert.ToInt32(TimeSpan.FromMinutes(SyncInterval).TotalMilliseconds)
        End Get
    End Property

    Public Property WorkOnline() As Boolean
        Get
            Return _workonline
        End Get
        Set(ByVal Value As Boolean)
            _workonline = Value
        End Set
    End Property

#End Region

#Region "Public Shared Methods"

    ''' <summary>
    ''' Built on first call and cached as the ApplicationData folder, then CompanyName, then
    ''' ProductName; the comparison with String.Empty is the cache test.
    ''' </summary>
    Public Shared Function PrivateAppDataPath() As String
        If _privateAppDataPath = String.Empty Then
            _privateAppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            _privateAppDataPath = IO.Path.Combine(_privateAppDataPath, Windows.Forms.Application.CompanyName)
            _privateAppDataPath = IO.Path.Combine(_privateAppDataPath, Windows.Forms.Application.ProductName)
        End If

        Return _privateAppDataPath
    End Function
    Private Shared _privateAppDataPath As String = String.Empty


    ''' <summary>
    ''' Opens Software\CompanyName\ProductName under the current user first, then under the local
    ''' machine, and caches its ApplicationDataLocation value; IO.Path.Combine only joins the key
    ''' names with backslashes. When neither the key nor the value exists the result is empty and
    ''' the lookup runs again on the next call.
    ''' </summary>
    Public Shared Function SharedAppDataPath() As String
        If _sharedAppDataPath = String.Empty Then

            Dim objRegistry As Microsoft.Win32.RegistryKey

            Try
                Dim strRegPath As String = "Software"
                strRegPath = IO.Path.Combine(strRegPath, Windows.Forms.Application.CompanyName)
                strRegPath = IO.Path.Combine(strRegPath, Windows.Forms.Application.ProductName)

                objRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strRegPath, False)
                If objRegistry Is Nothing Then
                    objRegistry = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strRegPath, False)
                End If

                If Not objRegistry Is Nothing Then
                    _sharedAppDataPath = Convert.ToString(objRegistry.GetValue("ApplicationDataLocation", String.Empty))
                End If
            Catch ex As Exception
                Debug.Fail(ex.Message)
            Finally
                ' Closes whichever key was opened, even when reading the value failed.
                If Not objRegistry Is Nothing Then
                    objRegistry.Close()
                    objRegistry = Nothing
                End If
            End Try
        End If

        Return _sharedAppDataPath
    End Function
    Private Shared _sharedAppDataPath As String = String.Empty


    ''' <summary>
    ''' Not cached; it is recomputed from the executable path on each call, including every
    ''' ShipperConfiguration construction.
    ''' </summary>
    Public Shared Function GetPrintFormatsRootPath() As String
        Dim strRoot As String = IO.Path.GetDirectoryName(Windows.Forms.Application.ExecutablePath)
        strRoot = IO.Path.Combine(strRoot, "Print Formats")
        Return strRoot
    End Function


    ''' <summary>
    ''' Never returns Nothing. A missing stored object becomes a fresh default stamped with the
    ''' current version, a stored one first goes through UpgradeConfiguration, and any exception
    ''' also yields a default.
    ''' </summary>
    Public Shared Function Instance() As ShipperConfiguration
        Dim config As ShipperConfiguration

        Try
            config = CType(GaldeVan.ApplicationBlocks.ConfigurationManagement.ConfigurationManager.Read(), ShipperConfiguration)
            If config Is Nothing Then
                ' It's possible that the serialization file didn't exist
                config = New ShipperConfiguration
                config.ConfigurationVersion = CurrentConfigurationVersion
            Else

                ' Make any necessary updates to the schema.
                UpgradeConfiguration(config)
            End If

            Return config
        Catch ex As Exception
            ' Any exceptions would generally mean that someone/something
            ' has modified the Shipper.config and successfully read it,
            ' but in a way that we don't like. This could include the
            ' encoded string being in the correct format, but the
            ' information contained within is invalid.
            config = New ShipperConfiguration
            config.ConfigurationVersion = CurrentConfigurationVersion
            ' The unreadable file is deleted before the default is written so that the next Read
            ' finds the new one; if deleting or writing fails, the in-memory default is returned
            ' anyway.
            Dim strConfig As String = IO.Path.Combine(PrivateAppDataPath, "Shipper.config")
            Try
                If IO.File.Exists(strConfig) Then
                    IO.File.Delete(strConfig)
                End If
                GaldeVan.ApplicationBlocks.ConfigurationManagement.ConfigurationManager.Write(config)
                Return config
            Catch ex2 As Exception
                Return config
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Writes this whole object through the configuration manager; UpgradeConfiguration calls it
    ''' after each version stamp, so a stored file is upgraded only once.
    ''' </summary>
    Public Sub Save()
        GaldeVan.ApplicationBlocks.ConfigurationManagement.ConfigurationManager.Write(Me)
    End Sub

    ''' <summary>
    ''' Lower-cases the current settings path, then swaps the ProductName part for each old name in
    ''' turn. The first old file that copies successfully overwrites the target and ends the search;
    ''' a failed copy moves on to the next name.
    ''' </summary>
    Private Shared Sub CopyOldShipperConfig()
        Dim strConfigPath As String = IO.Path.Combine(PrivateAppDataPath, "shipper.config").ToLower
        Dim strOldPath As String
        For Each strName As String In oldNames
            strOldPath = strConfigPath.Replace(Windows.Forms.Application.ProductName.ToLower, strName.ToLower)
            If IO.Directory.Exists(IO.Path.GetDirectoryName(strOldPath)) Then
                If IO.File.Exists(strOldPath) Then
                    Try
                        IO.File.Copy(strOldPath, strConfigPath, True)
                    Catch
                        Continue For
                    End Try
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works only on the print formats folder beside the executing assembly. If that folder exists,
    ''' the first path formed by putting an old product name in place of ProductName that also
    ''' exists is merged into it.
    ''' </summary>
    Private Shared Sub CopyOldPrintFormats()
        Dim strPrintPath As String = IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), "Print Formats").ToLower
        If IO.Directory.Exists(strPrintPath) Then
            Dim strOldPath As String
            For Each strName As String In oldNames
                strOldPath = strPrintPath.Replace(Windows.Forms.Application.ProductName.ToLower, strName.ToLower)
                If IO.Directory.Exists(strOldPath) Then
                    CopyOldPrintFiles(strOldPath, strPrintPath)
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Recursive merge: files already present in the target folder are never overwritten, and a
    ''' file or subfolder that cannot be copied or created is skipped without stopping the rest.
    ''' </summary>
    Private Shared Sub CopyOldPrintFiles(ByVal oldpath As String, ByVal newPath As String)
        Dim strFile As String
        Dim strNewFile As String
        For Each strFile In IO.Directory.GetFiles(oldpath)
            Try
                strNewFile = IO.Path.Combine(newPath, IO.Path.GetFileName(strFile))
                If Not IO.File.Exists(strNewFile) Then
                    IO.File.Copy(strFile, strNewFile, False)
                End If
            Catch
                Continue For
            End Try
        Next
        Dim strFolder As String
        For Each strFolder In IO.Directory.GetDirectories(oldpath)
            Dim strNewFolder As String = IO.Path.Combine(newPath, IO.Path.GetFileName(strFolder))
            Try
                IO.Directory.CreateDirectory(strNewFolder)
            Catch
                Continue For
            End Try
            CopyOldPrintFiles(strFolder, strNewFolder)
        Next
    End Sub
    ''' <summary>
    ''' Only NullReferenceException is absorbed here, so any other write error reaches the shared
    ''' constructor's catch.
    ''' </summary>
    Private Shared Sub CreateDefaultShipperConfiguration(ByVal configPath As String)
        Try
            Dim config As New ShipperConfiguration
            config.ConfigurationVersion = CurrentConfigurationVersion
            GaldeVan.ApplicationBlocks.ConfigurationManagement.ConfigurationManager.Write(config)
        Catch ex As NullReferenceException
        End Try
    End Sub

    ''' <summary>
    ''' Select Case compares the exact version text, so the current version returns first even if it
    ''' equals one of the literal releases below. Each upgrade branch ends by stamping
    ''' CurrentConfigurationVersion and calling Save.
    ''' </summary>
    Private Shared Sub UpgradeConfiguration(ByRef config As ShipperConfiguration)
        If config Is Nothing Then
            ' Nothing to do. Exit Sub.
            Exit Sub

        End If

        Select Case config.ConfigurationVersion
            Case ShipperConfiguration.CurrentConfigurationVersion
                ' This is the current version. No need to update.
                Return
            Case "1.2.0.3", "1.2.1.0", "1.2.2.0", "1.2.3.0"
                ' This is a release version during the 1.2.* series. 
                ' It doesn't vary enough from the 1.2.3 version to warrant
                ' upgrading.
                config.ConfigurationVersion = CurrentConfigurationVersion
                config.Save()
            Case "1.1.0.1"
                ' This is a beta version, and the production release.
                ' From 1.1.0.1 to 1.1.0.2 the TNTOptions became a generic 
                ' set of options for individual carriers.

                If config.CarrierSettings.Count = 0 Then
                    ' The individual options weren't saved. Add them here.

                    Dim upsSettings As New CarrierSettings("D8C14CF8-DC37-401f-A770-A0C6A80E1AE7")
                    upsSettings.Enabled = True
                    ' ScaleInUse comes from the first store only; with no stores it keeps its
                    ' default False.
                    If config.Stores.Count > 0 Then
                        upsSettings.ScaleInUse = config.Stores(0).ElectronicScaleInUse
                    End If
                    upsSettings.Options.Add(New CarrierOption("BillingOption", "PrePaid"))
                    upsSettings.Options.Add(New CarrierOption("PackageType", "Package"))
                    config.CarrierSettings.Add(upsSettings)

                End If

                config.ConfigurationVersion = CurrentConfigurationVersion
                config.Save()
            Case "1.0.0.0"
                ' This is the 1.0 alpha release
                config.Appearance.ToolbarLayout = New Byte() {}
                If config.PrintFormat <> String.Empty Then
                    ' Keeps only the file name and re-roots it under the current print formats
                    ' folder, so D:\Old\Packing Slips.xsl becomes the executable's Print
                    ' Formats\Packing Slips.xsl.
                    config.PrintFormat = IO.Path.Combine(GetPrintFormatsRootPath, IO.Path.GetFileName(config.PrintFormat))
                End If
                If Not config.Stores Is Nothing Then
                    Dim store As StoreConfig
                    For Each store In config.Stores
                        ' Moves the credentials from the service fields to the HTTP fields and
                        ' blanks the originals, so each store ends with a single set.
                        store.HttpUsername = store.ServiceUsername
                        store.HttpPassword = store.ServicePassword
                        store.ServiceUsername = String.Empty
                        store.ServicePassword = String.Empty

                        ' Not too many stores use HTTP authentication
                        '  but if they do, the 1.0 release needs
                        ' to just end with no file specified. It uses
                        ' a Web Reference which doesn't like this.
                        If store.ServicePath <> String.Empty Then
                            Dim uri As New UriBuilder(store.ServicePath)
                            If uri.Path.ToLower.EndsWith(".asmx") Then
                                ' Cuts the path back to its last slash: /dir/svc.asmx becomes
                                ' /dir/, and AbsoluteUri rebuilds the full address with scheme and
                                ' host unchanged. Only paths ending in .asmx, in any case, are
                                ' altered.
                                uri.Path = uri.Path.Substring(0, uri.Path.LastIndexOf("/"c) + 1)
                                store.ServicePath = uri.Uri.AbsoluteUri
                            End If
                        End If
                    Next
                End If
                config.ConfigurationVersion = CurrentConfigurationVersion

                config.Save()

            Case Else
                Try
                    ' Parsed so that versions are compared numerically by component; a stored
                    ' version with the same major and minor as the assembly, differing only in
                    ' build or revision, is just restamped.
                    Dim storedVersion As New Version(config.ConfigurationVersion)
                    Dim currentVersion As New Version(CurrentConfigurationVersion)
                    If storedVersion.Major = currentVersion.Major AndAlso storedVersion.Minor = currentVersion.Minor Then
                        ' The change was a revision; the schema (and the
                        ' XSD) did not change. Set the configuration
                        ' version to be identical to the current Assembly
                        ' version and save the configuration.
                        config.ConfigurationVersion = CurrentConfigurationVersion
                        config.Save()
                    ElseIf storedVersion.Major = 1 AndAlso storedVersion.Minor = 3 Then
                        ' The change is just to upgrade from Shipper 1.3.7
                        ' to Shipper 1.4.0
                        config.ConfigurationVersion = CurrentConfigurationVersion
                        For Each nm As String In oldNames
                            ' Replaces the first old product name found in the path, which is
                            ' lower-cased in the process, while ProductName keeps its own casing.
                            If config.PrintFormat.ToLower.IndexOf(nm.ToLower) > -1 Then
                                config.PrintFormat = config.PrintFormat.ToLower.Replace(nm.ToLower, Windows.Forms.Application.ProductName)
                                Exit For
                            End If
                        Next
                        config.Save()
                    Else
                        ' Any other major or minor version is neither stamped nor saved, so
                        ' Debug.Fail fires again on every Instance call for that file.
                        Debug.Fail("Unknown shipping.config version: " & config.ConfigurationVersion.ToString)
                    End If
                Catch
                    ' Some malformed version information was found.
                    ' Just set the version to be the latest version,
                    ' since it was doubtlessly inserted by the development
                    ' team and no user should be affected.
                    config.ConfigurationVersion = CurrentConfigurationVersion
                    config.Save()
                End Try
        End Select
    End Sub

#End Region

#Region "Implementation of ICloneable"

    ''' <summary>
    ''' Starts from a new instance, so the constructor's ink check runs before ShowInkButtons is
    ''' overwritten. Appearance, each carrier setting and each store are cloned, and those clones
    ''' are appended to the copy's own collections rather than shared.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim copy As New ShipperConfiguration

        copy.Appearance = DirectCast(Me.Appearance.Clone, FormAppearance)
        Dim oldCarrier As CarrierSettings
        For Each oldCarrier In Me.CarrierSettings
            copy.CarrierSettings.Add(DirectCast(oldCarrier.Clone, CarrierSettings))
        Next

        copy.CheckForUpdates = Me.CheckForUpdates
        copy.ConfigurationVersion = Me.ConfigurationVersion
        copy.DisplayNewDataNotification = Me.DisplayNewDataNotification
        copy.DisplayErrorsAsToast = Me.DisplayErrorsAsToast
        copy.PrintCount = Me.PrintCount
        copy.PrintFormat = Me.PrintFormat
        copy.RefreshAutomatically = Me.RefreshAutomatically
        copy.ShowInkButtons = Me.ShowInkButtons
        Dim oldStore As StoreConfig
        For Each oldStore In Me.Stores
            copy.Stores.Add(DirectCast(oldStore.Clone, StoreConfig))
        Next
        copy.SyncInterval = Me.SyncInterval
        copy.WorkOnline = Me.WorkOnline

        Return copy
    End Function

#End Region

End Class
