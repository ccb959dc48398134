''' <summary>
''' Holds one shared instance of each global object used by the driver.
''' </summary>
Module UpgradeSupport
    Friend GBasicGBGlobal_definst As New GBasic.GBGlobal
    Friend GUIGUIGlobal_definst As New GUI.GUIGlobal
    Friend GDeviceGDevGlobal_definst As New GDevice.GDevGlobal
End Module
