Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

''' <summary>
''' The scratch database for the cspSeek/cspCalculate tests: the program's globals point at
''' `test` on the local MariaDB, and the master tables the two modules read are created there
''' (column names as in the schema) when missing.
''' </summary>
Friend Module CspDb

    Friend Const ConnectionString As String =
        "Server=127.0.0.1;Port=3306;Uid=stat;Pwd=stat;Database=test;CharSet=utf8mb4;SslMode=None;AllowPublicKeyRetrieval=true"

    Private ReadOnly Tables() As String = {
        "CREATE TABLE IF NOT EXISTS test.sk (sk_code VARCHAR(10) NOT NULL, sk_ymd CHAR(8) NOT NULL, sk_kormyung VARCHAR(255) NOT NULL DEFAULT '', PRIMARY KEY (sk_code, sk_ymd)) DEFAULT CHARSET=utf8mb4",
        "CREATE TABLE IF NOT EXISTS test.ys (ys_code VARCHAR(20) NOT NULL PRIMARY KEY, ys_hcode CHAR(2) NOT NULL DEFAULT '', ys_mcode CHAR(2) NOT NULL DEFAULT '', ys_jungji CHAR(8) NOT NULL DEFAULT '') DEFAULT CHARSET=utf8mb4",
        "CREATE TABLE IF NOT EXISTS test.jk (jk_code VARCHAR(20) NOT NULL, jk_ymd CHAR(8) NOT NULL, jk_ycode VARCHAR(9) NOT NULL DEFAULT '', jk_kormyung VARCHAR(255) NOT NULL DEFAULT '', PRIMARY KEY (jk_code, jk_ymd)) DEFAULT CHARSET=utf8mb4",
        "CREATE TABLE IF NOT EXISTS test.wj (wj_chart CHAR(8) NOT NULL PRIMARY KEY, wj_suname VARCHAR(50) NOT NULL DEFAULT '', wj_jumin VARCHAR(48) NOT NULL DEFAULT '', wj_enctype VARCHAR(1) NOT NULL DEFAULT 'Y', wj_sex CHAR(1) NOT NULL DEFAULT '', wj_birthday CHAR(8) NOT NULL DEFAULT '', wj_post VARCHAR(6) NOT NULL DEFAULT '', wj_bunji VARCHAR(100) NOT NULL DEFAULT '', wj_juso VARCHAR(255) NOT NULL DEFAULT '', wj_tel VARCHAR(20) NOT NULL DEFAULT '', wj_hptel VARCHAR(20) NOT NULL DEFAULT '') DEFAULT CHARSET=utf8mb4",
        "CREATE TABLE IF NOT EXISTS test.pt (pt_post VARCHAR(6) NOT NULL PRIMARY KEY, pt_myung VARCHAR(100) NOT NULL DEFAULT '') DEFAULT CHARSET=utf8mb4",
        "CREATE TABLE IF NOT EXISTS test.hospitalinfo (hinfo_saup CHAR(2) NOT NULL, hinfo_ymd CHAR(8) NOT NULL, hinfo_check CHAR(1) NOT NULL DEFAULT '', hinfo_secu CHAR(1) NOT NULL DEFAULT '', hinfo_infect CHAR(1) NOT NULL DEFAULT '', hinfo_infectgrade CHAR(1) NOT NULL DEFAULT '', hinfo_infectgasan CHAR(1) NOT NULL DEFAULT '', hinfo_ldrgquality CHAR(1) NOT NULL DEFAULT '', PRIMARY KEY (hinfo_saup, hinfo_ymd)) DEFAULT CHARSET=utf8mb4"}

    ''' <summary>
    ''' Points myCon at a connection of its own and WSREC.DBDir at `test`, and makes sure the tables
    ''' exist. Dispose puts the program's globals back as they were.
    ''' </summary>
    Friend Class Scope
        Implements IDisposable
        Private ReadOnly oldCon As MySqlConnection = myCon
        Private ReadOnly oldDb As String = WSREC.DBDir

        Friend Sub New()
            myCon = New MySqlConnection(ConnectionString)
            myCon.Open()
            WSREC.DBDir = "test"
            For Each ddl As String In Tables
                Exec(ddl)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            myCon.Dispose()
            myCon = oldCon
            WSREC.DBDir = oldDb
        End Sub
    End Class

    ''' <summary>Runs a statement on myCon with @name/value pairs as parameters.</summary>
    Friend Sub Exec(sql As String, ParamArray nameValues() As Object)
        Using cmd As New MySqlCommand(sql, myCon)
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), nameValues(i + 1))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
