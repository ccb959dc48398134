' Holds one shared instance of each global library object, so engine classes reuse the same state.
Option Strict Off
Option Explicit On
Friend Module UpgradeSupport

    ''' <summary>
    ''' GGExport.Error reads GB.Error from this instance.
    ''' </summary>
    Friend GBasicGBGlobal_definst As New GBasic.GBGlobal
    Friend GDataGDGlobal_definst As New GData.GDGlobal
    Friend GUIGUIGlobal_definst As New GUI.GUIGlobal

End Module
