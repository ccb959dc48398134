' Exposes one shared GGReportClient held in GRCI. The first GRCGlobal instance creates it and sets
' InitOK False; later instances reuse it.
Option Strict Off

Imports GGCLient

Public Class GRCGlobal
    'MODULES CLASSES DECLARATION
    '***************************
    Public ReadOnly Property GRC() As GGReportClient
        Get
            GRC = GRCI
        End Get
    End Property

    Private Sub Class_Initialize_Renamed()
      If GRCI Is Nothing Then
        GRCI = New GGReportClient
        InitOK = False
      End If
    End Sub
    Public Sub New()
      Call Class_Initialize_Renamed()
    End Sub

End Class
