''' <summary>
''' A badge handed to a client, with its validity.
''' </summary>
Public Class GBadgeHisto
    ''' <summary>
    ''' GGCClient.Insert turns each public field into a column of the same name, so these names must
    ''' match BadgeHisto's columns.
    ''' </summary>
    Public CompanyCode As New GBasic.GBString
    Public Client_Code As New GBasic.GBString
    Public NumBadge As New GBasic.GBString
    Public CreationDate As New GBasic.GBDate
    Public DeliveryDate As New GBasic.GBDate
    Public EndValidityDate As New GBasic.GBDate
    ''' <summary>
    ''' Read when OnlyValid is True by FindSerialNumberFromClient and
    ''' FindBadgeHistoFromSerialNumber.
    ''' </summary>
    Public Valid As New GBasic.GBBoolean
    Public Manual As New GBasic.GBBoolean

    Public Function AddNew(ByVal GCommit As Boolean) As Boolean
        Return (New GGCGlobal).GGC.Insert("BadgeHisto", Me)
    End Function
End Class
