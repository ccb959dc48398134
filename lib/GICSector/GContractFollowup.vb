''' <summary>
''' The follow-up sheet of a contract customer: the workbook &lt;Folder&gt;\&lt;customer code&gt;.xlsx
''' (or .xls), whose first sheet holds one row per period of the season and one column per
''' discount amount.
''' </summary>
Public Class GContractFollowup
    Friend Shared Folder As String = ""

    ''' <summary>The sheet's row of each period type: the period type code is the member's name.</summary>
    Public Enum RowEnum
        DECEMBRE = 2
        JANVIER = 3
        FEVRIER = 4
        MARS = 5
        AVRIL = 6
    End Enum

    ''' <summary>The sheet's column (1 = A) of each discount amount.</summary>
    Public Enum ColumnEnum
        TotalDiscount = 2
        TotalDiscountCompany = 3
        TotalDiscount3V = 4
        DiscountCompanyIndiv = 5
        DiscountCompanyGroup = 6
        Discount3VIndiv = 7
        Discount3VGroup = 8
    End Enum

    ''' <summary>The workbook of the customer, or Nothing when there is none.</summary>
    Friend Shared Function FileOf(ByVal CustomerCode As String) As String
        For Each Extension As String In {".xlsx", ".xls"}
            Dim File As String = IO.Path.Combine(Folder, CustomerCode & Extension)
            If IO.File.Exists(File) Then Return File
        Next
        Return Nothing
    End Function

    Public Shared Function ExistFollowUp(ByVal CustomerCode As String) As Boolean
        Return FileOf(CustomerCode) IsNot Nothing
    End Function
End Class
