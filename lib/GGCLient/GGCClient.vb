Imports GBasic

''' <summary>
''' The client layer: clients, orders and payments of the company named in INI\GGCLient.ini
''' ([Client] CompanyCode), on the main data base of the data layer.
''' </summary>
Partial Public Class GGCClient
    Public CompanyCode As New GBString
    Public CConfig As New GCConfig

    ''' <summary>
    ''' Each access builds a new GData.GDGlobal and returns its GD, and every data member below goes
    ''' through it. So MDB and DSN are always read from that GD, and the client class itself holds
    ''' no connection.
    ''' </summary>
    Private ReadOnly Property GD() As GData.GGData
        Get
            Return (New GData.GDGlobal).GD
        End Get
    End Property

    ''' <summary>
    ''' A non-empty Company argument takes precedence over the INI file. [Client] CompanyCode is
    ''' read only when the argument is "". CConfig is read from the same file in both cases. The
    ''' result is False when both are empty, and CompanyCode is then "".
    ''' </summary>
    Public Function Init(ByVal Interactive As Boolean, ByVal Company As String) As Boolean
        Dim cfg As New GConfig
        cfg.Init((New GBGlobal).GB.GPath & "\INI\GGCLient.ini")
        If Company = "" Then cfg.ReadString("Client", "CompanyCode", "", Company, False)
        CompanyCode.Value = Company
        CConfig.Read(cfg)
        Return Company <> ""
    End Function

    Public ReadOnly Property IsConnected() As Boolean
        Get
            ' True only while GD holds a main data base object. It is the check to make before
            ' BaseType or the query members, which use MDB without testing it.
            Return GD.MDB IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property DSN() As String
        Get
            Return GD.DSN
        End Get
    End Property

    Public ReadOnly Property BaseType() As GBasic.GDeclaration.EDBDriverType
        Get
            ' Dereferences MDB with no null test, so call it only when IsConnected is True.
            Return GD.MDB.BaseType
        End Get
    End Property

    Public Function ExecuteQueryWithResultNoNbr(ByVal Sql As String, ByRef Rs As GMDBResultSet) As Boolean
        Return GD.MDB.ExecuteQueryWithResultNoNbr(Sql, Rs)
    End Function

    Public Function ExecuteQueryWithResult(ByVal Sql As String, ByRef Rs As GMDBResultSet, ByRef NbRec As Integer) As Boolean
        Return GD.MDB.ExecuteQueryWithResult(Sql, Rs, NbRec)
    End Function

    Public Function GetOrderTableName(ByVal WorkTable As GGCLient.GDeclaration.EOrderWorkTable) As String
        ' Only EOWTHistorical maps to "EditOrder", and every other value maps to "CurrentOrder".
        ' For example, passing the historical value yields "EditOrder".
        Return If(WorkTable = GGCLient.GDeclaration.EOrderWorkTable.EOWTHistorical, "EditOrder", "CurrentOrder")
    End Function

    Public Function GetPaymentTableName(ByVal WorkTable As GGCLient.GDeclaration.EPaymentOrderWorkTable) As String
        Return If(WorkTable = GGCLient.GDeclaration.EPaymentOrderWorkTable.EPOWTHistorical, "EncashPaymentOrder", "CurrentPaymentOrder")
    End Function

    Public Function FindClient(ByVal Company As GBString, ByVal Code As GBString, ByRef Client As GClient) As Boolean
        Dim rs As GMDBResultSet = Nothing
        ' VBtoSQLEgal supplies the comparison that follows each column name. The function returns
        ' False, leaving Client untouched, when the query fails or finds no row. Otherwise only
        ' the first row is used.
        If Not GD.MDB.ExecuteQueryWithResultNoNbr("SELECT * FROM Client WHERE CompanyCode" & Company.VBtoSQLEgal & " AND Code" & Code.VBtoSQLEgal, rs) OrElse rs.EOF Then Return False
        Client = New GClient
        ' Fills every public field of GClient from the column with the same name. Enum fields take
        ' the column's integer converted to that enum. Every other field is an object whose
        ' SQLToVB method receives the column value. A missing column or a failing conversion is
        ' swallowed, so that field keeps its new-object default.
        For Each f As Reflection.FieldInfo In GetType(GClient).GetFields()
            Try
                If f.FieldType.IsEnum Then
                    f.SetValue(Client, [Enum].ToObject(f.FieldType, CInt(rs.rdoColumns(f.Name).Value)))
                Else
                    CallByName(f.GetValue(Client), "SQLToVB", CallType.Method, rs.rdoColumns(f.Name).Value)
                End If
            Catch ex As Exception
                ' a column the Client table doesn't have
            End Try
        Next
        Return True
    End Function
End Class
