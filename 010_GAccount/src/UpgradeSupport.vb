''' <summary>
''' Holds one shared, module-wide instance of the global class from each of four referenced
''' libraries.
''' </summary>
Module UpgradeSupport
#Region "Support Upgrade Instance"

    Friend GBasicGBGlobal_definst As New GBasic.GBGlobal
    Friend GDataGDGlobal_definst As New GData.GDGlobal
    Friend GGCLientGGCGlobal_definst As New GGCLient.GGCGlobal
    Friend GSaleGSLGlobal_definst As New GSale.GSLGlobal

#End Region

End Module
