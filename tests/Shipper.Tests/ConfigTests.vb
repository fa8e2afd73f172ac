Imports GaldeVan.Shipper.Config

Public Class ConfigTests

    ''' <summary>
    ''' A new machine gets the defaults; settings saved come back from a fresh load, each load in
    ''' its own AppDomain as in its own run of the program, with the settings file where the
    ''' program keeps it.
    ''' </summary>
    <Fact>
    Public Sub SettingsSavedComeBackFromAFreshLoad()
        Const settings As String = "%APPDATA%\GaldeVan\Shipper\shipper.config"
        If IO.Directory.Exists(FreshDomain.Profile(GetType(ConfigJobs))) Then
            IO.Directory.Delete(FreshDomain.Profile(GetType(ConfigJobs)), True)
        End If
        FreshDomain.Run(GetType(ConfigJobs), "ChangeDefaults", settings)
        FreshDomain.Run(GetType(ConfigJobs), "FindChanges", settings)
    End Sub

    <Fact>
    Public Sub MethodTranslationWithoutStoreCarrierMatchesEveryCarrier()
        Dim translations As New ShipmentMethodTranslationCollection
        translations.Add(New ShipmentMethodTranslation("UPS", "Ground", "guid", "03"))
        translations.Add(New ShipmentMethodTranslation(String.Empty, "Next Day", "guid", "01"))

        Assert.Equal("03", translations.Find("ups", "GROUND").Service)
        Assert.Null(translations.Find("FEDEX", "Ground"))
        Assert.Equal("01", translations.Find("FEDEX", "Next Day").Service)
    End Sub

End Class

Public Class ConfigJobs
    Inherits MarshalByRefObject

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
        Assert.Equal("Package", config.CarrierSettings("d8c14cf8-dc37-401f-a770-a0c6a80e1ae7").Options("PackageType").Value)
    End Sub

End Class
