''' <summary>The rules of GBasic that the parts' jobs rest on: ini reading, SQL literals, ids, data bases.</summary>
Public Class GBasicTests
    ''' <summary>
    ''' Each call makes a new folder under the system temp path, named with a GUID in "N" form (no
    ''' dashes), so no two tests share files. The folder is not removed afterwards.
    ''' </summary>
    Private Shared Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "gbasic-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Checks GConfig against a file with two sections. Section and key names match regardless of
    ''' case ("DATABASE" finds [Database], "Message" finds "message"). The "; note" line and the
    ''' spaces around "=" are skipped. A missing key returns False and leaves the default in v.
    ''' Writing to one section leaves a key of the same name in another section unchanged.
    ''' </summary>
    <Fact>
    Public Sub ConfigReadsKeysOfItsSectionAndWritesBack()
        Dim file As String = Path.Combine(TempDir(), "a.ini")
        IO.File.WriteAllText(file, "[Other]" & vbLf & "Message=x" & vbLf & "[Database]" & vbLf & "; note" & vbLf & "message = Message\GMA.mdb" & vbLf)
        Dim c As New GConfig
        c.Init(file)
        Dim v As String = Nothing
        Assert.True(c.ReadString("DATABASE", "Message", "d", v, False))
        Assert.Equal("Message\GMA.mdb", v)
        Assert.False(c.ReadString("Database", "DALTALIN", "DALTALIN", v))
        Assert.Equal("DALTALIN", v)
        Assert.True(c.WriteString("Database", "Server", "(local)"))
        Assert.True(c.WriteString("Database", "Message", "M2"))
        Assert.True(c.ReadString("Database", "Server", "", v))
        Assert.Equal("(local)", v)
        ' [Other] still gives "x" although Message was just rewritten to "M2" in [Database].
        c.ReadString("Other", "Message", "", v)
        Assert.Equal("x", v)
    End Sub

    ''' <summary>
    ''' Checks how values become SQL text. A quote is doubled inside the literal, so l'eau gives
    ''' 'l''eau'. An unset value gives NULL, and an equality test against "" gives " IS NULL".
    ''' </summary>
    <Fact>
    Public Sub ValuesGiveSqlLiteralsAndNull()
        Assert.Equal("'l''eau'", New GBString("l'eau").VBtoSQL())
        Assert.Equal("NULL", New GBString().VBtoSQL())
        Assert.Equal(" IS NULL", GBString.VBtoSQLEgal(""))
        Dim d As New GBDate(New Date(2024, 3, 5, 14, 7, 9))
        Assert.Equal("'2024-03-05 14:07:09'", d.DateTimeVBtoSQL(GDeclaration.EDBDriverType.gServer))
        ' The same date is written month first between # for Access (5 March gives 03/05/2024),
        ' and year first in quotes for the server driver.
        Assert.Equal("#03/05/2024 14:07:09#", d.DateTimeVBtoSQL(GDeclaration.EDBDriverType.gAccess))
        Assert.Equal("'2024-03-05 00:00:00'", d.DateVBtoSQL(GDeclaration.EDBDriverType.gServer))
        d.SetDateTimeNull()
        Assert.Equal("NULL", d.DateTimeVBtoSQL(GDeclaration.EDBDriverType.gServer))
        Dim n As New GBDouble(1.5)
        Assert.Equal("=1.5", n.VBtoSQLEgal())
        n.SQLToVB(DBNull.Value)
        Assert.True(n.DoubleIsNull())
        Assert.Equal("NULL", n.VBtoSQL())
        ' True is -1 for Access and 1 for the server driver.
        Assert.Equal("-1", GBBoolean.VBtoSQL(True, GDeclaration.EDBDriverType.gAccess))
        Assert.Equal("1", New GBBoolean(True).VBtoSQL(GDeclaration.EDBDriverType.gServer))
    End Sub

    ''' <summary>
    ''' FormatId joins the company code and the code with "-". The two Get functions split that id
    ''' back, keeping the brackets of "A[K]". The Luhn case only checks that these inputs give 3.
    ''' </summary>
    <Fact>
    Public Sub IdsSplitAsTheyAreMade()
        Dim id As String = GGBasic.FormatId(New GBString("CAT"), New GBString("A[K]"))
        Assert.Equal("CAT-A[K]", id)
        Assert.Equal("A[K]", GGBasic.GetCodeFromId(id).Value)
        Assert.Equal("CAT", GGBasic.GetCompanyCodeFromId(id).Value)
        Assert.Equal(3, GGBasic.LuhnCheck("799273", "9871"))
    End Sub

    ''' <summary>
    ''' The test sets GPATH for the whole process, and it stays set after the test. GB.Init then
    ''' finds Db\T.sql under the temp root, and GMDB.Init("T") builds its data base from that
    ''' script.
    ''' </summary>
    <Fact>
    Public Sub DataBaseOfADsnIsMadeFromItsScriptAndReportsDuplicates()
        Dim root As String = TempDir()
        Directory.CreateDirectory(Path.Combine(root, "Db"))
        IO.File.WriteAllText(Path.Combine(root, "Db", "T.sql"), "CREATE TABLE Config (ShortName TEXT PRIMARY KEY, LastCall DATETIME, UseOCC INTEGER);")
        Environment.SetEnvironmentVariable("GPATH", root)
        Dim gb As GGBasic = New GBGlobal().GB
        Assert.True(gb.Init(True))
        Dim db As New GMDB
        Assert.True(db.Init("T"))
        Dim d As New GBDate(New Date(2024, 1, 2, 3, 4, 5))
        Assert.True(db.BeginTransaction())
        Assert.True(db.ExecuteQuery("INSERT INTO Config VALUES (" & New GBString("A'B").VBtoSQL(db.BaseType) & "," & d.DateTimeVBtoSQL(db.BaseType) & "," & GBBoolean.VBtoSQL(True, db.BaseType) & ")"))
        Assert.True(db.EndTransaction(True))
        ' A second row with the same primary key 'A''B' is refused, and GB.Error marks it as a
        ' duplicate key.
        Assert.False(db.ExecuteQuery("INSERT INTO Config (ShortName) VALUES ('A''B')"))
        Assert.True(gb.Error.IsDuplicateKeyError)
        Dim rs As GMDBResultSet = Nothing, n As Integer
        Assert.True(db.ExecuteQueryWithResult("SELECT * FROM Config WHERE ShortName" & New GBString("A'B").VBtoSQLEgal(), rs, n))
        Assert.Equal(1, n)
        Dim s As New GBString, d2 As New GBDate, b As New GBBoolean
        ' The column lookup is expected to ignore case ("shortname" finds ShortName). The default
        ' indexer rs("LastCall") is expected to give the same column as rdoColumns.
        s.SQLToVB(rs.rdoColumns("shortname").Value)
        d2.SQLToVB(rs("LastCall").Value)
        b.SQLToVB(rs.rdoColumns("UseOCC").Value, db.BaseType)
        Assert.Equal("A'B", s.Value)
        Assert.Equal(d.Value, d2.Value)
        Assert.True(b.Value)
        rs.MoveNext()
        Assert.True(rs.EOF)
        ' EndTransaction(False) is expected to drop the DELETE, so the row inserted earlier is
        ' still read back.
        Assert.True(db.BeginTransaction())
        db.ExecuteQuery("DELETE FROM Config")
        db.EndTransaction(False)
        Assert.True(db.ExecuteQueryWithResultNoNbr("SELECT * FROM Config", rs))
        Assert.False(rs.EOF)
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Init is expected to fail while neither GMT.mdb nor GMT.sql exists, and to succeed once the
    ''' .sql script sits beside the path. The row with an empty language is the default: "fr" falls
    ''' back to it, and an unknown message number gives "".
    ''' </summary>
    <Fact>
    Public Sub MessagesComeFromTheMessageDataBase()
        Dim file As String = Path.Combine(TempDir(), "GMT.mdb")
        Dim m As New GMMessage
        Assert.False(m.Init(file))
        IO.File.WriteAllText(Path.ChangeExtension(file, ".sql"), "INSERT INTO Message VALUES (1, 2, '', 'No tax rate');INSERT INTO Message VALUES (1, 2, 'de', 'Kein Steuersatz');")
        Assert.True(m.Init(file))
        Assert.Equal("No tax rate", m.FindMessage(1, 2))
        Assert.Equal("Kein Steuersatz", m.FindMessageWithLanguage(1, 2, "de"))
        Assert.Equal("No tax rate", m.FindMessageWithLanguage(1, 2, "fr"))
        Assert.Equal("", m.FindMessage(1, 3))
    End Sub
End Class
