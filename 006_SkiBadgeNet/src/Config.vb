''' <summary>
''' Loads program-wide settings from skibadge.ini in the GB.GPath folder, all read from its Param
''' section, into public module fields. ReadConfig must run before other code reads them; until then
''' the flags are False and the paths Nothing.
''' </summary>
Module Config
    Public bSBCard As Boolean
    Public bMoneticMag As Boolean
    Public bMoneticKC As Boolean
    Public bWriteMoneticBeforePrint As Boolean
    Public bUseTPE As Boolean
    Public bForceUppercase As Boolean
    Public bShowCodeWithLabel As Boolean
    Public MagneticCardSamplePath As String
    Public PhotoSamplePath As String

    Public Sub ReadConfig()
        Dim gm As New GMconfig
        Call gm.Init((New GBasic.GBGlobal).GB.GPath & "\skibadge.ini")
        gm.ReadBoolean("Param", "SBCard", False, bSBCard)
        gm.ReadBoolean("Param", "MoneticMag", False, bMoneticMag)
        gm.ReadBoolean("Param", "MoneticKC", False, bMoneticKC)
        gm.ReadBoolean("Param", "WriteMoneticBeforePrint", False, bWriteMoneticBeforePrint)
        ' From here the three flags pass True as the third argument, where the four above pass
        ' False.
        gm.ReadBoolean("Param", "UseTPE", True, bUseTPE)
        gm.ReadBoolean("Param", "ForceUppercase", True, bForceUppercase)
        gm.ReadBoolean("Param", "ShowCodeWithLabel", True, bShowCodeWithLabel)
        gm.ReadString("Param", "MagneticCardSamplePath", MagneticCardSamplePath)
        ' Trim$ strips surrounding spaces left in the ini value, and turns Nothing into an empty
        ' string.
        MagneticCardSamplePath = Trim$(MagneticCardSamplePath)
        gm.ReadString("Param", "PhotoSamplePath", PhotoSamplePath)
        PhotoSamplePath = Trim$(PhotoSamplePath)
    End Sub
End Module
