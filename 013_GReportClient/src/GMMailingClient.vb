''' <summary>
''' Creates a MailingClient table whose column names are localized message texts, fills it one
''' client at a time, and writes a semicolon-separated CSV log alongside. CreateMailingClientTable
''' drops any existing table, recreates it, points FileLog at workdb\MailingClient.csv and logs the
''' header from MakeTitle; AddNewMailingClient then inserts a row and logs that client.
''' CopyClientToMailingClient fills a GMailingClient from a GClient, turning each list code into a
''' label through a FindInfo query on tmpInfoLabel. The three database methods return False on
''' failure, record class, method and info in GRCI.Error, and open their own transaction only when
''' GCommit is True.
''' </summary>
Public Class GMMailingClient

    ''' <summary>
    ''' Shared by CreateMailingClientTable, which sets its path and writes the header, and
    ''' AddNewMailingClient, which adds one line per client; its path is set nowhere else.
    ''' </summary>
    Private FileLog As New GBasic.GLogFile

    ''' <summary>
    ''' Each member's value is the message number passed to MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ...) to get a
    ''' column title. ECTNotExist (0) supplies the error text when the table cannot be created.
    ''' Values follow declaration order, so inserting or reordering members changes which title
    ''' every lookup returns. Column order itself is set by the SQL statements, not by this enum.
    ''' </summary>
    Private Enum ECreateTable
        ECTNotExist
        ECTName
        ECTSurname
        ECTBirthDate
        ECTAddress1
        ECTAddress2
        ECTAddress3
        ECTPostCode
        ECTTown
        ECTCountryCode
        ECTCountryLabel
        ECTNationalityCode
        ECTNationalityLabel
        ECTTelephonNumber
        ECTFaxNumber
        ECTMail
        ECTIdentityCode
        ECTIdentityLabel
        ECTIdentityNum
        ECTComment
        ECTHeadingCode
        ECTHeadingLabel
        ECTAddress4
        ECTMobilePhone
    End Enum


    ''' <summary>
    ''' Trims the title and wraps it in square brackets so a title holding spaces can serve as a
    ''' column name, e.g. " Post code " gives "[Post code]".
    ''' </summary>
    Private Function MakeColumnName(ByVal Src As String) As String

        MakeColumnName = "[" & Src.Trim & "]"

    End Function

    ''' <summary>
    ''' The column list comes from the same message lookups used by CreateMailingClientTable, so the
    ''' titles must resolve to the same text they had when the table was created. The list has 23
    ''' columns and the VALUES part must give 23 values in the same order; note that Address4
    ''' follows Address3 and MobilePhone follows TelephonNumber, as in the CREATE TABLE statement.
    ''' </summary>
    Public Function AddNewMailingClient(ByRef MailingClient As GMailingClient, ByRef GCommit As Boolean) As Boolean
        Dim RC As Boolean
        Dim Req As String

        RC = True
        Req = "INSERT INTO MailingClient("
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTName)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTSurname)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTBirthDate)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress1)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress2)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress3)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress4)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTPostCode)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTTown)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTCountryCode)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTCountryLabel)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTNationalityCode)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTNationalityLabel)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTTelephonNumber)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTMobilePhone)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTFaxNumber)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTMail)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTIdentityCode)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTIdentityLabel)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTIdentityNum)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTComment)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTHeadingCode)) & ","
        Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTHeadingLabel)) & ")"


        ' Each value is appended at the position of its column in the list above; adding a column
        ' means adding it at the same place here, in CreateMailingClientTable and, if it belongs
        ' in the CSV, in MakeTitle.
        Req = Req & " VALUES ("
        Req = Req & MailingClient.Name.VBtoSQL
        Req = Req & "," & MailingClient.SurName.VBtoSQL
        ' The date is rendered through DateTimeVBtoSQL with the database type, so the literal's
        ' format follows the connected database rather than a fixed pattern.
        Req = Req & "," & MailingClient.BirthDate.DateTimeVBtoSQL(MDB.BaseType)
        Req = Req & "," & MailingClient.Address1.VBtoSQL
        Req = Req & "," & MailingClient.Address2.VBtoSQL
        Req = Req & "," & MailingClient.Address3.VBtoSQL
        Req = Req & "," & MailingClient.Address4.VBtoSQL
        Req = Req & "," & MailingClient.PostCode.VBtoSQL
        Req = Req & "," & MailingClient.Town.VBtoSQL

        ' A code of "*" is stored as an empty code. The object is changed in place, so the caller
        ' and the CSV line logged below also see the empty value. The same rule applies to the
        ' nationality, identity and heading codes further down.
        If (MailingClient.CountryCode.Value = "*") Then
            MailingClient.CountryCode.Value = ""
        End If
        Req = Req & "," & MailingClient.CountryCode.VBtoSQL
        Req = Req & "," & MailingClient.CountryLabel.VBtoSQL
        If (MailingClient.NationalityCode.Value = "*") Then
            MailingClient.NationalityCode.Value = ""
        End If
        Req = Req & "," & MailingClient.NationalityCode.VBtoSQL
        Req = Req & "," & MailingClient.NationalityLabel.VBtoSQL
        Req = Req & "," & MailingClient.TelephonNumber.VBtoSQL
        Req = Req & "," & MailingClient.MobilePhone.VBtoSQL
        Req = Req & "," & MailingClient.FaxNumber.VBtoSQL
        Req = Req & "," & MailingClient.Mail.VBtoSQL
        If (MailingClient.IdentityCode.Value = "*") Then
            MailingClient.IdentityCode.Value = ""
        End If
        Req = Req & "," & MailingClient.IdentityCode.VBtoSQL
        Req = Req & "," & MailingClient.IdentityLabel.VBtoSQL
        Req = Req & "," & MailingClient.IdentityNum.VBtoSQL
        Req = Req & "," & MailingClient.Comment.VBtoSQL
        If (MailingClient.HeadingCode.Value = "*") Then
            MailingClient.HeadingCode.Value = ""
        End If
        Req = Req & "," & MailingClient.HeadingCode.VBtoSQL
        Req = Req & "," & MailingClient.HeadingLabel.VBtoSQL
        Req = Req & ")"

        ' With GCommit True the insert runs in its own transaction, and a failed BeginTransaction
        ' skips the query and leaves RC False; with GCommit False the statement runs inside
        ' whatever transaction the caller holds. EndTransaction receives the outcome either way.
        If (GCommit) Then RC = MDB.BeginTransaction
        If RC Then
            RC = MDB.ExecuteQuery(Req)
        End If
        If (GCommit) Then MDB.EndTransaction(RC)

        ' Name and surname identify the failing client in the error record.
        If (Not RC) Then
            GRCI.Error.Class = "GMMailingClient"
            GRCI.Error.Method = "AddNewMailingClient"
            GRCI.Error.Info = MailingClient.Name.Value & " " & MailingClient.SurName.Value

        End If

        ' The client line is written to the CSV whether or not the insert succeeded.
        FileLog.Log(MailingClient.ToString, False, True)

        AddNewMailingClient = RC

    End Function

    ''' <summary>
    ''' Removes every row but keeps the table and its columns. The CSV log is left untouched, so it
    ''' can still hold lines for clients that are no longer in the table.
    ''' </summary>
    Public Function DeleteAllMailingClient(ByRef GCommit As Boolean) As Boolean
        Dim RC As Boolean
        Dim Req As String

        RC = True
        Req = "DELETE FROM MailingClient"
        If GCommit Then RC = GGlobal.MDB.BeginTransaction
        If RC Then
            RC = GGlobal.MDB.ExecuteQuery(Req)
        End If
        If GCommit Then GGlobal.MDB.EndTransaction(RC)

        If (Not RC) Then
            GRCI.Error.Class = "GMMailingClient"
            GRCI.Error.Method = "DeleteAllMailingClient"
            ' No single row is involved, so the method name is repeated as the info text.
            GRCI.Error.Info = "DeleteAllMailingClient"

        End If

        DeleteAllMailingClient = RC

    End Function

    ''' <summary>
    ''' Copies the client fields into MailingClient and resolves four labels (country, nationality,
    ''' identity, heading) with one FindInfo query each. A label whose code is not found comes back
    ''' empty and does not cause failure. The result is False when the copied name is empty; any
    ''' other empty field is accepted.
    ''' </summary>
    Public Function CopyClientToMailingClient(ByRef Client As GGCLient.GClient, ByRef MailingClient As GMailingClient) As Boolean
        Dim RC As Boolean

        RC = True

        MailingClient.Name.Value = Client.Name.Value
        MailingClient.SurName.Value = Client.SurName.Value
        MailingClient.BirthDate.Value = Client.BirthDate.Value
        MailingClient.Address1.Value = Client.Address1.Value
        MailingClient.Address2.Value = Client.Address2.Value
        MailingClient.Address3.Value = Client.Address3.Value
        MailingClient.Address4.Value = Client.Address4.Value
        MailingClient.PostCode.Value = Client.PostCode.Value
        MailingClient.Town.Value = Client.Town.Value
        ' The list code is copied as is, so a "*" code reaches the mailing client unchanged and is
        ' blanked only when AddNewMailingClient inserts it.
        MailingClient.CountryCode.Value = Client.Country_ListCode.Value
        MailingClient.CountryLabel.Value = FindInfo(Client.CompanyCode, UpgradeSupport.GGCLientGGCGlobal_definst.GGC.CConfig.InfoListCountry, Client.Country_ListCode).Value
        MailingClient.NationalityCode.Value = Client.Nationality_ListCode.Value
        MailingClient.NationalityLabel.Value = FindInfo(Client.CompanyCode, UpgradeSupport.GGCLientGGCGlobal_definst.GGC.CConfig.InfoListNationality, Client.Nationality_ListCode).Value
        MailingClient.TelephonNumber.Value = Client.TelephonNumber.Value
        ' The mobile number comes from the client's MobilNumber field.
        MailingClient.MobilePhone.Value = Client.MobilNumber.Value
        MailingClient.FaxNumber.Value = Client.FaxNumber.Value
        MailingClient.Mail.Value = Client.Mail.Value
        MailingClient.IdentityCode.Value = Client.Identity_ListCode.Value
        MailingClient.IdentityLabel.Value = FindInfo(Client.CompanyCode, UpgradeSupport.GGCLientGGCGlobal_definst.GGC.CConfig.InfoListIdentity, Client.Identity_ListCode).Value
        MailingClient.Comment.Value = Client.Comment.Value
        MailingClient.HeadingCode.Value = Client.Heading_ListCode.Value
        MailingClient.HeadingLabel.Value = FindInfo(Client.CompanyCode, UpgradeSupport.GGCLientGGCGlobal_definst.GGC.CConfig.InfoListHeading, Client.Heading_ListCode).Value

        If (MailingClient Is Nothing) OrElse (MailingClient.Name.Value = "") Then RC = False

        CopyClientToMailingClient = RC

    End Function

    ''' <summary>
    ''' Looks up one label in tmpInfoLabel by company, list code and code, restricted to info rows.
    ''' A label is returned only when the query succeeds with exactly one row. A failed query, zero
    ''' rows or several matching rows (e.g. MaxRow = 2) all give an empty string. A new GBString is
    ''' returned on each call.
    ''' </summary>
    Private Function FindInfo(ByRef CompanyCode As GBasic.GBString, ByRef InfoList_Code As GBasic.GBString, ByRef Code As GBasic.GBString) As GBasic.GBString
        Dim RC As Boolean
        Dim MaxRow As Integer
        Dim Req As String
        Dim R As New GBasic.GBString
        Dim Infos As GBasic.GMDBResultSet

        Infos = Nothing
        Req = "SELECT Label FROM tmpInfoLabel"
        ' No "=" is written here, so VBtoSQLEgal must supply the comparison operator together with
        ' the literal.
        Req = Req & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        Req = Req & " AND InfoList_Code" & InfoList_Code.VBtoSQLEgal
        Req = Req & " AND Code" & Code.VBtoSQLEgal
        ' The enum member is concatenated as its numeric value.
        Req = Req & " AND InfoType=" & GGCLient.GGCTypeOrder.GGCTOInfo
        RC = UpgradeSupport.GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResult(Req, Infos, MaxRow)
        If (RC) And (MaxRow = 1) Then
            R.SQLToVB(Infos.rdoColumns("Label").Value)
        Else
            R.Value = ""
        End If

        ' The result set is closed whenever one was returned, including when the row count was not
        ' 1.
        If (Not Infos Is Nothing) Then
            Infos.Close()
        End If

        FindInfo = R

    End Function

    ''' <summary>
    ''' Checks whether the table exists by running SELECT * on it. A successful query leads to DROP
    ''' TABLE; a failed query is taken to mean there is no table, and RC is reset to True. CREATE
    ''' TABLE runs only if the drop succeeded or was not needed. With GCommit True, the drop and the
    ''' create each run in their own transaction.
    ''' </summary>
    Public Function CreateMailingClientTable(ByRef GCommit As Boolean) As Boolean
        Dim RC As Boolean
        Dim RSCopy As DAO.Recordset = Nothing
        Dim Req As String
        Dim MaxRow As Integer

        Req = "SELECT * FROM MailingClient"
        RC = MDB.ExecuteQueryWithResult(Req, RSCopy, MaxRow)
        ' The probe recordset is closed at once; only whether the query succeeded is used.
        If (Not RSCopy Is Nothing) Then RSCopy.Close()

        If (RC) Then
            Req = "DROP TABLE MailingClient"
            If GCommit Then RC = GGlobal.MDB.BeginTransaction
            If RC Then
                RC = GGlobal.MDB.ExecuteQuery(Req)
            End If
            If GCommit Then GGlobal.MDB.EndTransaction(RC)
        Else
            RC = True
        End If


        If (RC) Then
            ' Every column allows NULL. Code columns are VARCHAR(5), the post code is 16, the
            ' identity number is 15 and the other text columns are 64; these widths bound what
            ' AddNewMailingClient can store. Column order must match the INSERT list.
            Req = "CREATE TABLE MailingClient ("
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTName)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTSurname)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTBirthDate)) & " DATETIME NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress1)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress2)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress3)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress4)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTPostCode)) & " VARCHAR(16) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTTown)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTCountryCode)) & " VARCHAR(5) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTCountryLabel)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTNationalityCode)) & " VARCHAR(5) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTNationalityLabel)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTTelephonNumber)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTMobilePhone)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTFaxNumber)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTMail)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTIdentityCode)) & " VARCHAR(5) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTIdentityLabel)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTIdentityNum)) & " VARCHAR(15) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTComment)) & " VARCHAR(64) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTHeadingCode)) & " VARCHAR(5) NULL,"
            Req = Req & MakeColumnName(MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTHeadingLabel)) & " VARCHAR(64) NULL"
            Req = Req & ")"


            If GCommit Then RC = GGlobal.MDB.BeginTransaction
            If RC Then
                RC = GGlobal.MDB.ExecuteQuery(Req)
            End If
            If GCommit Then GGlobal.MDB.EndTransaction(RC)

        End If

        If Not RC Then
            GRCI.Error.Class = "GMMailingClient"
            GRCI.Error.Method = "CreateMailingClientTable"
            ' The ECTNotExist message supplies the error text whether the drop or the create
            ' failed.
            GRCI.Error.Info = MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTNotExist)
        End If

        ' The log is set up even when table creation failed, so the CSV gets a fresh header
        ' regardless of RC.
        FileLog.Init(UpgradeSupport.GBasicGBGlobal_definst.GB.G7Path & "\workdb\MailingClient.csv")
        FileLog.Reset()
        FileLog.Log(MakeTitle, False, True)

        CreateMailingClientTable = RC


    End Function

    ''' <summary>
    ''' Builds the CSV header line of 19 titles separated by ";" with no trailing separator. The
    ''' header leaves out the four code columns (country, nationality, identity, heading) and keeps
    ''' their labels, so it has fewer fields than the table's 23 columns. Rows logged by
    ''' AddNewMailingClient come from GMailingClient.ToString and are read against this order.
    ''' </summary>
    Private Function MakeTitle() As String
        Dim Title As String

        Title = MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTName) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTSurname) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTBirthDate) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress1) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress2) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress3) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTAddress4) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTPostCode) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTTown) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTCountryLabel) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTNationalityLabel) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTTelephonNumber) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTMobilePhone) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTFaxNumber) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTMail) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTIdentityLabel) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTIdentityNum) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTComment) & ";"
        Title = Title & MMessage.FindMessage(EGGCDomain.EGGCDMailingClient, ECreateTable.ECTHeadingLabel)
        MakeTitle = Title
    End Function

End Class
