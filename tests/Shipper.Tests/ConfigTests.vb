Imports GaldeVan.Shipper.Config

''' <summary>
''' Each test that touches saved settings runs its steps as named methods of ConfigJobs, each in a
''' fresh domain, so every step loads settings the way a new run of the program would.
''' </summary>
Public Class ConfigTests

    ''' <summary>
    ''' A new machine gets the defaults; settings saved come back from a fresh load, each load in
    ''' its own AppDomain as in its own run of the program, with the settings file where the
    ''' program keeps it.
    ''' </summary>
    <Fact>
    Public Sub SettingsSavedComeBackFromAFreshLoad()
        Const settings As String = "%APPDATA%\GaldeVan\Shipper\shipper.config"
        ' Removing the profile folder first leaves the machine with no settings file. A file left
        ' by an earlier run would break the default checks in ChangeDefaults.
        If IO.Directory.Exists(FreshDomain.Profile(GetType(ConfigJobs))) Then
            IO.Directory.Delete(FreshDomain.Profile(GetType(ConfigJobs)), True)
        End If
        ' Order matters: FindChanges only passes if ChangeDefaults has saved first.
        FreshDomain.Run(GetType(ConfigJobs), "ChangeDefaults", settings)
        FreshDomain.Run(GetType(ConfigJobs), "FindChanges", settings)
    End Sub

    <Fact>
    Public Sub MethodTranslationWithoutStoreCarrierMatchesEveryCarrier()
        ' Matching ignores case on both carrier and method, and an empty carrier matches any
        ' carrier. ("ups", "GROUND") finds the UPS entry. ("FEDEX", "Ground") finds nothing
        ' because that entry is bound to UPS. ("FEDEX", "Next Day") falls through to the
        ' carrier-less entry.
        Dim translations As New ShipmentMethodTranslationCollection
        translations.Add(New ShipmentMethodTranslation("UPS", "Ground", "guid", "03"))
        translations.Add(New ShipmentMethodTranslation(String.Empty, "Next Day", "guid", "01"))

        Assert.Equal("03", translations.Find("ups", "GROUND").Service)
        Assert.Null(translations.Find("FEDEX", "Ground"))
        Assert.Equal("01", translations.Find("FEDEX", "Next Day").Service)
    End Sub

    <Fact>
    Public Sub StringListAddGivesTheIndexAndAUniqueListRefusesARepeatedString()
        Dim list As New GaldeVan.Shipper.Config.StringCollection()
        ' Add returns the new item's index, 0 then 1, whether it is called directly or through
        ' IList.
        Assert.Equal(0, list.Add("Acme"))
        Assert.Equal(1, CType(list, IList).Add("Zeta"))
        Dim unique As GaldeVan.Shipper.Config.StringCollection = GaldeVan.Shipper.Config.StringCollection.Unique(list)
        ' The repeated "Bolt" within one AddRange call is refused with ArgumentException. The
        ' count check that follows expects the source list to still hold its two strings.
        Assert.Throws(Of ArgumentException)(Sub() unique.AddRange(New String() {"Bolt", "Bolt"}))
        Assert.Equal(2, list.Count)
    End Sub

    ''' <summary>
    ''' Settings that could not be read are replaced by defaults of this version, so a store added
    ''' to them keeps its service login on the next load.
    ''' </summary>
    <Fact>
    Public Sub StoreAddedToRepairedSettingsKeepsItsLogin()
        Const settings As String = "%APPDATA%\GaldeVan\Shipper\shipper.config"
        Dim folder As String = IO.Path.Combine(FreshDomain.Profile(GetType(ConfigJobs)), "GaldeVan", "Shipper")
        If IO.Directory.Exists(FreshDomain.Profile(GetType(ConfigJobs))) Then
            IO.Directory.Delete(FreshDomain.Profile(GetType(ConfigJobs)), True)
        End If
        ' The file's PrintCount holds "many", which is not a number, so the settings cannot be
        ' read. The first job therefore expects the default of 100.
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "shipper.config"), "<configuration><shipperConfiguration><ShipperConfiguration><PrintCount>many</PrintCount></ShipperConfiguration></shipperConfiguration></configuration>")
        FreshDomain.Run(GetType(ConfigJobs), "AddStoreToRepairedSettings", settings)
        FreshDomain.Run(GetType(ConfigJobs), "FindStoreLogin", settings)
    End Sub

    ''' <summary>
    ''' Settings of the 1.0 release name the service's .asmx file; the upgrade keeps its folder's
    ''' full address.
    ''' </summary>
    <Fact>
    Public Sub ReleaseOneSettingsKeepTheServiceAddress()
        Const settings As String = "%APPDATA%\GaldeVan\Shipper\shipper.config"
        If IO.Directory.Exists(FreshDomain.Profile(GetType(ConfigJobs))) Then
            IO.Directory.Delete(FreshDomain.Profile(GetType(ConfigJobs)), True)
        End If
        FreshDomain.Run(GetType(ConfigJobs), "SaveReleaseOneStore", settings)
        FreshDomain.Run(GetType(ConfigJobs), "FindUpgradedStore", settings)
    End Sub

End Class

''' <summary>
''' The methods are run by name in other domains, and inheriting MarshalByRefObject lets calls reach
''' them through a proxy across the domain boundary.
''' </summary>
Public Class ConfigJobs
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Checks the defaults of a machine with no settings (PrintCount 100, no stores). It then saves
    ''' a changed count and a carrier keyed by an upper-case GUID.
    ''' </summary>
    Public Sub ChangeDefaults()
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance()
        Assert.Equal(100, config.PrintCount)
        Assert.Equal(0, config.Stores.Count)

        config.PrintCount = 250
        Dim settings As New CarrierSettings("D8C14CF8-DC37-401f-A770-A0C6A80E1AE7")
        settings.Options.Add(New CarrierOption("PackageType", "Package"))
        config.CarrierSettings.Add(settings)
        config.Save()

        ' As the dialogs do: a change made on Instance is saved by the next Instance.
        ShipperConfiguration.Instance.ShowInkButtons = True
        ShipperConfiguration.Instance.Save()
    End Sub

    Public Sub FindChanges()
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance()
        Assert.Equal(250, config.PrintCount)
        Assert.True(config.ShowInkButtons)
        ' The lookup uses the lower-case form of a GUID saved in upper case, so carrier keys are
        ' expected to match regardless of case. The ShowInkButtons check shows that a Save through
        ' a second Instance call kept the change made through the first.
        Assert.Equal("Package", config.CarrierSettings("d8c14cf8-dc37-401f-a770-a0c6a80e1ae7").Options("PackageType").Value)
    End Sub

    ''' <summary>
    ''' Runs after an unreadable settings file was written. The default PrintCount shows the file
    ''' was replaced, and the store saved here must keep its login through the next load.
    ''' </summary>
    Public Sub AddStoreToRepairedSettings()
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance()
        Assert.Equal(100, config.PrintCount)
        Dim store As New StoreConfig
        store.Name = "Shop"
        store.ServiceUsername = "clerk"
        config.Stores.Add(store)
        config.Save()
    End Sub

    Public Sub FindStoreLogin()
        Assert.Equal("clerk", ShipperConfiguration.Instance().Stores("Shop").ServiceUsername)
    End Sub

    Public Sub SaveReleaseOneStore()
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance()
        config.ConfigurationVersion = "1.0.0.0"
        Dim store As New StoreConfig
        store.Name = "Shop"
        store.ServicePath = "http://shop.example/shipper/shipperservice1.asmx"
        config.Stores.Add(store)
        config.Save()
    End Sub

    Public Sub FindUpgradedStore()
        Assert.Equal("http://shop.example/shipper/", ShipperConfiguration.Instance().Stores("Shop").ServicePath)
    End Sub

End Class
