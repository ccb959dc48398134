''' <summary>
''' The sale automaton's settings, from INI\GAutomat.ini: [Sale] the company sold for, dynamic
''' pricing, the product list's display mode, the languages, the pay-later price group; the devices
''' as the configurator (001) writes them: [Printer] Type, [KeyDetector] Model and GateExtPort (the
''' EvoMAX's reload antenna, 0 if none); [Devices] the driver (type name) of each model, the
''' printer's parameter and the fiscal device's driver.
''' </summary>
Public Class GAutConfig
    Public DynamicPricingMode As Boolean
    Public DisplayMode As GDeclaration.EAutDisplayMode
    Public Languages As New List(Of GDeclaration.ELanguageAutomat)
    Public CompanyCode As String = ""
    Public PayLaterPriceGroup As String = ""
    Public PrinterDriver As String = ""
    Public PrinterParam As String = ""
    Public KeyCardDriver As String = ""
    Public ExternalAntenna As Boolean
    Public FiscalDevice As String = ""

    Friend Sub Read(ByVal FileName As String)
        Dim c As New GBasic.GConfig, v As String = ""
        c.Init(FileName)
        c.ReadString("Sale", "CompanyCode", "", CompanyCode)
        c.ReadString("Sale", "DynamicPricingMode", "0", v) : DynamicPricingMode = (v = "1")
        c.ReadString("Sale", "DisplayMode", "0", v) : DisplayMode = CType(Val(v), GDeclaration.EAutDisplayMode)
        c.ReadString("Sale", "Languages", "French", v)
        For Each l As String In v.Split(","c)
            Languages.Add(CType([Enum].Parse(GetType(GDeclaration.ELanguageAutomat), l.Trim), GDeclaration.ELanguageAutomat))
        Next
        c.ReadString("Sale", "PayLaterPriceGroup", "", PayLaterPriceGroup)
        c.ReadString("Printer", "Type", "", v) : c.ReadString("Devices", v, "", PrinterDriver)
        c.ReadString("Devices", "PrinterParam", "", PrinterParam)
        c.ReadString("KeyDetector", "GateExtPort", "0", v) : ExternalAntenna = (Val(v) <> 0)
        c.ReadString("KeyDetector", "Model", "", v) : c.ReadString("Devices", v, "", KeyCardDriver)
        ExternalAntenna = ExternalAntenna AndAlso v = EvoKDModel.KeyDetectorEvoMAX.ToString()
        c.ReadString("Devices", "FiscalDevice", "", FiscalDevice)
    End Sub
End Class
