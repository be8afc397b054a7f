Imports System.Reflection

Namespace pelnodexModCommon

    Partial Public Module modCommon

        ' ---------------------------------------------------------------- database access
        ' The db argument is the database the statement runs in; "" is the main database (WSREC.DBDir,
        ' or the connection's own database before the setup is read).

        Private Sub UseDb(con As MySqlConnection, db As String)
            Dim target As String = Trim(db & "")
            If target = "" Then target = Trim(WSREC.DBDir & "")
            If target = "" Then target = New MySqlConnectionStringBuilder(con.ConnectionString).Database
            If target <> "" AndAlso Not String.Equals(con.Database, target, StringComparison.OrdinalIgnoreCase) Then
                con.ChangeDatabase(target)
            End If
        End Sub

        Private Function NewCommand(con As MySqlConnection, sql As String, db As String, Optional param As Object = Nothing) As MySqlCommand
            If con Is Nothing Then con = myCon
            UseDb(con, db)
            Dim cmd As New MySqlCommand(sql, con)
            If param IsNot Nothing Then
                For Each p As PropertyInfo In param.GetType().GetProperties()
                    cmd.Parameters.AddWithValue("@" & p.Name, If(p.GetValue(param, Nothing), DBNull.Value))
                Next
            End If
            Return cmd
        End Function

        ''' <summary>Runs the SELECT in db, with param's properties as @name values, and returns its rows
        ''' (an empty table when there are none).</summary>
        Public Function My_SELECT(con As MySqlConnection, sql As String, Optional db As String = "", Optional param As Object = Nothing) As DataTable
            Dim dt As New DataTable
            Using cmd As MySqlCommand = NewCommand(con, sql, db, param), da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>Runs the SELECT in db into a DataSet, its table named tableName.</summary>
        Public Function My_SELECT_dS(con As MySqlConnection, sql As String, db As String, tableName As String) As DataSet
            Dim ds As New DataSet
            Using cmd As MySqlCommand = NewCommand(con, sql, db), da As New MySqlDataAdapter(cmd)
                da.Fill(ds, tableName)
            End Using
            Return ds
        End Function

        ''' <summary>
        ''' Runs the statement(s) in db (the scratch database "test" when omitted); lastId receives
        ''' the id of the last inserted auto-increment row.
        ''' </summary>
        Public Sub My_EXECUTE(con As MySqlConnection, sql As String, Optional db As String = "test", Optional ByRef lastId As Double = 0)
            Using cmd As MySqlCommand = NewCommand(con, sql, db)
                cmd.ExecuteNonQuery()
                lastId = cmd.LastInsertedId
            End Using
        End Sub

        ''' <summary>My_EXECUTE with a command timeout in seconds.</summary>
        Public Sub My_EXECUTE_TIMEOUT(con As MySqlConnection, sql As String, db As String, timeoutSec As Integer)
            Using cmd As MySqlCommand = NewCommand(con, sql, db)
                cmd.CommandTimeout = timeoutSec
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>An open reader on the SELECT; the caller reads and disposes it.</summary>
        Public Function MyReader(con As MySqlConnection, sql As String, db As String) As MySqlDataReader
            Return NewCommand(con, sql, db).ExecuteReader()
        End Function

        ''' <summary>Runs the SELECT on myCon in db and maps the rows to T (see MapRows).</summary>
        Public Function MyQuery(Of T As New)(sql As String, db As String) As List(Of T)
            Return MapRows(Of T)(My_SELECT(myCon, sql, db))
        End Function

        ''' <summary>Rows mapped to T; parameters @name come from the properties of param.</summary>
        Public Function DpQuery(Of T As New)(con As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "test") As IEnumerable(Of T)
            Return MapRows(Of T)(SelectParam(con, sql, param, db))
        End Function

        ''' <summary>The first row mapped to T, or a new empty T when there is none.</summary>
        Public Function DpQueryFirst(Of T As New)(con As MySqlConnection, sql As String, param As Object, db As String) As T
            Dim rows As List(Of T) = MapRows(Of T)(SelectParam(con, sql, param, db))
            Return If(rows.Count > 0, rows(0), New T)
        End Function

        ''' <summary>The first column of the first row as T; with no row (or NULL) 0, or "" for String.</summary>
        Public Function DpQuerySingle(Of T)(con As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "test") As T
            Dim v As Object
            Using cmd As MySqlCommand = NewCommand(con, sql, db, param)
                v = cmd.ExecuteScalar()
            End Using
            If v Is Nothing OrElse IsDBNull(v) Then
                If GetType(T) Is GetType(String) Then Return CType(CObj(""), T)
                Return Nothing
            End If
            Return CType(ConvertTo(v, GetType(T)), T)
        End Function

        ''' <summary>Runs the statement with parameters @name from the properties of param.</summary>
        Public Sub DpExecute(con As MySqlConnection, sql As String, param As Object, db As String)
            Using cmd As MySqlCommand = NewCommand(con, sql, db, param)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private Function SelectParam(con As MySqlConnection, sql As String, param As Object, db As String) As DataTable
            Dim dt As New DataTable
            Using cmd As MySqlCommand = NewCommand(con, sql, db, param), da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Maps each row to a new T: a column fills the writable property of the same name, or else the
        ''' one named like the column without its prefix ("we_ymd" to Ymd), case-insensitively.
        ''' </summary>
        Friend Function MapRows(Of T As New)(dt As DataTable) As List(Of T)
            Dim props As PropertyInfo() = GetType(T).GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(Function(p) p.CanWrite).ToArray()
            Dim map As New List(Of KeyValuePair(Of DataColumn, PropertyInfo))
            For Each col As DataColumn In dt.Columns
                Dim name As String = col.ColumnName
                Dim p As PropertyInfo = props.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If p Is Nothing AndAlso name.Contains("_") Then
                    Dim bare As String = name.Substring(name.IndexOf("_"c) + 1)
                    p = props.FirstOrDefault(Function(x) String.Equals(x.Name, bare, StringComparison.OrdinalIgnoreCase))
                End If
                If p IsNot Nothing Then map.Add(New KeyValuePair(Of DataColumn, PropertyInfo)(col, p))
            Next

            Dim list As New List(Of T)
            For Each dr As DataRow In dt.Rows
                Dim item As New T
                For Each m In map
                    Dim v As Object = dr(m.Key)
                    If Not IsDBNull(v) Then m.Value.SetValue(item, ConvertTo(v, m.Value.PropertyType), Nothing)
                Next
                list.Add(item)
            Next
            Return list
        End Function

        Private Function ConvertTo(v As Object, t As Type) As Object
            Dim target As Type = If(Nullable.GetUnderlyingType(t), t)
            If target Is GetType(String) Then Return CStr(v)
            If target.IsInstanceOfType(v) Then Return v
            Return Convert.ChangeType(v, target)
        End Function

        ' ---------------------------------------------------------------- tables

        ''' <summary>
        ''' True when table exists in db (temporary tables too). With create, a missing standard table
        ''' (see TableCreate) is made first. tableGroup names the kind of database and is not needed here.
        ''' </summary>
        Public Function TableExist(con As MySqlConnection, tableGroup As String, db As String, table As String, Optional create As Boolean = False) As Boolean
            If create Then TableCreate(con, tableGroup, db, table)
            Try
                Using cmd As MySqlCommand = NewCommand(con, "SELECT 1 FROM " & QName(db, table) & " LIMIT 0", db)
                    cmd.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As MySqlException When ex.Number = 1146 OrElse ex.Number = 1049
                ' 1146: no such table, 1049: no such database
                Return False
            End Try
        End Function

        ''' <summary>TableExist on myCon.</summary>
        Public Function TableExists(db As String, table As String) As Boolean
            Return TableExist(myCon, "", db, table)
        End Function

        ''' <summary>
        ''' Creates the standard tables table (and table2) in db when they are missing: favorit, snjip,
        ''' the yearly sn/st and the monthly jr/jy. Other names are left alone.
        ''' </summary>
        Public Sub TableCreate(con As MySqlConnection, tableGroup As String, db As String, table As String, Optional table2 As String = "")
            For Each t As String In {table, table2}
                If Trim(t & "") = "" Then Continue For
                Dim ddl As String = StandardTableDdl(Trim(t))
                If ddl = "" Then Continue For
                Using cmd As MySqlCommand = NewCommand(con, "CREATE TABLE IF NOT EXISTS " & QName(db, Trim(t)) & " (" & ddl & ")", db)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Sub

        Private Function QName(db As String, table As String) As String
            If Trim(db & "") = "" Then Return "`" & table & "`"
            Return "`" & Trim(db) & "`.`" & table & "`"
        End Function

        Private Const D As String = " NOT NULL DEFAULT ''"
        Private Const N As String = " DOUBLE NOT NULL DEFAULT 0"

        ''' <summary>Column list of a standard table, chosen by its name; "" for any other name.</summary>
        Friend Function StandardTableDdl(table As String) As String
            Dim t As String = LCase(table)
            If t = "favorit" Then
                Return "fv_gubun CHAR(1)" & D & ", fv_saup CHAR(2)" & D & ", fv_code VARCHAR(20)" & D & ", fv_myung VARCHAR(100)" & D &
                    ", fv_code1 VARCHAR(20)" & D & ", fv_myung1 VARCHAR(255)" & D & ", fv_dc CHAR(1)" & D &
                    ", fv_user VARCHAR(20)" & D & ", fv_dcuser VARCHAR(20)" & D & ", fv_indate CHAR(14)" & D & ", fv_dcdate CHAR(14)" & D &
                    ", fv_etc1 VARCHAR(255)" & D & ", fv_etc2 VARCHAR(255)" & D & ", fv_etc3 VARCHAR(255)" & D &
                    ", fv_etc4 VARCHAR(255)" & D & ", fv_etc5 VARCHAR(255)" & D &
                    ", UNIQUE KEY (fv_gubun, fv_saup, fv_code, fv_code1)"
            End If
            If t = "snjip" Then
                Dim s As String = "snjip_saup CHAR(2)" & D & ", snjip_weibgu CHAR(1)" & D & ", snjip_ymd CHAR(8)" & D &
                    ", snjip_number INT NOT NULL DEFAULT 0, snjip_chart CHAR(8)" & D & ", snjip_yuhyung CHAR(2)" & D &
                    ", snjip_suname VARCHAR(50)" & D
                For Each k As String In {"chongkumak", "chungkumak", "boninkumak", "bigupkumak", "jangkumak", "jiwonkumak",
                                         "sangkumak", "gaekumak", "bukumak", "snkumak", "misukumak", "gamkumak",
                                         "p100chong", "p100bon", "p100chung", "all100"}
                    s &= ", snjip_" & k & N
                Next
                s &= ", snjip_username VARCHAR(20)" & D
                For i As Integer = 1 To 5
                    s &= ", snjip_etc" & i & " VARCHAR(255)" & D
                Next
                Return s & ", PRIMARY KEY (snjip_saup, snjip_ymd, snjip_number)"
            End If
            If t Like "sn####" Then
                Dim s As String = "sn_auto BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, sn_number INT NOT NULL DEFAULT 0" &
                    ", sn_num1 VARCHAR(20)" & D & ", sn_saup CHAR(2)" & D & ", sn_weibgu CHAR(1)" & D & ", sn_chart CHAR(8)" & D &
                    ", sn_yuhyung CHAR(2)" & D & ", sn_jinchal CHAR(2)" & D & ", sn_ymd CHAR(8)" & D & ", sn_jymd CHAR(8)" & D &
                    ", sn_time VARCHAR(8)" & D & ", sn_suname VARCHAR(50)" & D & ", sn_username VARCHAR(20)" & D &
                    ", sn_sunapgu CHAR(1)" & D & ", sn_tongyn CHAR(1)" & D & ", sn_etc6 CHAR(1)" & D & ", sn_etc3 VARCHAR(10)" & D
                For Each k As String In {"chongkumak", "chungkumak", "boninkumak", "bigupkumak", "cash", "card", "cashyongkumak",
                                         "dckumak", "misukumak", "hbkumak", "drugmargin", "schong", "jangkumak", "all100", "chong",
                                         "achong", "bchong", "bchung", "daebulkumak", "sanghankumak"}
                    s &= ", sn_" & k & N
                Next
                Return s & ", sn_etc1 VARCHAR(20)" & D & ", sn_etc2 VARCHAR(20)" & D & ", sn_etc4 VARCHAR(20)" & D &
                    ", sn_etc5 VARCHAR(20)" & D & ", KEY (sn_ymd), KEY (sn_chart)"
            End If
            If t Like "st####" Then
                Return "st_snauto BIGINT NOT NULL DEFAULT 0, st_gbelow" & N & ", st_gbelowchung" & N & ", KEY (st_snauto)"
            End If
            If t Like "jr######" Then
                Return "jr_auto BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, jr_saup CHAR(2)" & D & ", jr_weibgu CHAR(1)" & D &
                    ", jr_chart CHAR(8)" & D & ", jr_yuhyung CHAR(2)" & D & ", jr_jinchal CHAR(2)" & D & ", jr_ymd CHAR(8)" & D &
                    ", jr_dd CHAR(2)" & D & ", jr_chojae CHAR(1)" & D & ", jr_yewe VARCHAR(2)" & D & ", jr_time VARCHAR(6)" & D &
                    ", jr_gongsang CHAR(1)" & D & ", jr_suname VARCHAR(50)" & D & ", jr_jumin VARCHAR(48)" & D &
                    ", jr_enctype CHAR(1) NOT NULL DEFAULT 'Y', jr_sex CHAR(1)" & D & ", jr_birthday CHAR(8)" & D &
                    ", jr_age SMALLINT NOT NULL DEFAULT 0, jr_saupkiho VARCHAR(11)" & D & ", jr_jungno VARCHAR(20)" & D &
                    ", jr_piboname VARCHAR(50)" & D & ", jr_jongbl CHAR(1)" & D & ", jr_kwamok CHAR(2)" & D &
                    ", jr_dc CHAR(1) NOT NULL DEFAULT '0', jr_etc15 VARCHAR(255)" & D & ", jr_etc19 VARCHAR(255)" & D &
                    ", jr_etc25 VARCHAR(255)" & D & ", jr_etc27 CHAR(1)" & D & ", KEY (jr_ymd), KEY (jr_chart)"
            End If
            If t Like "jy######" Then
                Return "jy_auto BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY, jy_jrauto BIGINT NOT NULL DEFAULT 0" &
                    ", jy_saup CHAR(2)" & D & ", jy_weibgu CHAR(1)" & D & ", jy_chart CHAR(8)" & D & ", jy_yuhyung CHAR(2)" & D &
                    ", jy_jinchal CHAR(2)" & D & ", jy_ymd CHAR(8)" & D & ", jy_dd CHAR(2)" & D & ", jy_dup INT NOT NULL DEFAULT 0" &
                    ", jy_yscode VARCHAR(20)" & D & ", jy_myung VARCHAR(255)" & D & ", jy_gu CHAR(1)" & D & ", jy_wecode VARCHAR(2)" & D &
                    ", jy_hcode CHAR(2)" & D & ", jy_mcode CHAR(2)" & D & ", jy_danga" & N & ", jy_jumsu" & N & ", jy_ilto" & N &
                    ", jy_haesu INT NOT NULL DEFAULT 0, jy_chongto INT NOT NULL DEFAULT 0, jy_htoyak" & N &
                    ", jy_yongbup VARCHAR(100)" & D & ", jy_simya CHAR(1)" & D & ", jy_kumak" & N & ", jy_gschk CHAR(1)" & D &
                    ", jy_bcode CHAR(2)" & D & ", jy_jcode CHAR(2)" & D & ", jy_chim CHAR(1)" & D & ", jy_dpgubun VARCHAR(2)" & D &
                    ", jy_dpcode VARCHAR(10)" & D & ", jy_giwang CHAR(1)" & D & ", jy_dc CHAR(1) NOT NULL DEFAULT '0'" &
                    ", jy_etc9 VARCHAR(255)" & D & ", jy_etc10 VARCHAR(255)" & D & ", KEY (jy_jrauto), KEY (jy_ymd), KEY (jy_yscode)"
            End If
            Return ""
        End Function

        ''' <summary>Escapes a value for a single-quoted MySQL literal; Nothing gives "".</summary>
        Public Function SqlStr(s As String) As String
            Return Replace(Replace(s & "", "\", "\\"), "'", "''")
        End Function

    End Module

End Namespace
