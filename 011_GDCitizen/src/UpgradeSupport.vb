' Holds shared global instances; the Citizen display driver uses the GBasic one for initialization
' and error logging.
Imports GBasicCS
Imports GBasic

Module UpgradeSupport
    Friend GBasicGBGlobal_definst As GBasic.GBGlobal = New GBasic.GBGlobal()
    Friend GDeviceGDevGlobal_definst As GDevice.GDevGlobal = New GDevice.GDevGlobal()
End Module
