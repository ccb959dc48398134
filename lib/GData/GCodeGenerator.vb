''' <summary>
''' The next free code of a company's sale profiles, groups, calendars, currencies, and the code of a
''' ticket made of its product type, customer type and validity.
''' </summary>
Public Class GCodeGenerator
    ''' <summary>One more than the highest numeric Code of Table's rows of the company.</summary>
    Public Shared Function GetNextCode(ByVal Table As String, ByVal Company As GCompany, ByRef Code As String) As Boolean
        Return NextCode(Table, Company.Code.Value, Code)
    End Function

    ''' <summary>
    ''' Codes that don't parse as integers are skipped: for codes "3", "A7" and "12" the result is
    ''' "13", and with no rows it is "1".
    ''' </summary>
    Private Shared Function NextCode(ByVal Table As String, ByVal CompanyCode As String, ByRef Code As String) As Boolean
        Dim Max As Integer = 0
        ' Table is concatenated into the statement rather than bound, and the table needs a
        ' CompanyCode column.
        For Each Row In GGData.DataBase.Query("SELECT Code FROM " & Table & " WHERE CompanyCode=@p0", CompanyCode)
            Dim n As Integer
            If Integer.TryParse(CStr(Row("Code")), n) AndAlso n > Max Then Max = n
        Next
        Code = CStr(Max + 1)
        Return True
    End Function

    Public Shared Function GetNextCashDeskModelCode(ByVal Company As GCompany, ByRef Code As String) As Boolean
        Return NextCode("CashDeskModel", Company.Code.Value, Code)
    End Function

    Public Shared Function GetNextGroupCode(ByVal Company As GCompany, ByVal GroupType As GDeclaration.EGroupTypeCode, ByRef Code As String) As Boolean
        ' GroupType is not in the query, so all group types of a company share one numbering.
        Return NextCode("TGroup", Company.Code.Value, Code)
    End Function

    Public Shared Function GetNextCalendarCode(ByVal Company As GCompany, ByRef Code As String) As Boolean
        Return NextCode("Calendar", Company.Code.Value, Code)
    End Function

    Public Shared Function GetNextCurrencyCode(ByVal Company As GCompany, ByRef Code As String) As Boolean
        Dim Max As Integer = 0
        ' No company filter: currency codes are numbered across every company.
        For Each Row In GGData.DataBase.Query("SELECT Code FROM TCurrency")
            Dim n As Integer
            If Integer.TryParse(CStr(Row("Code")), n) AndAlso n > Max Then Max = n
        Next
        Code = CStr(Max + 1)
        Return True
    End Function

    Public Shared Function GetTicketCode(ByVal Company As GCompany, ByVal ProductType As GProductType, ByVal CustomerType As GCustomerType, ByVal Validity As GValidity, ByRef Code As String) As Boolean
        ' Plain concatenation with no separator, e.g. "P", "A" and "1" give "PA1".
        Code = ProductType.Code.Value & CustomerType.Code.Value & Validity.Code.Value
        Return True
    End Function
End Class
