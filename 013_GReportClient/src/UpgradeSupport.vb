' Creates one instance each of three global classes and exposes their GB, GD and GGC members as
' project-wide fields, initialised in declaration order.
Option Strict Off
Option Explicit On
Friend Module UpgradeSupport

    Friend GBasicGBGlobal_definst As New GBasic.GBGlobal
    Friend GDataGDGlobal_definst As New GData.GDGlobal
    Friend GGCLientGGCGlobal_definst As New GGCLient.GGCGlobal
    Friend GB As GBasic.GGBasic = GBasicGBGlobal_definst.GB
    Friend GD As GData.GGData = GDataGDGlobal_definst.GD
    Friend GGC As GGCLient.GGCClient = GGCLientGGCGlobal_definst.GGC

End Module
