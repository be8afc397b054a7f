Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports Xunit

''' <summary>
''' Database access, the resident-number encoding, the mappers and the standard tables against the
''' local MariaDB (user stat, scratch database test). Each test uses a connection of its own.
''' </summary>
Public Class ModCommonDbTests
    Implements IDisposable

    Private Const ConnectionString As String =
        "Server=127.0.0.1;Port=3306;Uid=stat;Pwd=stat;Database=test;CharSet=utf8mb4;SslMode=None;AllowPublicKeyRetrieval=true"

    ''' <summary>
    ''' Each test instance opens its own connection, so temporary tables from one test stay out of
    ''' the others.
    ''' </summary>
    Private ReadOnly con As New MySqlConnection(ConnectionString)

    Public Class Row
        Public Property Code As String
        Public Property Myung As String
        Public Property Cnt As Integer
    End Class

    Public Sub New()
        con.Open()
        ' EncKey is a program global and must be set before any Encryptsql, Decryptsql or
        ' DecryptValue call.
        EncKey = "stat-jumin-key"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        con.Dispose()
    End Sub

    <Fact>
    Public Sub ResidentNumbersRoundTripThroughTheDatabase()
        My_EXECUTE(con, "CREATE TEMPORARY TABLE mc_enc (id INT, x_jumin VARCHAR(48), x_enctype CHAR(1))")
        ' Row 2 is stored in plain form with enctype N, so DecryptValue must pass it through while
        ' rows 1 and 3 are decrypted.
        My_EXECUTE(con, "INSERT INTO mc_enc VALUES (1, " & Encryptsql("8501011234567") & ", 'Y'), (2, '9002022345678', 'N'), (3, '7703031234567', 'Y')")

        ' Decryptsql decrypts in SQL under the alias jm, and the raw x_jumin is selected too for
        ' the check below.
        Dim dt As DataTable = My_SELECT(con, "SELECT id, " & Decryptsql("x_jumin", "jm") & ", x_enctype, x_jumin FROM mc_enc ORDER BY id", "test")
        Assert.Equal("8501011234567", DecryptValue(dt.Rows(0)("jm") & "", dt.Rows(0)("x_enctype") & ""))
        Assert.Equal("9002022345678", DecryptValue(dt.Rows(1)("jm") & "", dt.Rows(1)("x_enctype") & ""))
        Assert.Equal("7703031234567", DecryptValue(dt.Rows(2)("jm") & "", dt.Rows(2)("x_enctype") & ""))
        ' stored form is not the number; decrypted outside the server it gives the same number
        Dim stored As String = dt.Rows(0)("x_jumin") & ""
        Assert.NotEqual("8501011234567", stored)
        Assert.Equal("8501011234567", DecryptValue(stored, "Y"))
    End Sub

    <Fact>
    Public Sub ColumnsMapToPropertiesWithoutTheirPrefix()
        ' Each column maps to the property named after its underscore, so gm_code goes to Code and
        ' xx_cnt to Cnt; @Code is bound from the anonymous object, and the doubled quote comes
        ' back as a single one.
        Dim r As Row = DpQueryFirst(Of Row)(con, "SELECT @Code AS gm_code, 'x''y' AS gm_myung, 3 AS xx_cnt", New With {.Code = "C1"}, "test")
        Assert.Equal("C1", r.Code) : Assert.Equal("x'y", r.Myung) : Assert.Equal(3, r.Cnt)

        ' With no rows, DpQueryFirst still returns a Row object, whose properties are left unset.
        Dim none As Row = DpQueryFirst(Of Row)(con, "SELECT 'a' AS gm_code FROM DUAL WHERE 1 = 0", Nothing, "test")
        Assert.NotNull(none) : Assert.Null(none.Code)

        ' A scalar query with no rows gives an empty string for String, and a NULL gives 0 for
        ' Double.
        Assert.Equal("", DpQuerySingle(Of String)(con, "SELECT 'a' FROM DUAL WHERE 1 = 0"))
        Assert.Equal(0.0, DpQuerySingle(Of Double)(con, "SELECT NULL"))
        ' The second SELECT takes the column name of the first, so both rows map.
        Assert.Equal(2, DpQuery(Of Row)(con, "SELECT 'a' AS r_code UNION ALL SELECT 'b'").Count)
    End Sub

    <Fact>
    Public Sub ExecuteGivesTheInsertIdAndRunsInTheNamedDatabase()
        My_EXECUTE(con, "CREATE TEMPORARY TABLE mc_auto (a_auto BIGINT AUTO_INCREMENT PRIMARY KEY, a_v VARCHAR(5))", "test")
        Dim id1 As Double, id2 As Double
        ' REPLACE with a NULL key gets a new auto-increment value, which comes back through the
        ' last argument.
        My_EXECUTE(con, "REPLACE INTO mc_auto (a_auto, a_v) VALUES (NULL, 'a')", "test", id1)
        My_EXECUTE(con, "REPLACE INTO mc_auto (a_auto, a_v) VALUES (NULL, 'b')", "test", id2)
        ' The two inserts follow each other on one connection, so the second id is the first plus
        ' one.
        Assert.True(id1 > 0) : Assert.Equal(id1 + 1, id2)

        ' The database argument makes My_SELECT run in that database, as DATABASE() shows.
        Assert.Equal("information_schema", My_SELECT(con, "SELECT DATABASE() AS db", "information_schema").Rows(0)("db").ToString().ToLower())
        ' A query that matches nothing still gives a DataTable, with zero rows.
        Assert.Equal(0, My_SELECT(con, "SELECT 1 FROM DUAL WHERE 1 = 0", "test").Rows.Count)
    End Sub

    <Fact>
    Public Sub StandardTablesAreCreatedWhenMissing()
        ' The tables are permanent, so leftovers from an earlier run are dropped first.
        My_EXECUTE(con, "DROP TABLE IF EXISTS test.jr209912, test.jy209912, test.sn2099")
        ' With False as the last argument, TableExist only checks and reports the table missing.
        Assert.False(TableExist(con, "jinryo", "test", "jr209912", False))
        ' Creating the jinryo kind makes both the jr and the jy table.
        TableCreate(con, "jinryo", "test", "jr209912", "jy209912")
        Assert.True(TableExist(con, "jinryo", "test", "jr209912"))
        ' The upper-case name is still found.
        Assert.True(TableExist(con, "jinryo", "test", "JY209912"))
        My_EXECUTE(con, "INSERT INTO jr209912 (jr_saup, jr_chart, jr_jumin) VALUES ('01', '00000001', " & Encryptsql("8501011234567") & ")")
        ' The insert gives no jr_enctype, so the column defaults to Y.
        Assert.Equal("Y", My_SELECT(con, "SELECT jr_enctype FROM jr209912", "test").Rows(0)(0))

        ' sn2099 was dropped above and is not created anywhere else, so True as the last argument
        ' makes TableExist create the missing table.
        Assert.True(TableExist(con, "sunap", "test", "sn2099", True))
        My_EXECUTE(con, "CREATE TEMPORARY TABLE mc_tmp (a INT)")
        ' A temporary table on this connection counts as existing.
        Assert.True(TableExist(con, "", "test", "mc_tmp"))
        ' A database that does not exist gives False rather than an error.
        Assert.False(TableExist(con, "", "no_such_database_x", "jr209912"))
        ' This cleanup runs only if every assert above passed.
        My_EXECUTE(con, "DROP TABLE IF EXISTS test.jr209912, test.jy209912, test.sn2099")
    End Sub

    <Fact>
    Public Sub SetupRowsFillTheSiteAndUnitRecords()
        ' SetupRead writes the globals WSREC and WKSREC, so both are saved and put back in
        ' Finally.
        Dim oldWs As wsRecord = WSREC, oldUnits As wksRecord() = CType(WKSREC.Clone(), wksRecord())
        Try
            ' A temporary setup table hides any permanent test.setup on this connection.
            My_EXECUTE(con, "CREATE TEMPORARY TABLE setup (su_kwamok CHAR(2) NOT NULL DEFAULT '', su_no VARCHAR(20) NOT NULL, su_value VARCHAR(255) NOT NULL DEFAULT '')")
            ' An empty su_kwamok marks a setting for the whole site; the other rows belong to
            ' units 02 and 01.
            My_EXECUTE(con, "INSERT INTO setup VALUES ('', 'JinryoDir', 'jinryo'), ('', 'cityyn', 'Y'), ('', 'Setup42', 'Yes'), " &
                       "('02', 'kSetup11', 'Y'), ('01', '040', 'image')")
            SetupRead(con, "test")
            ' DBDir takes the database passed to SetupRead.
            Assert.Equal("test", WSREC.DBDir)
            Assert.Equal("jinryo", WSREC.JinryoDir)
            ' cityyn Y turns into True; HanbangYn has no row, so it stays False.
            Assert.True(WSREC.CityYn) : Assert.False(WSREC.HanbangYn)
            ' Setup42 keeps its text as stored, and MisDir, with no row, is empty.
            Assert.Equal("Yes", WSREC.Setup42) : Assert.Equal("", WSREC.MisDir)
            ' Unit 02's kSetup11 row sets only that unit, so index 1 stays empty.
            Assert.Equal("Y", WKSREC("02").kSetup11) : Assert.Equal("", WKSREC(1).kSetup11)
            Assert.True(GetHanbangBySaup("02"))
        Finally
            WSREC = oldWs
            WKSREC = oldUnits
        End Try
    End Sub

End Class
