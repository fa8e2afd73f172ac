Imports GaldeVan.Shipper.Config

Public Class ConfigTests

    <Fact>
    Public Sub SettingsSavedComeBackFromAFreshLoad()
        FreshDomain.Run(GetType(ConfigJobs), "SettingsSavedComeBackFromAFreshLoad")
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

    ''' <summary>
    ''' A new machine gets the defaults; a setting saved comes back from a fresh load.
    ''' </summary>
    Public Sub SettingsSavedComeBackFromAFreshLoad()
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance()
        Assert.Equal(100, config.PrintCount)
        Assert.Equal(0, config.Stores.Count)

        config.PrintCount = 250
        Dim settings As New CarrierSettings("D8C14CF8-DC37-401f-A770-A0C6A80E1AE7")
        settings.Options.Add(New CarrierOption("PackageType", "Package"))
        config.CarrierSettings.Add(settings)
        config.Save()

        Dim loaded As ShipperConfiguration = ShipperConfiguration.Instance()
        Assert.Equal(250, loaded.PrintCount)
        Assert.Equal("Package", loaded.CarrierSettings("d8c14cf8-dc37-401f-a770-a0c6a80e1ae7").Options("PackageType").Value)

        config.PrintCount = 100
        config.CarrierSettings.Clear()
        config.Save()
    End Sub

End Class
