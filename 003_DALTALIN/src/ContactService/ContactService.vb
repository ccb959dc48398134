' Partial client class whose constructor runs the GSDControl.WebService_v05 base constructor and
' then points Url at an endpoint read from application settings.
Option Explicit On
Imports System.Web.Services
Imports System.Xml.Serialization

Imports System.Security.Cryptography.X509Certificates

Namespace ContactService

    <GlobalEHAttribute()> _
    Partial Public Class ContactService
        Inherits GSDControl.WebService_v05

        Public Sub New()
            MyBase.New()
            Me.Url = My.MySettings.Default.DALTALIN_ContactServiceVI_Torvozo_SalesChannelManagementService
        End Sub

    End Class

End Namespace
