Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModels.Jinryo
Imports cspCalculateStructure

Namespace lanraLio
    Partial Public Class TongSATempDataBuilder
        ''' <summary>
        ''' When True, every table name property returns a fixed "_temp" name and CreateTempTables
        ''' issues CREATE/DROP TEMPORARY TABLE, so the tables exist only for the current
        ''' connection's session. When False, the names are built from COMNAME and saup and the
        ''' tables persist between runs.
        ''' </summary>
        Private ReadOnly _createTemporary As Boolean

        ''' <summary>
        ''' Set by BuildIsJiwonCompleted. eatToTmp combines it with WSREC.Setup123 and
        ''' WSREC.Setup124 to decide whether a meal slot counts only when its own check flag is "1".
        ''' </summary>
        Private isJiwonCompleted As Boolean
        ''' <summary>
        ''' Optional progress hooks. Every call site uses ?.Invoke, so leaving any of them Nothing
        ''' simply turns that kind of progress report off. This one shows or hides the bar with an
        ''' optional message.
        ''' </summary>
        Private barVisibleCallback As Action(Of Boolean, String) = Nothing
        ''' <summary>
        ''' Receives (current row, total rows) from setTmpNameTable while names are being numbered.
        ''' </summary>
        Private barPercentageCallback As Action(Of Integer, Integer) = Nothing
        ''' <summary>
        ''' Receives (current row, total rows, message) from the per-row loops of
        ''' tmpDataAddPerMonth, eatToTmp and bigupIbwonToTmp.
        ''' </summary>
        Private barMessageCallback As Action(Of Integer, Integer, String) = Nothing

        ''' <summary>
        ''' Whatever the trailing note says, the code uses "1" and "2" as drug-row filters. "1"
        ''' drops rows whose hcode is 03 or 04 with yakgu above "2" and an empty wecode; "2" keeps
        ''' only those rows. Any other value, including "9", adds no condition.
        ''' </summary>
        Private inOut As String = "9" '원,외래 구분 0,1,2,9(all)
        ''' <summary>
        ''' "9" adds no weibgu filter. "2" also makes DataAdd skip the meal and automatic-code
        ''' steps, because those steps only produce weibgu "1" rows.
        ''' </summary>
        Private weibgu As String = "9" '외래구분 1,2,9(all)
        ''' <summary>
        ''' "00" means no jinchal filter in jinryoToTmp; bigupIbwonCalculate treats both "00" and
        ''' "99" as no filter.
        ''' </summary>
        Private jinchal As String = "00" '진찰구분 00(all)
        ''' <summary>
        ''' Both are yyyymmdd strings with no default, so BuildSymdAndEymd must run before DataAdd.
        ''' They are compared as plain strings, which orders correctly only because both sides are
        ''' fixed-width digits.
        ''' </summary>
        Private symd As String
        Private eymd As String
        ''' <summary>
        ''' The default {"99"} makes IsYuhyungSelected False, so no category condition is added. Any
        ''' array without "99" becomes an OR list of equality tests in every source query.
        ''' </summary>
        Private yuhyungs As String() = {"99"}
        ''' <summary>
        ''' Inclusive string bounds on chart numbers, applied with &gt;= and &lt;= in the copy, meal
        ''' and stay queries.
        ''' </summary>
        Private sChart As String = "00000000"
        Private eChart As String = "99999999"
        ''' <summary>
        ''' 진료자료 reads the monthly jy/ji tables of the jinryo or hjinryo database; any other value
        ''' reads the cjy tables from the "chung" database.
        ''' </summary>
        Private jinGubun As TongSAJinGubun = TongSAJinGubun.진료자료
        ''' <summary>
        ''' 비급여 keeps only jy_gu 1 and 2. Self_위탁진료제외 drops jy_gu 8 and dpgubun 04, 05 and 06. 전체
        ''' adds nothing. The same filter runs once at copy time and again in tmpDataAddPerMonth.
        ''' </summary>
        Private bigup As TongSABigup = TongSABigup.전체
        ''' <summary>
        ''' Applied only to the rows copied in jinryoToTmp. Any value other than 전체 also makes
        ''' DataAdd skip the meal and automatic-code steps, so no unfiltered rows are added later.
        ''' </summary>
        Private outlab As TongSAOutLab = TongSAOutLab.전체

        ''' <summary>
        ''' eatAdding gates eatToTmp. bigupIbwonAdding, safeAdding and infectAdding each start
        ''' bigupIbwonToTmp and also gate their own code in bigupIbwonCalculate. ldrgQualityAdding
        ''' gates only its own code and does not start bigupIbwonToTmp by itself.
        ''' </summary>
        Private eatAdding As Boolean = True
        Private bigupIbwonAdding As Boolean = True
        Private safeAdding As Boolean = True
        Private infectAdding As Boolean = True
        Private ldrgQualityAdding As Boolean = True
        ''' <summary>
        ''' saup selects the business unit and is part of every persistent table name, so it must be
        ''' set before any table name property is read. seekStr is appended verbatim to WHERE
        ''' clauses, so it has to be a complete fragment, for example one starting with AND.
        ''' </summary>
        Private saup As String, seekStr As String
        ''' <summary>
        ''' Set by CreateTablesAndAddData. When False, the ldrg columns of tsl and tsa are written
        ''' as empty strings.
        ''' </summary>
        Private ldrgCheck As Boolean
        ''' <summary>
        ''' Shared buffer of VALUES tuples for TjyTable. sqlListInsert appends to it; eatToTmp and
        ''' bigupIbwonToTmp flush it through jyTempInsert and then clear it.
        ''' </summary>
        Private sqlList As New List(Of String)

        ''' <summary>
        ''' Chooses the hanbang variants: hkt/hys/hjk tables, ch_kwamok &gt;= '80', and the
        ''' alternative code sets in the code-seek functions.
        ''' </summary>
        Private ReadOnly Property IsHanbang As Boolean
            Get
                Return GetHanbangBySaup(saup)
            End Get
        End Property

        ''' <summary>
        ''' Applies Not to the Any result, so it is True as soon as no element equals "99". An array
        ''' such as {"01","99"} therefore still means all categories.
        ''' </summary>
        Private ReadOnly Property IsYuhyungSelected As Boolean
            Get
                Return Not yuhyungs?.Any(Function(x) x = "99")
            End Get
        End Property

        ''' <summary>
        ''' Parameterless form builds persistent, per-unit tables; see _createTemporary.
        ''' </summary>
        Public Sub New()
            Me.New(False)
        End Sub

        ''' <summary>
        ''' createTemporary is fixed for the builder's lifetime, so every table name property and
        ''' every CREATE/DROP in CreateTempTables agree on the same kind of table.
        ''' </summary>
        Public Sub New(createTemporary As Boolean)
            Me._createTemporary = createTemporary
        End Sub

        ''' <summary>
        ''' Example: COMNAME "PC-01" with saup "01" gives "tslPC_0101". The dash is replaced because
        ''' it is not allowed in an unquoted table name.
        ''' </summary>
        Public ReadOnly Property TslTable As String
            Get
                Return If(_createTemporary, "tsl_temp", "tsl" & Replace(COMNAME, "-", "_") & saup)
            End Get
        End Property

        ''' <summary>
        ''' Same naming rule as TslTable. This table holds the per-item totals keyed like tsaKey in
        ''' tmpDataAddPerMonth.
        ''' </summary>
        Public ReadOnly Property TsaTable As String
            Get
                Return If(_createTemporary, "tsa_temp", "tsa" & Replace(COMNAME, "-", "_") & saup)
            End Get
        End Property

        ''' <summary>
        ''' Same naming rule. This table holds the diagnosis rows that skToTmp produces.
        ''' </summary>
        Public ReadOnly Property TskTable As String
            Get
                Return If(_createTemporary, "tsk_temp", "tsk" & Replace(COMNAME, "-", "_") & saup)
            End Get
        End Property

        ''' <summary>
        ''' Same naming rule. This table holds the copied visit headers that DataAdd fills and later
        ''' steps read back.
        ''' </summary>
        Public ReadOnly Property TjrTable As String
            Get
                Return If(_createTemporary, "tjr_temp", "tjr" & Replace(COMNAME, "-", "_") & saup)
            End Get
        End Property

        ''' <summary>
        ''' Same naming rule. This table holds the copied and generated item rows.
        ''' </summary>
        Public ReadOnly Property TjyTable As String
            Get
                Return If(_createTemporary, "tjy_temp", "tjy" & Replace(COMNAME, "-", "_") & saup)
            End Get
        End Property

        ''' <summary>
        ''' Same naming rule. This table maps an item code and name text to a number used in place
        ''' of jy_myung.
        ''' </summary>
        Public ReadOnly Property TNameTable As String
            Get
                Return If(_createTemporary, "tname_temp", "tname" & Replace(COMNAME, "-", "_") & saup)
            End Get
        End Property

        ''' <summary>
        ''' Each Build* method only stores its argument and returns Me, so calls can be chained.
        ''' None of them validates the value, and nothing is read until DataAdd or TmpDataAdd runs.
        ''' </summary>
        Public Function BuildBigup(bigup As TongSABigup) As TongSATempDataBuilder
            Me.bigup = bigup
            Return Me
        End Function

        Public Function BuildJinGubun(jinGubun As TongSAJinGubun) As TongSATempDataBuilder
            Me.jinGubun = jinGubun
            Return Me
        End Function

        Public Function BuildOutlab(outlab As TongSAOutLab) As TongSATempDataBuilder
            Me.outlab = outlab
            Return Me
        End Function

        Public Function BuildSChartAndEChart(sChart As String, eChart As String) As TongSATempDataBuilder
            Me.sChart = sChart
            Me.eChart = eChart
            Return Me
        End Function

        ''' <summary>
        ''' Both values must be yyyymmdd. jinryoToTmp takes Left(…,6) as the month and Mid(…,5,2) as
        ''' the month number, and eatToTmp and bigupIbwonToTmp compare them directly against stored
        ''' dates.
        ''' </summary>
        Public Function BuildSymdAndEymd(symd As String, eymd As String) As TongSATempDataBuilder
            Me.symd = symd
            Me.eymd = eymd
            Return Me
        End Function

        ''' <summary>
        ''' An array containing "99" disables the category filter. The array is indexed from 0 to
        ''' UBound, so its elements must all be real category codes.
        ''' </summary>
        Public Function BuildYuhyungs(value As String()) As TongSATempDataBuilder
            Me.yuhyungs = value
            Return Me
        End Function

        ''' <summary>
        ''' "00" disables the jinchal filter in the copy queries.
        ''' </summary>
        Public Function BuildJinchal(value As String) As TongSATempDataBuilder
            Me.jinchal = value
            Return Me
        End Function

        Public Function BuildInOut(value As String) As TongSATempDataBuilder
            Me.inOut = value
            Return Me
        End Function

        Public Function BuildWeibgu(value As String) As TongSATempDataBuilder
            Me.weibgu = value
            Return Me
        End Function

        ''' <summary>
        ''' The fragment goes unchanged into the copy queries, which join jy with ys, and into the
        ''' summary query, which joins tjy with tjr. It must therefore name only columns present in
        ''' both, such as jy_ columns.
        ''' </summary>
        Public Function BuildSeekStr(value As String) As TongSATempDataBuilder
            Me.seekStr = value
            Return Me
        End Function

        Public Function BuildIsJiwonCompleted(isJiwonCompleted As Boolean) As TongSATempDataBuilder
            Me.isJiwonCompleted = isJiwonCompleted

            Return Me
        End Function

        ''' <summary>
        ''' Sets all five flags at once; see the field comment for which step each one drives.
        ''' </summary>
        Public Function BuildAddings(eatAdding As Boolean, bigupIbwonAdding As Boolean, safeAdding As Boolean, infectAdding As Boolean, ldrgQualityAdding As Boolean) As TongSATempDataBuilder
            Me.eatAdding = eatAdding
            Me.bigupIbwonAdding = bigupIbwonAdding
            Me.safeAdding = safeAdding
            Me.infectAdding = infectAdding
            Me.ldrgQualityAdding = ldrgQualityAdding
            Return Me
        End Function

        Public Function BuildBarVisibleCallback(callback As Action(Of Boolean, String)) As TongSATempDataBuilder
            Me.barVisibleCallback = callback
            Return Me
        End Function

        Public Function BuildBarPercentageCallback(callback As Action(Of Integer, Integer)) As TongSATempDataBuilder
            Me.barPercentageCallback = callback
            Return Me
        End Function

        ''' <summary>
        ''' Only the row loops use this callback; setTmpNameTable reports through the percentage
        ''' callback instead.
        ''' </summary>
        Public Function buildBarMessageCallback(callback As Action(Of Integer, Integer, String)) As TongSATempDataBuilder
            Me.barMessageCallback = callback
            Return Me
        End Function

        ''' <summary>
        ''' For each of the six tables, drops it if TableExist finds it in the "test" database and
        ''' recreates it empty, so earlier contents are lost on every call. All six use the Aria
        ''' engine with Transactional=0.
        ''' </summary>
        Public Sub CreateTempTables()
            Dim sql As String

            Dim createPrefix As String
            Dim dropPrefix As String

            If _createTemporary Then
                createPrefix = "CREATE TEMPORARY TABLE IF NOT EXISTS "
                dropPrefix = "DROP TEMPORARY TABLE IF EXISTS "
            Else
                createPrefix = "CREATE TABLE IF NOT EXISTS "
                dropPrefix = "DROP TABLE IF EXISTS "
            End If

            ' Dropping first keeps the schema current. CREATE ... IF NOT EXISTS alone would keep
            ' an existing table together with its rows and any older column layout.
            If TableExist(myCon, "", "test", TslTable) Then
                sql = ""
                sql = sql & vbLf & dropPrefix & TslTable & " "

                My_EXECUTE(myCon, sql)
            End If

            sql = ""
            ' One row per patient visit day. Its primary key matches the tslKeys HashSet key in
            ' tmpDataAddPerMonth, so a REPLACE with a repeated key overwrites instead of failing.
            sql = sql & vbLf & createPrefix & TslTable & " ( "
            sql = sql & vbLf & "sa_saup CHAR(2) NOT NULL, "
            sql = sql & vbLf & "sa_weibgu CHAR(1) NOT NULL, "
            sql = sql & vbLf & "sa_chart CHAR(8) NOT NULL, "
            sql = sql & vbLf & "sa_yuhyung CHAR(2) NOT NULL, "
            sql = sql & vbLf & "sa_jinchal CHAR(2) NOT NULL, "
            sql = sql & vbLf & "sa_ymd CHAR(8) NOT NULL, "
            sql = sql & vbLf & "sa_suname VARCHAR(50) DEFAULT '', "
            sql = sql & vbLf & "sa_jumin VARCHAR(48) DEFAULT '', "
            sql = sql & vbLf & "sa_sex CHAR(2) DEFAULT '', "
            sql = sql & vbLf & "sa_skcode CHAR(6) DEFAULT '', "
            sql = sql & vbLf & "sa_juso VARCHAR(255) DEFAULT '', "
            sql = sql & vbLf & "sa_jinchalname VARCHAR(100) DEFAULT '', "
            sql = sql & vbLf & "sa_enctype VARCHAR(1) DEFAULT 'Y', "
            sql = sql & vbLf & "sa_bscode VARCHAR(9) DEFAULT '', "
            sql = sql & vbLf & "sa_skmyung VARCHAR(255) DEFAULT '', "
            sql = sql & vbLf & "sa_tel VARCHAR(50) DEFAULT '', "
            sql = sql & vbLf & "sa_hptel VARCHAR(50) DEFAULT '', "
            sql = sql & vbLf & "sa_ldrg VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "PRIMARY KEY ( sa_saup, sa_weibgu, sa_chart, sa_yuhyung, sa_jinchal, sa_ymd )) "
            sql = sql & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

            My_EXECUTE(myCon, sql)

            If TableExist(myCon, "", "test", TskTable) Then
                sql = ""
                sql = sql & vbLf & dropPrefix & TskTable & " "

                My_EXECUTE(myCon, sql)
            End If

            sql = ""
            ' Diagnosis rows per visit. ss_dup is the running row number that skToTmp assigns,
            ' which keeps rows with the same date and jinchal distinct.
            sql = sql & vbLf & createPrefix & TskTable & " ( "

            sql = sql & vbLf & "ss_saup CHAR(2) NOT NULL, "
            sql = sql & vbLf & "ss_weibgu CHAR(1) NOT NULL, "
            sql = sql & vbLf & "ss_chart CHAR(8) NOT NULL, "
            sql = sql & vbLf & "ss_yuhyung CHAR(2) NOT NULL, "
            sql = sql & vbLf & "ss_jinchal CHAR(2) NOT NULL, "
            sql = sql & vbLf & "ss_ymd CHAR(8) NOT NULL, "
            sql = sql & vbLf & "ss_dup INTEGER NOT NULL, "
            sql = sql & vbLf & "ss_skcode CHAR(6) DEFAULT '', "
            sql = sql & vbLf & "ss_skmyung VARCHAR(255) DEFAULT '', "
            sql = sql & vbLf & "PRIMARY KEY ( ss_saup, ss_weibgu, ss_chart, ss_yuhyung, ss_jinchal, ss_ymd, ss_dup )) "
            sql = sql & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

            My_EXECUTE(myCon, sql)

            If TableExist(myCon, "", "test", TsaTable) Then
                sql = ""
                sql = sql & vbLf & dropPrefix & TsaTable & " "

                My_EXECUTE(myCon, sql)
            End If

            sql = ""
            ' The key includes ts_danga, so one item code at two unit prices gives two rows. This
            ' mirrors tsaKey in tmpDataAddPerMonth.
            sql = sql & vbLf & createPrefix & TsaTable & " ( "
            sql = sql & vbLf & "ts_saup VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "ts_weibgu VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "ts_chart VARCHAR(8) NOT NULL, "
            sql = sql & vbLf & "ts_yuhyung VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "ts_jinchal VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "ts_ymd VARCHAR(8) NOT NULL, "
            sql = sql & vbLf & "ts_yscode VARCHAR(20) NOT NULL, "
            sql = sql & vbLf & "ts_ycode VARCHAR(9) NOT NULL, "
            sql = sql & vbLf & "ts_gu VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "ts_inout VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "ts_danga DOUBLE NOT NULL, "
            sql = sql & vbLf & "ts_hcode VARCHAR(2) DEFAULT '', "
            sql = sql & vbLf & "ts_mcode VARCHAR(2) DEFAULT '', "
            sql = sql & vbLf & "ts_myung VARCHAR(255) DEFAULT '', "
            sql = sql & vbLf & "ts_toyeo DOUBLE DEFAULT 0, "
            sql = sql & vbLf & "ts_kumak DOUBLE  DEFAULT 0, "
            sql = sql & vbLf & "ts_hcodename VARCHAR(255) NOT NULL, "
            sql = sql & vbLf & "ts_mcodename VARCHAR(255) NOT NULL, "
            sql = sql & vbLf & "ts_ldrg VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "PRIMARY KEY ( ts_saup, ts_weibgu, ts_chart, ts_yuhyung, ts_jinchal, ts_ymd, ts_yscode, ts_gu, ts_inout, ts_danga ), "
            sql = sql & vbLf & "INDEX saindex ( ts_saup, ts_weibgu, ts_chart, ts_yuhyung, ts_jinchal, ts_ymd, ts_yscode, ts_gu, ts_inout, ts_danga )) "
            sql = sql & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

            My_EXECUTE(myCon, sql)

            If TableExist(myCon, "", "test", TjrTable) Then
                sql = ""
                sql = sql & vbLf & dropPrefix & TjrTable & " "

                My_EXECUTE(myCon, sql)
            End If

            sql = ""
            ' jinryoToTmp copies with REPLACE ... SELECT, which maps columns by position. Its last
            ' two computed columns therefore land in jr_bscode and jr_ldrg, so this column order
            ' must not change independently of that query.
            sql = sql & vbLf & createPrefix & TjrTable & " ( "
            sql = sql & vbLf & "jr_auto BIGINT NOT NULL, "
            sql = sql & vbLf & "jr_saup VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "jr_weibgu VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "jr_chart VARCHAR(8) NOT NULL, "
            sql = sql & vbLf & "jr_yuhyung VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "jr_jinchal VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "jr_ymd VARCHAR(8) NOT NULL, "
            sql = sql & vbLf & "jr_chojae VARCHAR(1) DEFAULT '', "
            sql = sql & vbLf & "jr_yewe VARCHAR(2) DEFAULT '', "
            sql = sql & vbLf & "jr_time VARCHAR(4) DEFAULT '', "
            sql = sql & vbLf & "jr_gongsang VARCHAR(1) DEFAULT '', "
            sql = sql & vbLf & "jr_suname VARCHAR(50) DEFAULT '', "
            sql = sql & vbLf & "jr_jumin VARCHAR(48) DEFAULT '', "
            sql = sql & vbLf & "jr_sex VARCHAR(1) DEFAULT '', "
            sql = sql & vbLf & "jr_age SMALLINT DEFAULT 0, "
            sql = sql & vbLf & "jr_saupkiho VARCHAR(11) DEFAULT '', "
            sql = sql & vbLf & "jr_jungno VARCHAR(20) DEFAULT '', "
            sql = sql & vbLf & "jr_piboname VARCHAR(50) DEFAULT '', "
            sql = sql & vbLf & "jr_jongbl VARCHAR(1) DEFAULT '', "
            sql = sql & vbLf & "jr_kwamok VARCHAR(2) DEFAULT '0', "
            sql = sql & vbLf & "jr_enctype VARCHAR(1) DEFAULT 'Y', "
            sql = sql & vbLf & "jr_etc15 VARCHAR(255) DEFAULT '', "
            sql = sql & vbLf & "jr_etc25 VARCHAR(255) DEFAULT '', "
            sql = sql & vbLf & "jr_bscode VARCHAR(15) DEFAULT '', "
            sql = sql & vbLf & "jr_ldrg VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "PRIMARY KEY ( jr_ymd, jr_auto ), "
            sql = sql & vbLf & "INDEX emrjrindex ( jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd )) "
            sql = sql & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

            My_EXECUTE(myCon, sql)

            If TableExist(myCon, "", "test", TjyTable) Then
                sql = ""
                sql = sql & vbLf & dropPrefix & TjyTable & " "

                My_EXECUTE(myCon, sql)
            End If

            sql = ""
            sql = sql & vbLf & createPrefix & TjyTable & " ( "
            ' Column order must match both the jinryoToTmp SELECT lists and the 35-value tuples
            ' from sqlListInsert. Generated rows pass jy_auto 0, which MySQL and MariaDB turn into
            ' a new AUTO_INCREMENT value under the default SQL mode.
            sql = sql & vbLf & "jy_auto BIGINT NOT NULL AUTO_INCREMENT, "
            sql = sql & vbLf & "jy_jrauto BIGINT NOT NULL, "
            sql = sql & vbLf & "jy_saup VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "jy_weibgu VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "jy_chart VARCHAR(8) NOT NULL, "
            sql = sql & vbLf & "jy_yuhyung VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "jy_jinchal VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "jy_ymd VARCHAR(8) NOT NULL, "
            sql = sql & vbLf & "jy_dup INTEGER NOT NULL, "
            sql = sql & vbLf & "jy_yscode VARCHAR(20) DEFAULT '', "
            sql = sql & vbLf & "jy_myung VARCHAR(255) DEFAULT '', "
            sql = sql & vbLf & "jy_gu VARCHAR(1) DEFAULT '', "
            sql = sql & vbLf & "jy_wecode VARCHAR(2) DEFAULT '', "
            sql = sql & vbLf & "jy_hcode VARCHAR(2) DEFAULT '', "
            sql = sql & vbLf & "jy_mcode VARCHAR(2) DEFAULT '', "
            sql = sql & vbLf & "jy_danga DOUBLE DEFAULT 0, "
            sql = sql & vbLf & "jy_jumsu DOUBLE DEFAULT 0, "
            sql = sql & vbLf & "jy_ilto DOUBLE DEFAULT 0, "
            sql = sql & vbLf & "jy_haesu INTEGER DEFAULT 0, "
            sql = sql & vbLf & "jy_chongto INTEGER DEFAULT 0, "
            sql = sql & vbLf & "jy_htoyak DOUBLE DEFAULT 0, "
            sql = sql & vbLf & "jy_yongbup VARCHAR(100) DEFAULT '', "
            sql = sql & vbLf & "jy_simya VARCHAR(1) DEFAULT '', "
            sql = sql & vbLf & "jy_kumak DOUBLE DEFAULT 0, "
            sql = sql & vbLf & "jy_gschk VARCHAR(1) DEFAULT '', "
            sql = sql & vbLf & "jy_bcode VARCHAR(2) DEFAULT '', "
            sql = sql & vbLf & "jy_jcode VARCHAR(2) DEFAULT '', "
            sql = sql & vbLf & "jy_yakgu VARCHAR(1) DEFAULT '0', "
            sql = sql & vbLf & "jy_amp VARCHAR(1) DEFAULT '0', "
            sql = sql & vbLf & "jy_notjumsu VARCHAR(1) DEFAULT '0', "
            sql = sql & vbLf & "jy_ysformula VARCHAR(1) DEFAULT '0', "
            sql = sql & vbLf & "jy_chim VARCHAR(1) DEFAULT '0', "
            sql = sql & vbLf & "jy_dpgubun VARCHAR(2) NOT NULL, "
            sql = sql & vbLf & "jy_dpcode VARCHAR(10) NOT NULL, "
            sql = sql & vbLf & "jy_giwang VARCHAR(1) NOT NULL, "
            sql = sql & vbLf & "PRIMARY KEY ( jy_ymd, jy_jrauto, jy_auto ), "
            sql = sql & vbLf & "INDEX emrjyindex  ( jy_chart, jy_ymd, jy_jrauto, jy_saup, jy_weibgu, jy_yuhyung, jy_jinchal, jy_auto, jy_dup, jy_yscode ), "
            sql = sql & vbLf & "INDEX emrjyindex1 ( jy_yscode, jy_chart, jy_ymd, jy_jrauto, jy_hcode, jy_mcode, jy_gu, jy_wecode )) "
            sql = sql & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "

            My_EXECUTE(myCon, sql)

            If TableExist(myCon, "", "test", TNameTable) Then
                sql = ""
                sql = sql & vbLf & dropPrefix & TNameTable & " "

                My_EXECUTE(myCon, sql)
            End If

            sql = ""
            sql = sql & vbLf & createPrefix & TNameTable & " ( "
            ' Maps a (yscode, name text) pair to a number. setTmpNameTable rewrites jy_myung to
            ' that number, and getName reads the text back.
            sql = sql & vbLf & "name_auto DOUBLE NOT NULL AUTO_INCREMENT, "
            sql = sql & vbLf & "name_yscode VARCHAR(20) NOT NULL, "
            sql = sql & vbLf & "name_myung VARCHAR(255) NOT NULL, "
            sql = sql & vbLf & "PRIMARY KEY ( name_auto ), "
            sql = sql & vbLf & "INDEX nameindex  ( name_yscode, name_myung )) "
            sql = sql & vbLf & "ENGINE=Aria, Row_Format=Page, Transactional=0 "

            My_EXECUTE(myCon, sql)
        End Sub

        ''' <summary>
        ''' Only sets saup and rebuilds the empty tables; no data is copied.
        ''' </summary>
        Public Sub CreateTables(saup As String)
            Me.saup = saup

            CreateTempTables()
        End Sub

        ''' <summary>
        ''' First stage of a run: sets saup and the ldrg flag, rebuilds all tables empty, then fills
        ''' TjrTable and TjyTable through DataAdd. TmpDataAdd is the later step that summarizes
        ''' those rows into tsl, tsk and tsa.
        ''' </summary>
        Public Sub CreateTablesAndAddData(saup As String, oldrgCheck As Boolean)
            Me.saup = saup
            Me.ldrgCheck = oldrgCheck

            CreateTempTables()

            DataAdd(saup)
        End Sub

        ''' <summary>
        ''' Can also be called alone after CreateTables; it does not clear the tables, so a second
        ''' call REPLACEs rows that share a key and adds the others.
        ''' </summary>
        Public Sub DataAdd(Saup As String)
            Me.saup = Saup
            barVisibleCallback?.Invoke(True, "진료 데이터 이동중...")

            ' The visit and item copy runs first because the meal and automatic steps read the
            ' patient's jr rows back from TjrTable through jrReadFromChart and
            ' bigupIbwonCalculate.
            jinryoToTmp()

            ' Meal and automatic codes are added only when no outlab restriction is set and weibgu
            ' is not "2", since they produce weibgu "1" rows. The empty Then branches are the skip
            ' path.
            If Me.outlab = TongSAOutLab.전체 Then

                If Trim(weibgu) = "2" Then

                Else
                    If eatAdding Then eatToTmp()
                End If

                If Trim(weibgu) = "2" Then

                Else
                    If bigupIbwonAdding Or safeAdding Or infectAdding Then bigupIbwonToTmp()
                End If
            End If
        End Sub

        ''' <summary>
        ''' getNameAuto is tried first, and a result above zero is reused. Otherwise REPLACE with
        ''' NULL lets AUTO_INCREMENT assign a key, and the method returns whatever nameAuto holds
        ''' after the My_EXECUTE call on "test". Myung arrives already escaped by SqlStr from the
        ''' caller.
        ''' </summary>
        Private Function nameInsert(ysCode As String, Myung As String) As Double
            Dim nameAuto As Double

            nameAuto = getNameAuto(ysCode, Myung)
            If nameAuto > 0 Then Return nameAuto
            Dim sql As String

            sql = $"
      REPLACE INTO {TNameTable} 
        ( name_auto, name_yscode, name_myung ) 
      VALUES 
        ( NULL, '{ysCode}', '{Myung}' ) "
            My_EXECUTE(myCon, sql, "test", nameAuto)

            Return nameAuto
        End Function

        ''' <summary>
        ''' Replaces each distinct non-numeric jy_myung in TjyTable with the numeric name_auto of
        ''' its (yscode, name) pair. tmpDataAddPerMonth then reads the number back through getName.
        ''' Values that are already numeric are skipped, so repeated calls, one per month, only
        ''' convert names that are still text.
        ''' </summary>
        Private Sub setTmpNameTable()
            Dim sql As String

            sql = $"
      SELECT jy_yscode, jy_myung FROM {TjyTable}
      GROUP BY jy_yscode, jy_myung "
            Dim jys As IEnumerable(Of TreatmentItem) = DpQuery(Of TreatmentItem)(myCon, sql)
            ' A Nothing or empty grouping result means there is nothing to rename, and the
            ' progress bar is not shown.
            If jys Is Nothing OrElse jys.Count < 1 Then Exit Sub
            barVisibleCallback?.Invoke(True, "약수가명칭 정리중...")
            Dim row = 0
            Dim rowCount = jys.Count
            Dim nameAuto As Double
            Dim datas As New List(Of String)
            Dim item As String
            For Each jy As TreatmentItem In jys
                row += 1
                ' The escaped text is used both for tname and in the UPDATE's WHERE clause, so the
                ' comparison matches the stored value.
                jy.Myung = SqlStr(jy.Myung)
                ' Numeric values count as already converted. A real name made only of digits is
                ' therefore left as it is and later read through getName as if it were a key.
                If Not IsNumeric(jy.Myung) Then
                    nameAuto = nameInsert(jy.Yscode, jy.Myung)
                    item = $" UPDATE {TjyTable} SET jy_myung = {nameAuto} WHERE jy_yscode = '{jy.Yscode}' AND jy_myung = '{jy.Myung}'; "
                    datas.Add(item)
                End If

                ' Flushes every 1000 UPDATEs and once more at the last row; for example, 2500 text
                ' names run as batches of 1000, 1000 and 500. The datas.Count > 0 guard avoids
                ' executing an empty batch when the final rows were numeric.
                If datas.Count > 0 AndAlso (datas.Count = 1000 OrElse row = rowCount) Then
                    item = Join(datas.ToArray, vbLf)
                    My_EXECUTE_TIMEOUT(myCon, item, "test", 7200)
                    datas.Clear()
                End If

                Me.barPercentageCallback?.Invoke(row, rowCount)
            Next
        End Sub

        ''' <summary>
        ''' Returns the scalar from DpQuerySingle. param supplies the @ placeholders by property
        ''' name.
        ''' </summary>
        Private Function getTmpCount(sql As String, Optional param As Object = Nothing) As Integer
            Dim count As Integer

            count = DpQuerySingle(Of Integer)(myCon, sql, param)

            Return count
        End Function

        ''' <summary>
        ''' Reverse of nameInsert: turns the number stored in jy_myung back into the name text.
        ''' </summary>
        Private Function getName(nmAuto As Double) As String
            Dim sql As String
            Dim Myung As String

            sql = $" 
      SELECT name_myung FROM {TNameTable}
      WHERE name_auto = {nmAuto} "
            Myung = DpQuerySingle(Of String)(myCon, sql)

            Return Myung
        End Function

        ''' <summary>
        ''' Exact match on both code and escaped text, so the same code with a different name gets
        ''' its own number.
        ''' </summary>
        Private Function getNameAuto(ysCode As String, Myung As String) As Double
            Dim sql As String
            Dim nmAuto As Double

            sql = $" 
      SELECT name_auto FROM {TNameTable}
      WHERE name_yscode = '{ysCode}'
      AND  name_myung = '{Myung}' "
            nmAuto = DpQuerySingle(Of Double)(myCon, sql)

            Return nmAuto
        End Function

        ''' <summary>
        ''' Runs tmpDataAddPerMonth once per calendar month from Symd's month to Eymd's month; a
        ''' range from month 11 to month 2 of the next year visits 11, 12, 1 and 2. Each month's day
        ''' bounds come from clsCalcModule.monthTermSeek. Must run after DataAdd has filled TjyTable
        ''' and TjrTable, and hides the progress bar at the end.
        ''' </summary>
        Public Sub TmpDataAdd(bsCode As String, Symd As String, Eymd As String)
            Dim mSymd As String
            Dim mYear As Integer
            Dim mMonth As Integer
            Dim sSday As String
            Dim eSday As String

            mSymd = Left(Symd, 6)
            mYear = Val(Left(mSymd, 4))
            mMonth = Val(Mid(mSymd, 5, 2))

            sSday = ""
            eSday = ""

            Do While True
                ' The exit test compares yyyymm strings, which sort like numbers because both are
                ' six digits.
                If Trim(mSymd) > Trim(Left(Eymd, 6)) Then Exit Do

                ' sSday and eSday are handed to monthTermSeek together with the month and the full
                ' range, and are then passed on unchanged as the month's bounds.
                Call clsCalcModule.monthTermSeek(mSymd, Symd, Eymd, sSday, eSday)

                tmpDataAddPerMonth(bsCode, mSymd, sSday, eSday)

                mMonth = mMonth + 1
                ' Month 13 rolls over to month 1 of the next year before the next yyyymm string is
                ' rebuilt.
                If mMonth > 12 Then
                    mYear = mYear + 1
                    mMonth = 1
                End If

                mSymd = Format(mYear, "0000") & Format(mMonth, "00")
            Loop

            barVisibleCallback?.Invoke(False, Nothing)
        End Sub

        ''' <summary>
        ''' Summarizes one month of TjyTable rows, joined to TjrTable, into three outputs: one tsl
        ''' row per patient visit day, tsk rows with that patient's diagnoses, and tsa rows that
        ''' total quantity and amount per item, code, unit price and in/out class. Rows are
        ''' collected in memory first (a HashSet, dictionaries and lists) and written in bulk by
        ''' tmpTableInsert at the end.
        ''' </summary>
        Private Sub tmpDataAddPerMonth(bsCode As String, ym As String, sDay As String, eDay As String)
            Dim jyList As DataTable
            Dim sql, sqlWhere, ktTable, jinDir, saupDir As String
            Dim jyR As New jyStructure
            Dim slR As New slRecord
            Dim saR As saRecord
            Dim tslValues As New List(Of String)
            Dim tskValues As New List(Of String)
            Dim tsaDic As New Dictionary(Of String, saRecord)
            Dim dicWjt As New Dictionary(Of String, clsCalculateStructure.wjtRecord)
            Dim dicSk As New Dictionary(Of String, String())
            Dim tslKeys As New HashSet(Of String)
            Dim skCode, skMyung, skKey, tsaKey, saInOut As String
            Dim skValue As String() = Nothing
            Dim jsReady As Boolean
            Dim Record As Integer, rCount As Integer

            '약수가명칭을 번호로 정리 (getName 으로 다시 읽는다)
            setTmpNameTable()

            ' The same WHERE text serves both the COUNT and the data query, so both see the same
            ' rows. @sDay, @eDay and @bsCode are filled from the anonymous object built below.
            sqlWhere = ""
            sqlWhere &= vbLf & "WHERE jy_ymd >= @sDay "
            sqlWhere &= vbLf & "  AND jy_ymd <= @eDay "

            '병동 (00 전병동)
            If Trim(bsCode) <> "" And Trim(bsCode) <> "00" Then
                ' Compares the first three characters of jr_bscode with the whole trimmed bsCode,
                ' so only a three-character ward code can match. A blank bsCode or "00" adds no
                ' ward condition.
                sqlWhere &= vbLf & "  AND LEFT(jr_bscode, 3) = @bsCode "
            End If

            '식이/자동산정코드도 같은 조건으로 거른다
            Select Case Trim(inOut)
                ' jy_yakgu holds the ys_yakgu value copied by jinryoToTmp, so this repeats the
                ' copy-time drug test. The same predicate later sets saInOut.
                Case "1"
                    sqlWhere &= vbLf & "  AND NOT (( jy_hcode = '03' OR jy_hcode = '04' ) AND jy_yakgu > '2' AND jy_wecode = '' ) "
                Case "2"
                    sqlWhere &= vbLf & "  AND (( jy_hcode = '03' OR jy_hcode = '04' ) AND jy_yakgu > '2' AND jy_wecode = '' ) "
            End Select

            If Trim(seekStr) <> "" Then
                ' Unlike the copy queries, no ys table is joined here, so the fragment can only
                ' use tjy and tjr columns.
                sqlWhere &= vbLf & seekStr
            End If

            ' Repeats the copy-time filter because rows added by the meal and automatic steps
            ' never passed through it.
            Select Case bigup
                Case TongSABigup.비급여
                    sqlWhere &= vbLf & "  AND jy_gu IN ( '1', '2' ) "
                Case TongSABigup.Self_위탁진료제외
                    sqlWhere &= vbLf & "  AND jy_gu <> '8' "
                    sqlWhere &= vbLf & "  AND NOT(jy_dpgubun IN ( '04', '05', '06' )) "
            End Select

            ' The anonymous type takes its property names from the variables, giving sDay, eDay
            ' and bsCode to match the placeholders.
            Dim param = New With {sDay, eDay, .bsCode = Trim(bsCode)}
            rCount = getTmpCount("SELECT COUNT(*) FROM " & TjyTable & " LEFT JOIN " & TjrTable & " ON jr_auto = jy_jrauto AND jr_ymd = jy_ymd " & sqlWhere, param)

            ' An empty month writes nothing and leaves the progress bar unchanged.
            If rCount < 1 Then Exit Sub

            ' kt code-name table in the main database. The h join looks up hcode plus "00" for the
            ' heading name and the m join hcode plus mcode; for example, hcode "02" with mcode
            ' "91" looks up "0200" and "0291".
            ktTable = WSREC.DBDir & If(IsHanbang, ".hkt", ".kt")

            sql = ""
            sql &= vbLf & "SELECT " & TjyTable & ".*, jr_bscode, jr_ldrg, h.kt_myung AS jy_hcodename, m.kt_myung AS jy_mcodename "
            sql &= vbLf & "FROM " & TjyTable & " "
            sql &= vbLf & "     LEFT JOIN " & TjrTable & " ON jr_auto = jy_jrauto AND jr_ymd = jy_ymd "
            sql &= vbLf & "     LEFT JOIN " & ktTable & " h ON h.kt_code = CONCAT(jy_hcode, '00') "
            sql &= vbLf & "     LEFT JOIN " & ktTable & " m ON m.kt_code = CONCAT(jy_hcode, jy_mcode) "
            sql &= sqlWhere

            jyList = My_SELECT(myCon, sql, "test", param)

            ' Chooses the database that holds the monthly js diagnosis tables. When jsReady is
            ' False, the diagnosis code and name stay empty for the whole month.
            If WKSREC(saup).kSetup11 <> "Y" Then
                saupDir = "jinryo"
                jinDir = WSREC.JinryoDir & saup
            Else
                saupDir = "hjinryo"
                jinDir = WSREC.MisDir & saup
            End If

            jsReady = TableExist(myCon, saupDir, jinDir, "js" & ym)

            Me.barVisibleCallback?.Invoke(True, Nothing)

            Record = 0

            For Each Rs As DataRow In jyList.Rows
                ' DoEvents every 50 rows keeps the UI responsive during the long loop.
                If Record Mod 50 = 0 Then Application.DoEvents()
                Record = Record + 1

                ' dataRead reinitializes every field first, so the reused jyR carries nothing over
                ' from the previous row.
                jyR.dataRead(Rs)

                '진료일별 환자 (tsl), 상병 (tsk)
                If tslKeys.Add(Join({jyR.Saup, jyR.OutpatientDivision, jyR.Chart, jyR.Category, jyR.Jinchal, jyR.[Date]}, "|")) Then
                    ' Diagnoses are cached per patient and category without date or jinchal.
                    ' skToTmp therefore runs once per patient per month, and its first row
                    ' supplies the code and name for every visit day of that month.
                    skKey = Join({jyR.Saup, jyR.OutpatientDivision, jyR.Chart, jyR.Category}, "|")

                    If Not dicSk.TryGetValue(skKey, skValue) Then
                        skCode = ""
                        skMyung = ""
                        If jsReady Then skToTmp(jyR, skCode, tskValues, skMyung)
                        skValue = {skCode, skMyung}
                        dicSk.Add(skKey, skValue)
                    End If

                    ' Fills name, decrypted id, sex, address and phones from wj, using the
                    ' per-chart cache in dicWjt.
                    injukRead(jyR.Chart, slR, dicWjt)

                    slR.Saup = jyR.Saup
                    slR.Weibgu = jyR.OutpatientDivision
                    slR.Chart = jyR.Chart
                    slR.Yuhyung = jyR.Category
                    slR.Jinchal = jyR.Jinchal
                    slR.Ymd = jyR.[Date]
                    slR.skCode = skValue(0)
                    slR.skMyung = skValue(1)
                    slR.jinchalName = jinchalMyungSeek(jyR.Jinchal, jyR.[Date], "")
                    slR.bsCode = jyR.bsCode
                    ' The ldrg value is the jr_ldrg column, which jinryoToTmp filled from ch_etc4.
                    ' It is used only when ldrgCheck is set.
                    slR.lDrg = If(ldrgCheck, jyR.LdrgGroup, "")

                    ' Tuple in tsl column order. sa_enctype is fixed at 'Y', and the Encryptsql
                    ' output goes into the unquoted placeholder {7} as it stands.
                    tslValues.Add(String.Format("('{0}', '{1}', '{2}', '{3}', '{4}', '{5}', '{6}', {7}, '{8}', '{9}', 
                '{10}', '{11}', 'Y', '{12}', '{13}', '{14}', '{15}', '{16}' ) ", slR.Saup, slR.Weibgu, slR.Chart, slR.Yuhyung, slR.Jinchal, slR.Ymd,
                SqlStr(slR.Suname), Encryptsql(slR.Jumin), slR.Sex, SqlStr(slR.skCode), SqlStr(slR.Juso), SqlStr(slR.jinchalName), SqlStr(slR.bsCode),
                SqlStr(slR.skMyung), SqlStr(slR.Tel), SqlStr(slR.hpTel), slR.lDrg))
                End If

                '약수가 (tsa): 원외 = 약(03,04)이면서 원외처방
                saInOut = If((jyR.hCode = "03" Or jyR.hCode = "04") And jyR.DrugClass > "2" And jyR.Wecode = "", "2", "1")
                ' saInOut is "2" for a drug row (hcode 03 or 04) with yakgu above "2" and an empty
                ' wecode, otherwise "1". Meal and automatic rows carry wecode "*", so they are
                ' always "1". The key lists the same fields as TsaTable's primary key.
                tsaKey = Join({jyR.Saup, jyR.OutpatientDivision, jyR.Chart, jyR.Category, jyR.Jinchal, jyR.[Date], jyR.ysCode, jyR.Division, saInOut, jyR.Danga}, "|")

                ' Example: two rows sharing a key with Ilto 3 × Chongto 5 and Ilto 1 × Chongto 2
                ' end with Toyeo 17, and their Kumak values are summed.
                If tsaDic.TryGetValue(tsaKey, saR) Then
                    saR.Toyeo = saR.Toyeo + jyR.Ilto * jyR.Chongto
                    saR.Kumak = saR.Kumak + jyR.Kumak
                    ' Writing saR back keeps the change even if saRecord is a value type, for
                    ' which TryGetValue returns a copy.
                    tsaDic(tsaKey) = saR
                Else
                    saR = New saRecord
                    saR.Saup = jyR.Saup
                    saR.Weibgu = jyR.OutpatientDivision
                    saR.Chart = jyR.Chart
                    saR.Yuhyung = jyR.Category
                    saR.Jinchal = jyR.Jinchal
                    saR.Ymd = jyR.[Date]
                    ' Text values are escaped here because tmpTableInsert places them inside
                    ' quotes as they are.
                    saR.ysCode = SqlStr(jyR.ysCode)
                    ' yCodeSearch returns the jk code in force on the visit date.
                    saR.yCode = SqlStr(yCodeSearch(jyR.ysCode, jyR.[Date]))
                    ' jy_myung holds the name_auto number set by setTmpNameTable; Val turns it
                    ' back into a number for getName.
                    saR.ysMyung = SqlStr(getName(Val(jyR.Myung)))
                    saR.Gu = jyR.Division
                    saR.inOut = saInOut
                    ' Danga arrives as text from dataRead and is converted only for the first row
                    ' of each key. Later rows with that key have the same text, because it is part
                    ' of the key.
                    saR.Danga = CDbl(jyR.Danga)
                    saR.hCode = jyR.hCode
                    saR.mCode = jyR.mCode
                    saR.Toyeo = jyR.Ilto * jyR.Chongto
                    saR.Kumak = jyR.Kumak
                    saR.hCodeName = SqlStr(jyR.hCodeName)
                    saR.mCodeName = SqlStr(jyR.mCodeName)
                    saR.lDrg = If(ldrgCheck, jyR.LdrgGroup, "")
                    tsaDic.Add(tsaKey, saR)
                End If

                Me.barMessageCallback?.Invoke(Record, rCount, "약수가데이터 정리중")
            Next

            jyList.Dispose()

            ' All three lists are written only after the whole month has been read, so a failure
            ' during the loop leaves the summary tables unchanged for that month.
            tmpTableInsert(tslValues, tskValues, tsaDic)
        End Sub

        ''' <summary>
        ''' Writes the collected rows as REPLACE statements of at most 50000 tuples each: tsa first,
        ''' then tsl, then tsk. Each Do loop is entered only when its list is non-empty, and
        ''' RemoveRange drops exactly what Take copied, so 120000 tuples go out as 50000, 50000 and
        ''' 20000. The caller's lists end up empty.
        ''' </summary>
        Private Sub tmpTableInsert(tslValues As List(Of String), tskValues As List(Of String), tsaDic As Dictionary(Of String, saRecord))
            Dim sql As String
            Dim limit As Integer = 50000

            If tsaDic.Count > 0 Then
                Dim tsaList = tsaDic.Values.Select(Function(s) s).ToList

                Dim tsaValues As New List(Of String)
                For Each tsa As saRecord In tsaList
                    ' Danga, Toyeo and Kumak ({10}, {14}, {15}) are unquoted numbers; the text
                    ' fields were escaped when the saRecord was built.
                    tsaValues.Add(String.Format("('{0}', '{1}', '{2}', '{3}', '{4}',
                '{5}', '{6}', '{7}', '{8}', '{9}', {10},
                '{11}', '{12}', '{13}', {14}, {15}, '{16}', '{17}', '{18}' 
                ) ", tsa.Saup, tsa.Weibgu, tsa.Chart, tsa.Yuhyung, tsa.Jinchal, tsa.Ymd, tsa.ysCode, tsa.yCode, tsa.Gu, tsa.inOut,
                tsa.Danga, tsa.hCode, tsa.mCode, tsa.ysMyung, tsa.Toyeo, tsa.Kumak, tsa.hCodeName, tsa.mCodeName, tsa.lDrg))
                Next

                Do
                    Dim values = tsaValues.Take(limit).ToList
                    tsaValues.RemoveRange(0, If(tsaValues.Count > limit, limit, tsaValues.Count))


                    ' An existing row with the same primary key is replaced rather than raising a
                    ' duplicate-key error, which matters when TmpDataAdd runs more than once on
                    ' the same tables.
                    sql = String.Format("
                REPLACE INTO {0}(
                ts_saup, ts_weibgu, ts_chart, ts_yuhyung, ts_jinchal,
                ts_ymd, ts_yscode, ts_ycode, ts_gu, ts_inout, ts_danga, 
                ts_hcode, ts_mcode, ts_myung, ts_toyeo, ts_kumak, ts_hcodename, ts_mcodename, ts_ldrg
                ) VALUES ", TsaTable)
                    sql = sql & Join(values.ToArray, ",")
                    My_EXECUTE(myCon, sql)


                Loop Until tsaValues.Count = 0
            End If


            If tslValues.Count > 0 Then
                Do
                    Dim values = tslValues.Take(limit).ToList
                    tslValues.RemoveRange(0, If(tslValues.Count > limit, limit, tslValues.Count))


                    sql = String.Format("
                REPLACE INTO {0}(
                sa_saup, sa_weibgu, sa_chart, sa_yuhyung, sa_jinchal,
                sa_ymd, sa_suname, sa_jumin, sa_sex, sa_skcode,
                sa_juso, sa_jinchalname, sa_enctype, sa_bscode, sa_skmyung, sa_tel, sa_hptel, sa_ldrg
                )
                VALUES ", TslTable)
                    sql = sql & Join(values.ToArray, ",")
                    My_EXECUTE(myCon, sql)
                Loop Until tslValues.Count = 0
            End If


            If tskValues.Count > 0 Then
                Do
                    Dim values = tskValues.Take(limit).ToList
                    tskValues.RemoveRange(0, If(tskValues.Count > limit, limit, tskValues.Count))

                    sql = String.Format("
                REPLACE INTO {0}(
                ss_saup, ss_weibgu, ss_chart, ss_yuhyung, ss_jinchal, 
                ss_ymd, ss_dup, ss_skcode, ss_skmyung
                )
                VALUES ", TskTable)
                    sql = sql & Join(values.ToArray, ",")
                    My_EXECUTE(myCon, sql)
                Loop Until tskValues.Count = 0
            End If
        End Sub

        ''' <summary>
        ''' Copies visit headers and items month by month from the monthly source tables into
        ''' TjrTable and TjyTable, applying every stored filter. For each month from symd to eymd it
        ''' works out the day bounds, checks that the month's tables exist, then runs one jr copy
        ''' and one or two jy copies with REPLACE ... SELECT.
        ''' </summary>
        Private Sub jinryoToTmp()
            Dim Ymd, saupDir, yJyTable, yJrTable, ysTable, jkTable, jinDir As String
            Dim iYear As Integer, iMonth As Integer
            Dim Sdate, Edate As String
            Dim yuCount As Integer
            Dim sql As String
            Dim sJrTable As String

            Ymd = ""
            iYear = 0
            iMonth = 0
            Sdate = ""
            Edate = ""
            saupDir = ""
            yJyTable = ""
            yJrTable = ""
            sJrTable = ""

            ' The ys or hys table in cs2002 supplies the drug attributes joined into each copied
            ' jy row.
            If WKSREC(saup).kSetup11 <> "Y" Then
                jkTable = "jinryo"
                jinDir = WSREC.JinryoDir & saup
                ysTable = "ys"
            Else
                jkTable = "hjinryo"
                jinDir = WSREC.MisDir & saup
                ysTable = "hys"
            End If

            ' yuCount is the last index, so each OR list below has yuCount + 1 terms and no OR
            ' after the last one.
            yuCount = UBound(yuhyungs)

            Ymd = symd

            Do While True
                If Left(Ymd, 6) > Left(eymd, 6) Then Exit Do

                Application.DoEvents()

                ' The year and month digits convert implicitly from String to Integer.
                iYear = Left(Ymd, 4)
                iMonth = Mid(Ymd, 5, 2)


                ' Only the first and last months are partial. For a range from day 15 of month A
                ' to day 20 of month C, month A runs from symd to the end day from NalsuGaesan2, B
                ' from day 01 to its end day, and C from day 01 to eymd. When both ends fall in
                ' one month, the range is simply symd to eymd.
                If Left(Ymd, 6) = Left(symd, 6) Then
                    Sdate = Trim(symd)
                    If Left(Ymd, 6) = Left(eymd, 6) Then
                        Edate = Trim(eymd)
                    Else
                        Edate = Left(Ymd, 6) & NalsuGaesan2(Format(Val(iYear), "0000"), Format(Val(iMonth), "00"))
                    End If
                Else
                    If Left(Ymd, 6) = Left(eymd, 6) Then
                        Sdate = Left(Ymd, 6) & "01"
                        Edate = Trim(eymd)
                    Else
                        Sdate = Left(Ymd, 6) & "01"
                        Edate = Left(Ymd, 6) & NalsuGaesan2(Format(Val(iYear), "0000"), Format(Val(iMonth), "00"))
                    End If
                End If

                ' A month whose source tables are missing is skipped without error, and the loop
                ' continues with the next month.
                Dim monthReady As Boolean = True

                If jinGubun = TongSAJinGubun.진료자료 Then
                    If WKSREC(saup).kSetup11 <> "Y" Then
                        saupDir = "jinryo"
                    Else
                        saupDir = "hjinryo"
                    End If

                    ' With Setup204 "Y" and kSetup11 not "Y", weibgu "1" items come from the ji
                    ' table and weibgu "2" items from the jy table, so both must exist.
                    If UCase(WSREC.Setup204) = "Y" And UCase(WKSREC(saup).kSetup11) <> "Y" Then
                        yJyTable = jinDir & ".jy" & Left(Ymd, 6)
                        sJrTable = jinDir & ".ji" & Left(Ymd, 6)

                        If Not TableExist(myCon, saupDir, jinDir, "jy" & Left(Ymd, 6)) Then
                            monthReady = False
                        ElseIf Not TableExist(myCon, saupDir, jinDir, "ji" & Left(Ymd, 6)) Then
                            monthReady = False
                        End If
                    Else
                        yJyTable = jinDir & ".jy" & Left(Ymd, 6)
                        If Not TableExist(myCon, saupDir, jinDir, "jy" & Left(Ymd, 6)) Then monthReady = False
                    End If

                    yJrTable = jinDir & ".jr" & Left(Ymd, 6)
                Else
                    saupDir = "chung"
                    yJyTable = jinDir & ".cjy" & Left(Ymd, 6)
                    yJrTable = jinDir & ".jr" & Left(Ymd, 6)

                    If Not TableExist(myCon, saupDir, jinDir, "cjy" & Left(Ymd, 6)) Then monthReady = False
                End If

                ' The jr table must exist too before anything for the month is copied.
                If monthReady AndAlso TableExist(myCon, saupDir, jinDir, "jr" & Left(Ymd, 6)) Then
                    sql = ""
                    sql &= vbLf
                    ' Positional copy. The bsh subquery (latest bsh_bscode on or before jr_ymd for
                    ' the chart) fills jr_bscode, and the ich subquery (ch_etc4 of the stay
                    ' covering that date) fills jr_ldrg.
                    sql &= vbLf & $"REPLACE INTO {TjrTable}"
                    sql &= vbLf & "SELECT jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_chojae, jr_yewe, jr_time, jr_gongsang, jr_suname"
                    sql &= vbLf & "     , jr_jumin, jr_sex, jr_age, jr_saupkiho, jr_jungno, jr_piboname, jr_jongbl, jr_kwamok, jr_enctype, jr_etc15, jr_etc25, "
                    sql &= vbLf & " (SELECT bsh_bscode FROM " & WSREC.DBDir & ".bsh, " & WSREC.DBDir & ".it WHERE bsh_itauto = it_auto AND bsh_chart = jr_chart AND bsh_ymd <= jr_ymd ORDER BY bsh_ymd DESC LIMIT 1) as bscode, "
                    sql &= vbLf & " (SELECT ch_etc4 FROM " & WSREC.DBDir & ".ich, " & WSREC.DBDir & ".it WHERE ch_itauto = it_auto AND ch_chart = jr_chart AND ch_startymd <= jr_ymd AND ( ch_endymd = '' OR ( ch_endymd <> '' AND ch_endymd >= jr_ymd )) ORDER BY ch_startymd DESC LIMIT 1) as jy "
                    sql &= vbLf & "FROM " & yJrTable & " "
                    sql &= vbLf & "WHERE jr_saup = '" & saup & "' "

                    If Trim(weibgu) <> "9" Then
                        sql &= vbLf & "  AND jr_weibgu = '" & SqlStr(weibgu) & "' "
                    End If

                    sql &= vbLf & "  AND jr_chart >= '" & SqlStr(sChart) & "' "
                    sql &= vbLf & "  AND jr_chart <= '" & SqlStr(eChart) & "' "

                    ' Example: yuhyungs {"01","02"} yields "AND ( jr_yuhyung = '01' OR jr_yuhyung
                    ' = '02' )".
                    If IsYuhyungSelected Then
                        sql &= vbLf & " AND ( "
                        For i As Integer = 0 To yuCount
                            If i < yuCount Then
                                sql &= vbLf & "  jr_yuhyung = '" & SqlStr(yuhyungs(i)) & "' OR "
                            Else
                                sql &= vbLf & "  jr_yuhyung = '" & SqlStr(yuhyungs(i)) & "' "
                            End If
                        Next
                        sql &= vbLf & "  ) "
                    End If

                    If Trim(jinchal) <> "00" Then
                        sql &= vbLf & "  AND jr_jinchal = '" & SqlStr(jinchal) & "' "
                    End If

                    sql &= vbLf & "  AND jr_ymd >= '" & SqlStr(Sdate) & "' "
                    sql &= vbLf & "  AND jr_ymd <= '" & SqlStr(Edate) & "' "
                    ' Rows with jr_dc '1' are left out here, and the jy copies below apply the
                    ' same test to jy_dc.
                    sql &= vbLf & "  AND jr_dc <> '1' "

                    My_EXECUTE(myCon, sql)

                    '진료자료
                    If jinGubun = TongSAJinGubun.진료자료 AndAlso UCase(WSREC.Setup204) = "Y" AndAlso UCase(WKSREC(saup).kSetup11) <> "Y" Then
                        If Trim(weibgu) = "9" Or Trim(weibgu) = "1" Then
                            sql = ""
                            sql = sql & vbLf & "  REPLACE INTO " & TjyTable & " "
                            ' Columns follow TjyTable order: ys_etc4 lands in jy_notjumsu,
                            ' MID(ys_etc3, 5, 1) in jy_ysformula, and NULL or jy_chim in jy_chim.
                            sql &= vbLf & "  SELECT jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_gu, jy_wecode, jy_hcode, jy_mcode, jy_danga, "
                            sql &= vbLf & "  jy_jumsu, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_simya, jy_kumak, jy_gschk, jy_bcode, jy_jcode, ys_yakgu, ys_amp, ys_etc4, MID(ys_etc3, 5, 1) "
                            If WKSREC(saup).kSetup11 <> "Y" Then
                                sql &= vbLf & "  , null "
                            Else
                                sql &= vbLf & "  , jy_chim "
                            End If
                            sql &= vbLf & "  , jy_dpgubun, jy_dpcode, jy_giwang "
                            ' This is an inner join on ys, so an item whose yscode has no ys row
                            ' is not copied.
                            sql &= vbLf & "  FROM " & sJrTable & ", cs2002." & ysTable & " "
                            sql &= vbLf & "  WHERE jy_yscode = ys_code "
                            sql &= vbLf & "  AND jy_saup = '" & saup & "' "
                            sql &= vbLf & "  AND jy_weibgu = '1' "
                            sql &= vbLf & "  AND jy_chart >= '" & SqlStr(sChart) & "' "
                            sql &= vbLf & "  AND jy_chart <= '" & SqlStr(eChart) & "' "

                            If IsYuhyungSelected Then
                                sql &= vbLf & " AND ( "
                                For i As Integer = 0 To yuCount
                                    If i < yuCount Then
                                        sql &= vbLf & "  jy_yuhyung = '" & SqlStr(yuhyungs(i)) & "' OR "
                                    Else
                                        sql &= vbLf & "  jy_yuhyung = '" & SqlStr(yuhyungs(i)) & "' "
                                    End If
                                Next
                                sql &= vbLf & "  ) "
                            End If

                            If Trim(jinchal) <> "00" Then
                                sql &= vbLf & "  AND jy_jinchal = '" & SqlStr(jinchal) & "' "
                            End If

                            sql &= vbLf & "  AND jy_ymd >= '" & SqlStr(Sdate) & "' "
                            sql &= vbLf & "  AND jy_ymd <= '" & SqlStr(Edate) & "' "

                            If Trim(inOut) <> "" Then
                                Select Case Trim(inOut)
                                    Case "1"
                                        sql &= vbLf & "  AND NOT (( jy_hcode = '03' OR jy_hcode = '04' ) AND ys_yakgu > '2' AND jy_wecode = '' ) "
                                    Case "2"
                                        sql &= vbLf & "  AND (( jy_hcode = '03' OR jy_hcode = '04' ) AND ys_yakgu > '2' AND jy_wecode = '' ) "
                                End Select
                            End If

                            If Trim(seekStr) <> "" Then
                                sql &= vbLf & seekStr
                            End If

                            Select Case bigup
                                Case TongSABigup.비급여
                                    sql &= vbLf & "  AND jy_gu IN ( '1', '2' ) "
                                Case TongSABigup.Self_위탁진료제외
                                    sql &= vbLf & "  AND jy_gu <> '8' "
                                    sql &= vbLf & "  AND NOT(jy_dpgubun IN ( '04', '05', '06' )) "
                            End Select

                            ' Outlab applies only here and in the matching blocks below. DataAdd
                            ' adds meal and automatic rows only when outlab is 전체, so these
                            ' restrictions are never undone later.
                            Select Case outlab
                                Case TongSAOutLab.위탁검사만
                                    sql &= vbLf & " AND jy_hcode = '09' AND jy_dpgubun = '01' AND jy_dpcode <> '' "

                                Case TongSAOutLab.위탁검사제외
                                    sql &= vbLf & " AND NOT( jy_hcode = '09' AND jy_dpgubun = '01' AND jy_dpcode <> '' ) "
                            End Select

                            ' This extra condition exists only in the weibgu "1" query.
                            sql &= vbLf & " AND NOT( jy_yscode = '' AND jy_myung <> '' ) "
                            sql &= vbLf & "  AND jy_dc <> '1' "
                            My_EXECUTE(myCon, sql)
                        End If

                        If Trim(weibgu) = "9" Or Trim(weibgu) = "2" Then
                            sql = ""
                            sql = sql & vbLf & "REPLACE INTO " & TjyTable & " "
                            sql &= vbLf & "  SELECT jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_gu, jy_wecode"
                            sql &= vbLf & "       , jy_hcode, jy_mcode, jy_danga, jy_jumsu, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_simya, jy_kumak, jy_gschk, jy_bcode"
                            sql &= vbLf & "       , jy_jcode, ys_yakgu, ys_amp, ys_etc4, MID(ys_etc3, 5, 1) "
                            If WKSREC(saup).kSetup11 <> "Y" Then
                                sql &= vbLf & "  , null "
                            Else
                                sql &= vbLf & "  , jy_chim "
                            End If
                            sql &= vbLf & "  , jy_dpgubun, jy_dpcode, jy_giwang "
                            sql &= vbLf & "  FROM " & yJyTable & ", cs2002." & ysTable & " "
                            sql &= vbLf & "  WHERE jy_yscode = ys_code "
                            sql &= vbLf & "  AND jy_saup = '" & saup & "' "
                            sql &= vbLf & "  AND jy_weibgu = '2' "
                            sql &= vbLf & "  AND jy_chart >= '" & SqlStr(sChart) & "' "
                            sql &= vbLf & "  AND jy_chart <= '" & SqlStr(eChart) & "' "

                            If IsYuhyungSelected Then
                                sql &= vbLf & " AND ( "
                                For i As Integer = 0 To yuCount
                                    If i < yuCount Then
                                        sql &= vbLf & "  jy_yuhyung = '" & SqlStr(yuhyungs(i)) & "' OR "
                                    Else
                                        sql &= vbLf & "  jy_yuhyung = '" & SqlStr(yuhyungs(i)) & "' "
                                    End If
                                Next
                                sql &= vbLf & "  ) "
                            End If

                            If Trim(jinchal) <> "00" Then
                                sql &= vbLf & "  AND jy_jinchal = '" & SqlStr(jinchal) & "' "
                            End If

                            sql &= vbLf & "  AND jy_ymd >= '" & SqlStr(Sdate) & "' "
                            sql &= vbLf & "  AND jy_ymd <= '" & SqlStr(Edate) & "' "

                            If Trim(inOut) <> "" Then
                                Select Case Trim(inOut)
                                    Case "1"
                                        sql &= vbLf & "  AND NOT (( jy_hcode = '03' OR jy_hcode = '04' ) AND ys_yakgu > '2' AND jy_wecode = '' ) "
                                    Case "2"
                                        sql &= vbLf & "  AND (( jy_hcode = '03' OR jy_hcode = '04' ) AND ys_yakgu > '2' AND jy_wecode = '' ) "
                                End Select
                            End If

                            If Trim(seekStr) <> "" Then
                                sql &= vbLf & seekStr
                            End If

                            Select Case bigup
                                Case TongSABigup.비급여
                                    sql &= vbLf & "  AND jy_gu IN ( '1', '2' ) "
                                Case TongSABigup.Self_위탁진료제외
                                    sql &= vbLf & "  AND jy_gu <> '8' "
                                    sql &= vbLf & "  AND NOT(jy_dpgubun IN ( '04', '05', '06' )) "
                            End Select

                            Select Case outlab
                                Case TongSAOutLab.위탁검사만
                                    sql &= vbLf & " AND jy_hcode = '09' AND jy_dpgubun = '01' AND jy_dpcode <> '' "

                                Case TongSAOutLab.위탁검사제외
                                    sql &= vbLf & " AND NOT( jy_hcode = '09' AND jy_dpgubun = '01' AND jy_dpcode <> '' ) "
                            End Select


                            sql &= vbLf & "  AND jy_dc <> '1' "
                            My_EXECUTE(myCon, sql)
                        End If
                    Else
                        ' Single path for all other configurations: one query over jy or cjy,
                        ' filtered by weibgu when it is not "9". With kSetup11 "Y", ys_notjumsu
                        ' and jy_chim are taken instead of ys_etc4 and NULL.
                        sql = ""
                        sql = sql & vbLf & "REPLACE INTO " & TjyTable & " "
                        sql &= vbLf & "SELECT jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_gu, jy_wecode, jy_hcode, jy_mcode, jy_danga, "
                        sql &= vbLf & "  jy_jumsu, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_simya, jy_kumak, jy_gschk, jy_bcode, jy_jcode, ys_yakgu, ys_amp, "
                        If WKSREC(saup).kSetup11 <> "Y" Then
                            sql &= vbLf & " ys_etc4, MID(ys_etc3, 5, 1), null "
                        Else
                            sql &= vbLf & " ys_notjumsu, MID(ys_etc3, 5, 1), jy_chim "
                        End If
                        sql &= vbLf & " , jy_dpgubun, jy_dpcode, jy_giwang "
                        sql &= vbLf & "FROM " & yJyTable & ", cs2002." & ysTable & " "
                        sql &= vbLf & "WHERE jy_yscode = ys_code "
                        sql &= vbLf & "  AND jy_saup = '" & saup & "' "

                        If Trim(weibgu) <> "9" Then
                            sql &= vbLf & "  AND jy_weibgu = '" & SqlStr(weibgu) & "' "
                        End If

                        sql &= vbLf & "  AND jy_chart >= '" & SqlStr(sChart) & "' "
                        sql &= vbLf & "  AND jy_chart <= '" & SqlStr(eChart) & "' "

                        If IsYuhyungSelected Then
                            sql &= vbLf & " AND ( "
                            For i As Integer = 0 To yuCount
                                If i < yuCount Then
                                    sql &= vbLf & "  jy_yuhyung = '" & SqlStr(yuhyungs(i)) & "' OR "
                                Else
                                    sql &= vbLf & "  jy_yuhyung = '" & SqlStr(yuhyungs(i)) & "' "
                                End If
                            Next
                            sql &= vbLf & "  ) "
                        End If

                        If Trim(jinchal) <> "00" Then
                            sql &= vbLf & "  AND jy_jinchal = '" & SqlStr(jinchal) & "' "
                        End If

                        sql &= vbLf & "  AND jy_ymd >= '" & SqlStr(Sdate) & "' "
                        sql &= vbLf & "  AND jy_ymd <= '" & SqlStr(Edate) & "' "

                        If Trim(inOut) <> "" Then
                            Select Case Trim(inOut)
                                Case "1"
                                    sql &= vbLf & "  AND NOT (( jy_hcode = '03' OR jy_hcode = '04' ) AND ys_yakgu > '2' AND jy_wecode = '' ) "

                                Case "2"
                                    sql &= vbLf & "  AND (( jy_hcode = '03' OR jy_hcode = '04' ) AND ys_yakgu > '2' AND jy_wecode = '' ) "

                            End Select
                        End If

                        If Trim(seekStr) <> "" Then
                            sql &= vbLf & seekStr
                        End If

                        Select Case bigup
                            Case TongSABigup.비급여
                                sql &= vbLf & "  AND jy_gu IN ( '1', '2' ) "
                            Case TongSABigup.Self_위탁진료제외
                                sql &= vbLf & "  AND jy_gu <> '8' "
                                sql &= vbLf & "  AND NOT(jy_dpgubun IN ( '04', '05', '06' )) "
                        End Select

                        Select Case outlab
                            Case TongSAOutLab.위탁검사만
                                sql &= vbLf & " AND jy_hcode = '09' AND jy_dpgubun = '01' AND jy_dpcode <> '' "

                            Case TongSAOutLab.위탁검사제외
                                sql &= vbLf & " AND NOT( jy_hcode = '09' AND jy_dpgubun = '01' AND jy_dpcode <> '' ) "
                        End Select

                        sql &= vbLf & "  AND jy_dc <> '1' "
                        My_EXECUTE(myCon, sql)
                    End If
                End If

                iMonth = iMonth + 1

                If iMonth > 12 Then
                    iYear = iYear + 1
                    iMonth = 1
                End If

                ' The day is reset to 01 so every later month starts on its first day.
                Ymd = Format(Val(iYear), "0000") & Format(Val(iMonth), "00") & "01"

            Loop

        End Sub

        ''' <summary>
        ''' Turns meal list rows (besiklist joined with the ich stay covering the date) into
        ''' meal-charge items for TjyTable. Each row has four meal slots, indices 1 to 4 built from
        ''' the b_, l_, d_ and k_ fields, each with a main code and a second code. Usable slots go
        ''' to foodCodeAdd, which queues tuples in sqlList; the buffer is flushed every 3000 tuples
        ''' or at the last row.
        ''' </summary>
        Private Sub eatToTmp()
            Dim BsList As New DataTable
            Dim bs As New blRecord
            Dim wee As New swRecord
            Dim jrR As New clsCalculateStructure.jrRecord
            Dim Record As Long, rCount As Long
            Dim sSym As String
            Dim skCode As String
            Dim Date1 As String
            Dim vJy As Boolean
            ' Declared with upper bound 4, and only indices 1 to 4 are used.
            Dim Gubun(4), yGubun(4), jName(4), bName(4) As String
            Dim yCount, Ggindex As Integer
            Dim jGubun, jbName, jsSym As String
            Dim Index As Integer

            skCode = ""
            jGubun = ""
            jbName = ""
            jsSym = ""
            Index = 0

            Me.barVisibleCallback?.Invoke(True, Nothing)

            Date1 = ""
            Date1 = Date1 & vbLf & "SELECT *"
            Date1 = Date1 & vbLf & "FROM besiklist a"
            ' The left join keeps meal rows without a matching stay, but when a category filter is
            ' set, the ch_yuhyung tests drop them because their ch_yuhyung is NULL.
            Date1 = Date1 & vbLf & "      LEFT OUTER JOIN ich ON a.bl_saup = ch_saup  and a.bl_chart = ch_chart "
            Date1 = Date1 & vbLf & "                            AND ((ch_endymd = '' AND ch_startymd <= a.bl_ymd)"
            Date1 = Date1 & vbLf & "                              OR (ch_endymd <> '' AND ch_startymd <= a.bl_ymd AND ch_endymd >= a.bl_ymd))"
            Date1 = Date1 & vbLf & "                            AND ch_jabo < '1'"
            Date1 = Date1 & vbLf & "WHERE bl_saup = '" & saup & "' "
            Date1 = Date1 & vbLf & "  AND bl_chart >= '" & SqlStr(sChart) & "' "
            Date1 = Date1 & vbLf & "  AND bl_chart <= '" & SqlStr(eChart) & "' "
            Date1 = Date1 & vbLf & "  AND bl_ymd >= '" & SqlStr(symd) & "' "
            Date1 = Date1 & vbLf & "  AND bl_ymd <= '" & SqlStr(eymd) & "' "

            yCount = UBound(yuhyungs)

            If IsYuhyungSelected Then
                Date1 = Date1 & vbLf & "AND ( "
                For Ggindex = 0 To yCount
                    If Ggindex < yCount Then
                        Date1 = Date1 & vbLf & "   ch_yuhyung = '" & SqlStr(yuhyungs(Ggindex)) & "' OR "
                    Else
                        Date1 = Date1 & vbLf & "   ch_yuhyung = '" & SqlStr(yuhyungs(Ggindex)) & "' "
                    End If
                Next
                Date1 = Date1 & vbLf & ") "
            End If

            ' Date-first order lets the staff record load once per date, since the loop reloads it
            ' only when bs.Ymd changes.
            Date1 = Date1 & vbLf & " ORDER BY bl_ymd ASC, bl_chart ASC "

            BsList = My_SELECT(myCon, Date1, WSREC.DBDir)

            ' No meal rows means nothing to add, and the buffer is left untouched.
            If BsList.Rows.Count = 0 Then
                BsList = Nothing
                Exit Sub
            End If

            Me.sqlList.Clear()
            Record = 0
            rCount = BsList.Rows.Count

            For Each Rs As DataRow In BsList.Rows
                If Record Mod 50 = 0 Then Application.DoEvents()
                Record = Record + 1
                Call blRecordClear(bs)
                bs = blReadFromRs(Rs)

                ' skCode is reused here to hold the last date whose staff record was loaded; it is
                ' not a diagnosis code.
                If Trim(skCode) <> Trim(bs.Ymd) Then
                    wee = foodStaffLoad(bs.Saup, bs.Ymd)
                    skCode = Trim(bs.Ymd)
                End If

                sSym = ""

                ' skSpecialSeek runs only for dates before that cutoff; later dates pass an empty
                ' sSym to foodCodeAdd.
                If Trim(bs.Ymd) < "20170313" Then
                    sSym = skSpecialSeek(bs)
                End If

                vJy = False

                ' vJy becomes True when completion is set, Setup123 is "Y", Setup124 formats as a
                ' valid date, and the meal date is on or after Setup124. In that case a slot
                ' counts only when its Chk flag is "1".
                If isJiwonCompleted And UCase(WSREC.Setup123) = "Y" And IsDate(Format(Val(WSREC.Setup124), "0000-00-00")) Then
                    If Trim(WSREC.Setup124) <= Trim(bs.Ymd) Then vJy = True
                End If
                ' Reads the weibgu "1" visit of the same day from TjrTable, so the meal items take
                ' its jr_auto and jinchal. This needs jinryoToTmp to have run first.
                jrR = jrReadFromChart(TjrTable, bs.Saup, "1", bs.Chart, bs.Yuhyung, bs.Jinchal, bs.Ymd)
                For Index = 1 To 4
                    Gubun(Index) = ""
                    yGubun(Index) = ""
                    jName(Index) = ""
                    bName(Index) = ""
                Next
                ' A Cancel value of "1" empties the slot. Precedence reads as Not vJy Or (vJy And
                ' Chk = "1").
                If Trim(bs.b_Cancel) <> "1" And (Not vJy Or vJy And Trim(bs.b_Chk) = "1") Then
                    Gubun(1) = Trim(bs.b_Gubun)
                    jName(1) = Trim(bs.b_Name)
                    yGubun(1) = Trim(bs.b_bGubun)
                    bName(1) = Trim(bs.b_bName)
                End If
                If Trim(bs.l_Cancel) <> "1" And (Not vJy Or vJy And Trim(bs.l_Chk) = "1") Then
                    Gubun(2) = Trim(bs.l_Gubun)
                    jName(2) = Trim(bs.l_Name)
                    yGubun(2) = Trim(bs.l_bGubun)
                    bName(2) = Trim(bs.l_bName)
                End If
                If Trim(bs.d_Cancel) <> "1" And (Not vJy Or vJy And Trim(bs.d_Chk) = "1") Then
                    Gubun(3) = Trim(bs.d_Gubun)
                    jName(3) = Trim(bs.d_Name)
                    yGubun(3) = Trim(bs.d_bGubun)
                    bName(3) = Trim(bs.d_bName)
                End If
                If Trim(bs.k_Cancel) <> "1" And (Not vJy Or vJy And Trim(bs.k_Chk) = "1") Then
                    Gubun(4) = Trim(bs.k_Gubun)
                    jName(4) = Trim(bs.k_Name)
                    yGubun(4) = Trim(bs.k_bGubun)
                    bName(4) = Trim(bs.k_bName)
                End If

                ' vJy is reset and reused as the onChiryo flag passed ByRef. Across all four slots
                ' of one row, the sikdaeCheckChiryo code is therefore added at most once.
                vJy = False

                For Index = 1 To 4
                    If Trim(Gubun(Index)) <> "" And Trim(jName(Index)) <> "" Then
                        ' Characters 1-2 become jGubun (matched to bc_gubun), character 3 jbName
                        ' (bc_secode) and characters 4-5 jsSym (bc_sgubun); for example, "04105"
                        ' gives "04", "1" and "05".
                        jGubun = Left(Gubun(Index), 2)
                        jbName = Mid(Gubun(Index), 3, 1)
                        jsSym = Mid(Gubun(Index), 4, 2)

                        foodCodeAdd(bs, sSym, wee, jGubun, jbName, jsSym, jrR, vJy, IsHanbang)
                    End If
                    If Trim(yGubun(Index)) <> "" And Trim(bName(Index)) <> "" Then
                        jGubun = Left(yGubun(Index), 2)
                        jbName = Mid(yGubun(Index), 3, 1)
                        jsSym = Mid(yGubun(Index), 4, 2)

                        ' The second code always passes False, so it never sets the per-row flag.
                        foodCodeAdd(bs, sSym, wee, jGubun, jbName, jsSym, jrR, False, IsHanbang)
                    End If
                Next

                ' AndAlso binds tighter than OrElse: the buffer is flushed when it reaches 3000
                ' tuples, or after the last row.
                Dim recordLoaded As Boolean = sqlList.Count < 3000 AndAlso Record = BsList.Rows.Count OrElse sqlList.Count >= 3000

                If recordLoaded Then
                    If sqlList.Count > 0 Then
                        jyTempInsert()
                    End If

                    sqlList.Clear()
                End If

                Me.barMessageCallback?.Invoke(Record, rCount, "식이데이터 이동중")
            Next

            BsList = Nothing

            BsList = Nothing
        End Sub

        ''' <summary>
        ''' A REPLACE ... VALUES without a column list, so each tuple must list TjyTable's 35
        ''' columns in table order, as sqlListInsert builds them. Both callers check for a non-empty
        ''' sqlList first, since no tuples after VALUES would be invalid SQL.
        ''' </summary>
        Private Sub jyTempInsert()
            Dim sql As String
            sql = String.Format(vbCrLf & "      REPLACE INTO {0} VALUES ", TjyTable)
            sql = sql & vbLf & Join(sqlList.ToArray, ",")
            My_EXECUTE(myCon, sql)
        End Sub

        ''' <summary>
        ''' For each stay (it joined with ich) that overlaps symd..eymd, runs bigupIbwonCalculate to
        ''' compute automatic daily codes. Those codes are appended to sqlList, which is flushed
        ''' every 3000 tuples or at the last row.
        ''' </summary>
        Private Sub bigupIbwonToTmp()
            Dim ItList As New DataTable
            Dim Record As Long, rCount As Long
            Dim sql As String
            Dim startYmd, endYmd As String
            Dim ItChart, ItIbymd, ItTeymd, hCodeJinchal, Ll As String
            Dim ItJinchal, ItBscode, ItGubun As String
            Dim ItAuto, oldItAuto As String
            Dim ChYuhyung As String, ChStartymd As String, ChEndymd As String
            Dim Index As String

            ItAuto = ""
            oldItAuto = ""
            ItGubun = ""
            Index = ""
            ChStartymd = ""
            ChEndymd = ""
            Ll = "0"

            Me.barVisibleCallback?.Invoke(True, Nothing)

            sql = " SELECT * FROM it, ich "
            sql = sql & vbLf & " WHERE it_auto = ch_itauto "
            sql = sql & vbLf & " And it_chart >= '" & SqlStr(sChart) & "' "
            sql = sql & vbLf & " AND it_chart <= '" & SqlStr(eChart) & "' "
            sql = sql & vbLf & " AND ch_saup = '" & saup & "' "
            sql = sql & vbLf & " AND ch_startymd <= '" & SqlStr(eymd) & "' "
            sql = sql & vbLf & " AND ( ch_endymd = '' OR ( ch_endymd <> '' AND ch_endymd >= '" & SqlStr(symd) & "' )) "

            Dim ycount As Integer

            ycount = UBound(yuhyungs)

            If IsYuhyungSelected Then
                sql = sql & vbLf & "AND ( "
                For i As Integer = 0 To ycount
                    If i < ycount Then
                        sql = sql & vbLf & "   ch_yuhyung = '" & SqlStr(yuhyungs(i)) & "' OR "
                    Else
                        sql = sql & vbLf & "   ch_yuhyung = '" & SqlStr(yuhyungs(i)) & "' "
                    End If
                Next
                sql = sql & vbLf & ") "
            End If

            ' Hanbang units take only ch_kwamok >= '80'; all others take values below it.
            If IsHanbang Then
                sql = sql & vbLf & " AND ch_kwamok >= '80' "
            Else
                sql = sql & vbLf & " AND ch_kwamok < '80' "
            End If

            sql = sql & vbLf & " AND ch_jabo < '1' "
            sql = sql & vbLf & " ORDER BY it_chart ASC, it_ibymd ASC, ch_startymd ASC "

            ItList = My_SELECT(myCon, sql)

            ' No stays means nothing to calculate, and the buffer is left untouched.
            If ItList.Rows.Count = 0 Then
                ItList.Dispose()
                Exit Sub
            End If

            Me.sqlList.Clear()
            Record = 0
            rCount = ItList.Rows.Count

            For Each Rs As DataRow In ItList.Rows
                Application.DoEvents()

                Record = Record + 1

                ItAuto = CType(Rs("it_auto"), String)

                ' Only the first of consecutive rows with the same it_auto is calculated. Later
                ' ich rows of that stay only advance the counters and the flush check.
                If Trim(oldItAuto) = Trim(ItAuto) Then
                Else
                    oldItAuto = ItAuto
                    ItChart = Trim(Rs("it_chart") & "")
                    ItBscode = Trim(Rs("it_bscode") & "")
                    ItIbymd = Trim(Rs("it_ibymd") & "")
                    ItTeymd = Trim(Rs("it_teymd") & "")

                    startYmd = ItIbymd

                    ' Clips the stay to the requested range: an admission before symd starts at
                    ' symd, and an empty or later discharge date ends at eymd.
                    If Trim(startYmd) < Trim(symd) Then startYmd = symd

                    endYmd = ItTeymd

                    If Trim(endYmd) = "" Or Trim(endYmd) > Trim(eymd) Then endYmd = eymd

                    hCodeJinchal = ""
                    ' it_tetime is passed on as teTime. A non-empty value on the discharge day of
                    ' an it_gubun "2" stay suppresses several codes.
                    hCodeJinchal = Trim(Rs("it_tetime") & "")
                    ChYuhyung = ""
                    ChYuhyung = Trim(Rs("ch_yuhyung") & "")

                    ItJinchal = Trim(Rs("it_jinchal") & "")

                    ItBscode = Trim(Rs("it_bscode") & "")
                    ItGubun = Trim(Rs("it_gubun") & "")

                    ChStartymd = ""
                    ChStartymd = Trim(Rs("ch_startymd") & "")
                    ChEndymd = ""
                    ChEndymd = Trim(Rs("ch_endymd") & "")

                    '재원일자/기록
                    Ll = ""
                    ' Ll is cleared, passed with the stay dates to reIbwonIndexSeek, and then
                    ' given to bigupIbwonCalculate as reInExIndex. There, a leading "1" skips the
                    ' infect code after the cutoff.
                    Index = clsCalcModule.reIbwonIndexSeek(ItChart, ItIbymd, ItTeymd, ChStartymd, ChEndymd, ChYuhyung, Ll)

                    '따로 입원날짜순으로 소트하여서 계산하여야 한다.
                    bigupIbwonCalculate(saup, ItChart, ChYuhyung, ItJinchal, ItIbymd, ItTeymd, hCodeJinchal, ItBscode, startYmd, endYmd, jinchal, ItGubun, IsHanbang, bigupIbwonAdding, safeAdding, infectAdding, ldrgQualityAdding, Ll)

                End If

                Dim vReadCompleted As Boolean

                If Me.sqlList.Count < 3000 Then
                    vReadCompleted = Record = ItList.Rows.Count
                Else
                    vReadCompleted = True
                End If

                If vReadCompleted Then
                    If Me.sqlList.Count > 0 Then
                        jyTempInsert()
                    End If

                    Me.sqlList.Clear()
                End If

                Me.barMessageCallback?.Invoke(Record, rCount, "자동산정코드 이동중")
            Next

            ItList.Dispose()
            ItList = Nothing
        End Sub

        ''' <summary>
        ''' Walks the weibgu "1" jr rows of one stay, in date order, from TjrTable. For the first
        ''' row of each date it decides up to four automatic codes: the bs-table code from
        ''' byungsilChaekCodeSeek, the safeCodeSeek code, the infectCodeSeek code and the
        ''' ldrgQualitySeek code. Each is added through eatCodeAdd. Hospital settings for the date
        ''' come from a late-bound hospitalInfoRead call on cspCalculate.dll's clsCalculate.
        ''' </summary>
        Private Sub bigupIbwonCalculate(Saup As String, Chart As String, Yuhyung As String,
                                Jinchal As String, Ibymd As String, Teymd As String, teTime As String,
                                bsCode As String, Symd As String, Eymd As String, sJinchal As String, itGubun As String,
                                Optional tHanbang As Boolean = False, Optional bigupIbwonAdding As Boolean = False, Optional safeAdding As Boolean = False, Optional infectAdding As Boolean = False, Optional ldrgQualityAdding As Boolean = False, Optional reInExIndex As String = "0")

            Dim jrList As DataTable
            Dim sql As String
            Dim jrR As New clsCalculateStructure.jrRecord
            Dim jyR As New clsCalculateStructure.jyRecord
            Dim jymd As String = ""
            Dim yCode As String
            Dim obj As Object = Nothing
            Dim hInfoR As New clsCalculateStructure.hospitalInfoDateRecord

            ' Decryptsql adds the decrypted id as column jrjumin, which jrReadFromdR reads.
            sql = " SELECT *, " & Decryptsql("jr_jumin", "jrjumin") & " FROM " & TjrTable & " "
            sql = sql & vbLf & " WHERE jr_saup = '" & Saup & "' "
            sql = sql & vbLf & " AND jr_weibgu = '1' "
            sql = sql & vbLf & " AND jr_chart= '" & Chart & "' "
            sql = sql & vbLf & " AND jr_yuhyung = '" & Yuhyung & "' "

            ' Both "99" and "00" mean no jinchal filter here.
            If Trim(sJinchal) <> "99" And Trim(sJinchal) <> "00" Then
                sql = sql & vbLf & " AND jr_jinchal = '" & SqlStr(sJinchal) & "' "
            End If

            sql = sql & vbLf & " AND jr_ymd >= '" & SqlStr(Symd) & "' "
            sql = sql & vbLf & " AND jr_ymd <= '" & SqlStr(Eymd) & "' "
            ' Date order keeps the rows of one date together, which the jymd check relies on to
            ' handle each date once.
            sql = sql & vbLf & " ORDER BY jr_ymd ASC, jr_jinchal ASC "

            jrList = My_SELECT(myCon, sql, "test")

            ' A stay with no copied visits in range adds nothing.
            If jrList.Rows.Count = 0 Then
                jrList = Nothing
                Exit Sub
            End If

            obj = DllReflection("cspCalculate.dll", "clsCalculate")

            For Each Rs As DataRow In jrList.Rows
                Application.DoEvents()
                jrR = jrReadFromdR(Rs)
                If Trim(jymd) = Trim(jrR.Ymd) Then
                Else
                    jymd = Trim(jrR.Ymd)


                    ' Settings are read once per date, and the same hInfoR drives the safe, infect
                    ' and ldrg decisions for that date.
                    hInfoR = obj.hospitalInfoRead(jrR.Saup, jrR.Ymd)
                    yCode = ""
                    ' Replaces the visit jinchal with the one bshJinchalSeek finds for the date.
                    ' yCode is cleared first and is later passed to safeCodeSeek as bsGubun.
                    jrR.Jinchal = bshJinchalSeek(myCon, jrR.Chart, Ibymd, jrR.Ymd, bsCode, "", yCode)

                    ' Applies only on or after the date in WSREC.Setup209. It is skipped on the
                    ' discharge day of an it_gubun "2" stay with a discharge time, when the stay
                    ' has no ward code, or when Toyak is 1.
                    If bigupIbwonAdding And Trim(jrR.Ymd) >= Trim(WSREC.Setup209) Then

                        '  이적전입일/ 입적전입일/ 의료복지시설전입정신
                        If (Trim(itGubun) = "2" And Trim(jrR.Ymd) = Trim(Teymd) And Trim(teTime) <> "") Then
                            '이적전입 퇴원...
                        ElseIf Trim(bsCode) = "" Then
                        ElseIf jrR.Toyak = 1 Then
                        Else
                            Dim ysCode As String

                            ysCode = byungsilChaekCodeSeek(bsCode, jrR.Ymd)

                            If Trim(ysCode) = "" Then
                            Else
                                eatCodeAdd(jrR, ysCode, jyR, tHanbang)
                            End If
                        End If
                    End If

                    ' Needs kSetup10 "M", a chojae other than 7 and 8, and hinfoCheck "1"; the
                    ' empty Then is the skip path.
                    If safeAdding And UCase(WKSREC(jrR.Saup).kSetup10) = "M" And Trim(jrR.Chojae) <> "7" And Trim(jrR.Chojae) <> "8" Then
                        If Trim(hInfoR.hinfoCheck) <> "1" Then
                        Else
                            Dim ysCode As String

                            ysCode = safeCodeSeek(jrR, hInfoR, tHanbang, yCode)

                            If Trim(ysCode) <> "" Then
                                eatCodeAdd(jrR, ysCode, jyR, tHanbang)
                            End If
                        End If
                    End If

                    '감염관리료/------------------------------------------------------------------------------------------------------------------------
                    If infectAdding And Trim(jrR.Chojae) <> "7" And Trim(jrR.Chojae) <> "8" Then
                        Dim infectSkip As Boolean = False

                        ' For kSetup4 "Y" from the cutoff date, chojae 7, 8, 9 or A, or a
                        ' reInExIndex starting with "1", skips the code. Otherwise the it_gubun
                        ' "2" discharge-day rule applies. A notInfectSupervision of "1" also skips
                        ' the code.
                        If UCase(WKSREC(jrR.Saup).kSetup4) = "Y" And Trim(jrR.Ymd) >= "20230701" Then
                            Select Case UCase(jrR.Chojae)
                                Case "7", "8", "9", "A"
                                    infectSkip = True
                                Case Else
                                    If Left(reInExIndex, 1) = "1" Then
                                        infectSkip = True
                                    End If
                            End Select
                        ElseIf Trim(itGubun) = "2" And Trim(jrR.Ymd) = Trim(Teymd) And Trim(teTime) <> "" Then
                            '이적전입 퇴원...
                            infectSkip = True
                        End If

                        If infectSkip Then
                        ElseIf Trim(jrR.notInfectSupervision) = "1" Then
                        Else
                            Dim ysCode As String

                            ysCode = infectCodeSeek(jrR, bsCode, hInfoR, tHanbang)

                            If Trim(ysCode) <> "" Then eatCodeAdd(jrR, ysCode, jyR, tHanbang)
                        End If
                    End If

                    ' Requires kSetup4 "Y" after the cutoff, hinfoLDRGQuality of at least "1", a
                    ' chojae of 1, 2, A or E, a day that is not the transfer discharge day, and an
                    ' Etc15 that does not start with "1".
                    If ldrgQualityAdding AndAlso UCase(WKSREC(jrR.Saup).kSetup4) = "Y" AndAlso Trim(jrR.Ymd) >= "20230701" Then
                        If Trim(hInfoR.hinfoLDRGQuality) < "1" Then
                        ElseIf Not (Trim(jrR.Chojae) = "1" Or Trim(jrR.Chojae) = "2" Or Trim(jrR.Chojae) = "A" Or UCase(jrR.Chojae) = "E") Then
                        ElseIf Trim(itGubun) = "2" And Trim(jrR.Ymd) = Trim(Teymd) And Trim(teTime) <> "" Then
                        ElseIf Left(jrR.Etc15, 1) = "1" Then
                        Else
                            Dim ysCode As String

                            ysCode = ldrgQualitySeek(jrR, hInfoR, tHanbang)

                            If Trim(ysCode) <> "" Then eatCodeAdd(jrR, ysCode, jyR, tHanbang)
                        End If
                    End If
                End If
            Next

            jrList = Nothing
            obj = Nothing
        End Sub

        ''' <summary>
        ''' Builds a jrRecord from a TjrTable row. For weibgu "1" rows it also checks other same-day
        ''' rows of the patient to override chojae, Etc15/Jr13 and notInfectSupervision.
        ''' </summary>
        Private Function jrReadFromdR(ByVal dR As DataRow) As clsCalculateStructure.jrRecord
            Dim jrR As New clsCalculateStructure.jrRecord

            jrR.Initialize()

            jrR.Auto = CType(dR.Item("jr_auto"), Double)
            jrR.Saup = Trim(dR.Item("jr_saup") & "")
            jrR.Weibgu = Trim(dR.Item("jr_weibgu") & "")
            jrR.Chart = Trim(dR.Item("jr_chart") & "")
            jrR.Yuhyung = Trim(dR.Item("jr_yuhyung") & "")
            jrR.Jinchal = Trim(dR.Item("jr_jinchal") & "")
            jrR.Ymd = Trim(dR.Item("jr_ymd") & "")
            jrR.Chojae = Trim(dR.Item("jr_chojae") & "")
            jrR.Time = Trim(dR.Item("jr_time") & "")
            jrR.Gongsang = Trim(dR.Item("jr_gongsang") & "")
            jrR.Suname = Trim(dR.Item("jr_suname") & "")
            jrR.Jumin = DecryptValue(Trim(dR.Item("jrjumin") & ""), Trim(dR.Item("jr_enctype") & ""))
            jrR.Sex = Trim(dR.Item("jr_sex") & "")
            jrR.Age = CType(dR.Item("jr_age"), Integer)
            jrR.SaupKiho = Trim(dR.Item("jr_saupkiho") & "")
            jrR.Jungno = Trim(dR.Item("jr_jungno") & "")
            jrR.Piboname = Trim(dR.Item("jr_piboname") & "")
            jrR.Jongbl = Trim(dR.Item("jr_jongbl") & "")
            jrR.Kwamok = Trim(dR.Item("jr_kwamok") & "")
            ' jr_etc15 is split: its first character goes to Etc15 and the rest to Jr13, so "1AB"
            ' gives "1" and "AB".
            jrR.Etc15 = Left(Trim(dR.Item("jr_etc15") & ""), 1)
            jrR.Jr13 = Mid(Trim(dR.Item("jr_etc15") & ""), 2)
            jrR.notInfectSupervision = Trim(dR.Item("jr_etc25") & "")

            If Trim(jrR.Weibgu) = "1" Then
                jrR.Chojae = ibwonDateChojaeSeek("test", TjrTable, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Ymd, jrR.Chojae)

                If Left(jrR.Etc15, 1) < "1" And UCase(WKSREC(jrR.Saup).kSetup4) = "Y" Then
                    ' When this row's Etc15 is below "1" and kSetup4 is "Y", a same-day row
                    ' starting with "1" supplies both values. If there is none, both become empty.
                    jrR.Etc15 = ibwonTrustSeek("test", TjrTable, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Ymd, jrR.Jr13)
                End If

                If Trim(jrR.notInfectSupervision) <> "1" Then
                    ' Same idea for jr_etc25: a same-day row whose value starts with "1" marks the
                    ' visit.
                    jrR.notInfectSupervision = ibwonInfectSeek("test", TjrTable, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Ymd)
                End If
            End If

            Return jrR
        End Function

        ''' <summary>
        ''' "9" is returned unchanged. Otherwise the highest listed chojae on any same-day row wins,
        ''' because the query sorts descending and the first row is taken: rows with 3 and 7 give
        ''' "7", and "3" with "B" gives "B". With no listed value, the original is kept.
        ''' </summary>
        Private Function ibwonDateChojaeSeek(dbName As String, jrTbl As String, Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Ymd As String, jrChojae As String) As String
            Dim rTable As DataTable
            Dim Q As String
            Dim sChojae As String

            Select Case UCase(jrChojae)
                Case "9"
                    Return (jrChojae)
            End Select

            Q = " SELECT jr_chojae FROM " & jrTbl & " "
            Q = Q & " WHERE jr_saup = '" & Saup & "' "
            Q = Q & " AND jr_weibgu = '" & Weibgu & "' "
            Q = Q & " AND jr_chart = '" & Chart & "' "
            Q = Q & " AND jr_yuhyung = '" & Yuhyung & "' "
            Q = Q & " AND jr_ymd = '" & Ymd & "' "
            Q = Q & " AND jr_chojae IN ( '3', '4', '5', '6', '7', '8', 'B' ) "
            Q = Q & " ORDER BY jr_chojae DESC "

            rTable = My_SELECT(myCon, Q, dbName)

            If rTable.Rows.Count = 0 Then
                Return (jrChojae)
            Else
                sChojae = Trim(rTable.Rows(0).Item("jr_chojae") & "")
            End If

            Return (sChojae)
        End Function

        ''' <summary>
        ''' Jr13 is ByRef. It is set to characters 2-3 of the found jr_etc15, or to "" when none is
        ''' found, in which case the function returns "".
        ''' </summary>
        Private Function ibwonTrustSeek(dbName As String, jrTbl As String, Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Ymd As String, ByRef Jr13 As String) As String
            Dim rTable As DataTable
            Dim Q As String
            Dim jrEtc15 As String

            Q = " SELECT jr_etc15 FROM " & jrTbl & " "
            Q = Q & " WHERE jr_saup = '" & Saup & "' "
            Q = Q & " AND jr_weibgu = '" & Weibgu & "' "
            Q = Q & " AND jr_chart = '" & Chart & "' "
            Q = Q & " AND jr_yuhyung = '" & Yuhyung & "' "
            Q = Q & " AND jr_ymd = '" & Ymd & "' "
            Q = Q & " AND LEFT(jr_etc15, 1) = '1' "

            rTable = My_SELECT(myCon, Q, dbName)

            If rTable.Rows.Count = 0 Then
                Jr13 = ""
                Return ""
            Else
                jrEtc15 = Left(Trim(rTable.Rows(0).Item("jr_etc15") & ""), 1)
                If Trim(jrEtc15) <> "1" Then
                    jrEtc15 = "0"
                End If
                Jr13 = Mid(Trim(rTable.Rows(0).Item("jr_etc15") & ""), 2, 2)
            End If

            Return jrEtc15
        End Function

        ''' <summary>
        ''' Returns the whole jr_etc25 of a same-day row starting with "1", or "" when there is
        ''' none.
        ''' </summary>
        Private Function ibwonInfectSeek(dbName As String, jrTbl As String, Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Ymd As String) As String
            Dim rTable As DataTable
            Dim Q As String
            Dim jrEtc25 As String

            Q = " SELECT jr_etc25 FROM " & jrTbl & " "
            Q = Q & " WHERE jr_saup = '" & Saup & "' "
            Q = Q & " AND jr_weibgu = '" & Weibgu & "' "
            Q = Q & " AND jr_chart = '" & Chart & "' "
            Q = Q & " AND jr_yuhyung = '" & Yuhyung & "' "
            Q = Q & " AND jr_ymd = '" & Ymd & "' "
            Q = Q & " AND LEFT(jr_etc25, 1) = '1' "

            rTable = My_SELECT(myCon, Q, dbName)

            If rTable.Rows.Count = 0 Then
                Return ""
            Else
                jrEtc25 = Trim(rTable.Rows(0).Item("jr_etc25") & "")
            End If
            Return jrEtc25
        End Function

        ''' <summary>
        ''' Byungsil splits into the first three characters and the next four; for example,
        ''' "1010203" gives "101" and "0203". Returns bs_yscode from the bs row valid on Ymd, or "",
        ''' which the caller treats as no code.
        ''' </summary>
        Private Function byungsilChaekCodeSeek(Byungsil As String, Ymd As String) As String
            Dim ysCode As String
            Dim rTable As DataTable
            Dim Q As String
            Dim BsDong As String
            Dim BsSil As String

            BsDong = Left(Byungsil, 3)
            BsSil = Mid(Byungsil, 4, 4)

            Q = " SELECT bs_yscode FROM bs "
            Q = Q & " WHERE bs_dong = '" & BsDong & "' "
            Q = Q & " AND bs_sil = '" & BsSil & "' "
            Q = Q & " AND bs_symd <= '" & Ymd & "' "
            Q = Q & " AND bs_eymd >= '" & Ymd & "' "

            rTable = My_SELECT(myCon, Q)

            If rTable.Rows.Count = 0 Then
                ysCode = ""
            Else
                ysCode = Trim(rTable.Rows(0).Item("bs_yscode") & "")
            End If

            rTable = Nothing

            Return ysCode
        End Function

        ''' <summary>
        ''' Fills a weibgu "1", dup 0, auto 0 item for jrR with ysCode, prices it through eatAdd and
        ''' queues it in sqlList. Returns False without queuing when eatAdd finds no price row. jyR
        ''' is ByRef, so callers can read the priced fields afterward.
        ''' </summary>
        Private Function eatCodeAdd(jrR As clsCalculateStructure.jrRecord, ysCode As String, ByRef jyR As clsCalculateStructure.jyRecord, Optional tHanbang As Boolean = False) As Boolean
            Call jyRecordClear(jyR)

            jyR.Auto = 0
            jyR.jrAuto = jrR.Auto
            jyR.Weibgu = ""
            jyR.Saup = Trim(jrR.Saup)
            jyR.Weibgu = "1"
            jyR.Chart = Trim(jrR.Chart)
            jyR.Yuhyung = Trim(jrR.Yuhyung)
            jyR.Jinchal = Trim(jrR.Jinchal)
            jyR.Ymd = Trim(jrR.Ymd)
            jyR.Dup = 0
            jyR.ysCode = Trim(ysCode)

            If eatAdd(jyR, tHanbang) = False Then
                Return False
            End If

            ' 자동코드에 대한 진료자료 추가
            sqlListInsert(jyR)

            Return True
        End Function

        ''' <summary>
        ''' Prices jyR.ysCode on jyR.Ymd using the newest jk row dated on or before Ymd, for a ys
        ''' code not stopped by then (ys_jungji empty or later). Fills yCode, name, hcode and mcode
        ''' from ys_hmcode ("0291" gives "02" and "91"), a unit price and class from columns chosen
        ''' by category, and quantity 1, so Kumak equals Danga.
        ''' </summary>
        Private Function eatAdd(ByRef jyR As clsCalculateStructure.jyRecord, Optional tHanbang As Boolean = False) As Boolean
            Dim jkTable As DataTable
            Dim Q As String, yCode As String, bogu As String
            Dim ysTable As String, jkTable1 As String

            Q = ""
            yCode = ""
            ysTable = IIf(tHanbang, "hys", "ys")
            jkTable1 = IIf(tHanbang, "hjk", "jk")

            Q = ""
            Q = Q & vbLf & "SELECT * FROM " & ysTable & ", " & jkTable1 & " "
            Q = Q & vbLf & "WHERE ys_code = jk_code "
            Q = Q & vbLf & "AND ys_code = '" & jyR.ysCode & "' "
            Q = Q & vbLf & "AND jk_ymd <= '" & jyR.Ymd & "' "
            Q = Q & vbLf & "AND ( ys_jungji = '' OR ( ys_jungji <> '' AND ys_jungji > '" & jyR.Ymd & "' )) "
            Q = Q & vbLf & "ORDER BY jk_ymd DESC "

            jkTable = My_SELECT(myCon, Q)

            If jkTable.Rows.Count = 0 Then
                jkTable = Nothing
                Return False
            End If

            jyR.yCode = Trim(jkTable.Rows(0).Item("jk_ycode") & "")
            jyR.Myung = GetStr(Trim(jkTable.Rows(0).Item("jk_kormyung") & ""), 0)
            ' Wecode "*" keeps these rows out of the outside-prescription test, which needs an
            ' empty wecode, in later filters and in saInOut.
            jyR.Wecode = "*"
            jyR.hCode = Left(Trim(jkTable.Rows(0).Item("ys_hmcode") & ""), 2)
            jyR.mCode = Mid(Trim(jkTable.Rows(0).Item("ys_hmcode") & ""), 3, 2)

            ' Category 06 reads jk_bogu and jk_ildanga, 07 reads jk_jbgu and jk_jbdanga, 08 reads
            ' jk_sjgu and jk_bodanga, and all others read jk_bogu and jk_bodanga. A non-numeric
            ' price leaves Danga at 0.
            Select Case Trim(jyR.Yuhyung)
                Case "06"
                    bogu = Trim(jkTable.Rows(0).Item("jk_bogu") & "")
                    jyR.Danga = 0
                    If IsNumeric(Trim(jkTable.Rows(0).Item("jk_ildanga") & "")) Then jyR.Danga = CDec(Trim(jkTable.Rows(0).Item("jk_ildanga") & ""))

                Case "07"
                    bogu = Trim(jkTable.Rows(0).Item("jk_jbgu") & "")
                    jyR.Danga = 0
                    If IsNumeric(Trim(jkTable.Rows(0).Item("jk_jbdanga") & "")) Then jyR.Danga = CDec(Trim(jkTable.Rows(0).Item("jk_jbdanga") & ""))

                Case "08"
                    bogu = Trim(jkTable.Rows(0).Item("jk_sjgu") & "")
                    jyR.Danga = 0
                    If IsNumeric(Trim(jkTable.Rows(0).Item("jk_bodanga") & "")) Then jyR.Danga = CDec(Trim(jkTable.Rows(0).Item("jk_bodanga") & ""))
                Case Else
                    bogu = Trim(jkTable.Rows(0).Item("jk_bogu") & "")
                    jyR.Danga = 0
                    If IsNumeric(Trim(jkTable.Rows(0).Item("jk_bodanga") & "")) Then jyR.Danga = CDec(Trim(jkTable.Rows(0).Item("jk_bodanga") & ""))
            End Select

            jyR.Gu = ""
            ' Maps bogu 1→1, 3→2, 4→3, 5→5 and 6→6; any other value leaves Gu empty.
            Select Case Trim(bogu)
                Case "1"
                    jyR.Gu = "1"
                Case "3"
                    jyR.Gu = "2"
                Case "4"
                    jyR.Gu = "3"
                Case "5"
                    jyR.Gu = "5"
                Case "6"
                    jyR.Gu = "6"
            End Select

            jyR.Jumsu = jyR.Danga
            jyR.Ilto = 1
            jyR.Haesu = 1
            jyR.Chongto = 1
            jyR.Htoyak = 1
            jyR.Yongbup = ""
            jyR.Simya = ""
            jyR.Kumak = jyR.Ilto * jyR.Chongto * jyR.Danga
            jyR.gsChk = ""
            jyR.bCode = ""
            jyR.jCode = ""
            jyR.Yakgu = Trim(jkTable.Rows(0).Item("ys_yakgu") & "")
            jyR.Amp = Trim(jkTable.Rows(0).Item("ys_amp") & "")

            ' Any Amp other than "1" or "2" is stored as 0.
            If Trim(jyR.Amp) <> "1" And Trim(jyR.Amp) <> "2" Then
                jyR.Amp = 0
            End If

            ' Hanbang reads ys_notjumsu and leaves Jy22 empty. Otherwise it reads ys_etc4 and the
            ' fifth character of ys_etc3, the same columns jinryoToTmp copies.
            If tHanbang Then
                jyR.NotJumsu = Trim(jkTable.Rows(0).Item("ys_notjumsu") & "")
                jyR.Jy22 = ""
            Else
                jyR.NotJumsu = Trim(jkTable.Rows(0).Item("ys_etc4") & "")
                jyR.Jy22 = Mid(Trim(jkTable.Rows(0).Item("ys_etc3") & ""), 5, 1)
            End If

            jkTable = Nothing

            Return True
        End Function

        ''' <summary>
        ''' Picks a code from kSetup4, hanbang, date cutoffs, WSREC.HanLocalYn and hinfoR.hinfoSecu;
        ''' an empty result means no code. The first two branches give "" for kSetup4 "Y" before one
        ''' cutoff, or after a later one when Etc15 starts with "1". After a third cutoff, kSetup4
        ''' "Y" also requires bsGubun from 1 to 6; Val of non-numeric text is 0, so such text fails.
        ''' </summary>
        Private Function safeCodeSeek(jrR As clsCalculateStructure.jrRecord, hinfoR As clsCalculateStructure.hospitalInfoDateRecord, Optional tHanbang As Boolean = False, Optional bsGubun As String = "") As String
            Dim result As String = ""

            If UCase(WKSREC(jrR.Saup).kSetup4) = "Y" And Trim(jrR.Ymd) < "20191101" Then
            ElseIf UCase(WKSREC(jrR.Saup).kSetup4) = "Y" And Trim(jrR.Ymd) >= "20200101" And Left(jrR.Etc15, 1) = "1" Then
            ElseIf tHanbang Then '한방
                If UCase(WKSREC(jrR.Saup).kSetup4) = "Y" Then
                    If Trim(jrR.Ymd) >= "20220101" Then
                        If Val(bsGubun) < 1 Or Val(bsGubun) > 6 Then
                            Return ""
                        End If
                    End If
                    result = "16500" '2022.01.01 이후 통합 코드작업
                Else
                    If Trim(jrR.Ymd) < "20210329" And WSREC.HanLocalYn Then
                        Return ""
                    ElseIf Trim(jrR.Ymd) >= "20200701" Then
                        If WSREC.HanLocalYn Then
                            result = "16340"
                        Else
                            ' hinfoSecu "1" or "2" selects one of two codes. Any other value gives
                            ' a code only before a cutoff date and "" after it.
                            Select Case Trim(hinfoR.hinfoSecu)
                                Case "1"
                                    result = "16332"
                                Case "2"
                                    result = "16331"
                                Case Else
                                    If Trim(jrR.Ymd) < "20201024" Then
                                        result = "16430"
                                    Else
                                        Return ""
                                    End If
                            End Select
                        End If
                    Else
                        result = "16430"
                    End If
                End If
            Else '양방
                If UCase(WKSREC(jrR.Saup).kSetup4) = "Y" Then '2022.01.01 이후 통합 코드작업
                    If Trim(jrR.Ymd) >= "20220101" Then
                        If Val(bsGubun) < 1 Or Val(bsGubun) > 6 Then
                            Return ""
                        End If
                    End If
                    result = "AC500"
                Else
                    If Trim(jrR.Ymd) < "20200701" Then
                        result = "AC430"
                    Else
                        If WSREC.HanLocalYn Then
                            result = "AC340"
                        Else
                            ' Same three-way choice as the hanbang branch, with its own code set.
                            Select Case Trim(hinfoR.hinfoSecu)
                                Case "1"
                                    result = "AC332"

                                Case "2"
                                    result = "AC331"

                                Case Else
                                    If Trim(jrR.Ymd) < "20201024" Then
                                        result = "AC430"
                                    Else
                                        Return ""
                                    End If
                            End Select
                        End If
                    End If
                End If
            End If

            Return result
        End Function

        ''' <summary>
        ''' Looks up besikcode for the category, meal type and selection: bc_yanghan "2" for hanbang
        ''' and "1" otherwise, bc_index "0", and a date within bc_startymd..bc_endymd. It then
        ''' chooses one or two ys codes by category, date, kSetup10, Jongbl, Sw6 and Npyn and passes
        ''' each to foodToTmp. Returns False only when no row matches, and uses the first matching
        ''' row.
        ''' </summary>
        Private Function foodCodeAdd(blR As blRecord, Sw6 As String, Fsf As swRecord, Gubun As String, bSelect As String, sGubun As String, jrR As clsCalculateStructure.jrRecord, Optional ByRef onChiryo As Boolean = False, Optional tHanbang As Boolean = False) As Boolean
            Dim BcList As New DataTable
            Dim ysCode As String, ysCode1 As String
            Dim Q As String

            ysCode = ""
            ysCode1 = ""

            Q = ""
            Q = Q & vbLf & "SELECT * "
            Q = Q & vbLf & "FROM besikcode "
            Q = Q & vbLf & "WHERE bc_yanghan = '" & If(tHanbang, "2", "1") & "' "
            Q = Q & vbLf & "  AND bc_index = '0' "
            Q = Q & vbLf & "  AND bc_yuhyung = '" & blR.Yuhyung & "' "
            Q = Q & vbLf & "  AND bc_gubun = '" & Gubun & "' "
            Q = Q & vbLf & "  AND bc_secode = '" & bSelect & "' "

            ' bc_sgubun is filtered for 04 and 06 only after cutoff dates and only when sGubun is
            ' non-empty. For 07 and 08 it is always filtered, even with an empty sGubun.
            Select Case Trim(Gubun)
                Case "04"
                    If Trim(jrR.Ymd) >= "20151001" And Trim(jrR.Yuhyung) <> "05" Then
                        If Trim(sGubun) <> "" Then
                            Q = Q & vbLf & "  AND bc_sgubun = '" & sGubun & "' "
                        End If
                    End If

                Case "06"
                    If Trim(jrR.Ymd) >= "20151001" And Trim(jrR.Yuhyung) <> "05" Or Trim(jrR.Ymd) >= "20170313" And Trim(jrR.Yuhyung) = "05" Then
                        If Trim(sGubun) <> "" Then
                            Q = Q & vbLf & "  AND bc_sgubun = '" & sGubun & "' "
                        End If
                    End If

                Case "07", "08"
                    Q = Q & vbLf & "  AND bc_sgubun = '" & sGubun & "' "
            End Select

            Q = Q & vbLf & "AND '" & jrR.Ymd & "' BETWEEN bc_startymd AND bc_endymd "

            BcList = My_SELECT(myCon, Q)

            If BcList.Rows.Count = 0 Then
                BcList = Nothing
                Return False
            End If

            ysCode = ""
            ysCode1 = ""

            ' Categories other than 05 get a single code, from bc_yscode or bc_yscode1 depending
            ' on type, date and kSetup10. Category 05 before its cutoff can also get a second code
            ' from the yscode2/syscode2 columns; Sw6 "Y" or "S" selects the syscode pair, and Npyn
            ' "Y" drops the second code.
            If Trim(blR.Yuhyung) <> "05" Then
                If Trim(jrR.Ymd) >= "20151001" Then
                    Select Case Trim(Gubun)
                        Case "07", "08"
                            ysCode = Trim(BcList.Rows(0).Item("bc_yscode") & "")
                        Case Else
                            If UCase(WKSREC(blR.Saup).kSetup10) = "M" Then
                                ysCode = Trim(BcList.Rows(0).Item("bc_yscode") & "")
                            Else
                                ysCode = Trim(BcList.Rows(0).Item("bc_yscode1") & "")
                            End If
                    End Select
                Else
                    ysCode = Trim(BcList.Rows(0).Item("bc_yscode") & "")
                End If
            Else
                If Trim(jrR.Ymd) >= "20170313" Then
                    ysCode = Trim(BcList.Rows(0).Item("bc_yscode") & "")
                    ysCode1 = ""
                Else
                    Select Case Trim(blR.Jongbl)
                        Case "4"
                            ysCode = Trim(BcList.Rows(0).Item("bc_yscode") & "")
                        Case Else
                            If UCase(Sw6) = "Y" Or UCase(Sw6) = "S" Then
                                ysCode = Trim(BcList.Rows(0).Item("bc_syscode1") & "")
                                ysCode1 = Trim(BcList.Rows(0).Item("bc_syscode2") & "")
                            Else
                                ysCode = Trim(BcList.Rows(0).Item("bc_yscode1") & "")
                                ysCode1 = Trim(BcList.Rows(0).Item("bc_yscode2") & "")
                            End If
                    End Select

                    If UCase(blR.Npyn) = "Y" Then ysCode1 = ""
                End If
            End If

            ' Only the first code receives bSelect and the shared onChiryo flag.
            If Trim(ysCode) <> "" Then foodToTmp(blR, Fsf, ysCode, jrR, bSelect, onChiryo, tHanbang)
            If Trim(ysCode1) <> "" Then foodToTmp(blR, Fsf, ysCode1, jrR, , , tHanbang)

            BcList = Nothing

            Return True
        End Function

        ''' <summary>
        ''' Queues the base meal item through eatCodeAdd, then any extra items for the same day. For
        ''' categories other than 05 with hcode 02 and an mcode starting with 9 other than 95: from
        ''' one cutoff on, 91 may add the Yongyang, Jori and Jikyong codes, 92 adds Jikyong and,
        ''' once per row, Chiryo, and 93 adds Jikyong. Before that cutoff, foodGasanCheck builds one
        ''' combined surcharge row instead.
        ''' </summary>
        Private Function foodToTmp(blR As blRecord, Fsf As swRecord, ysCode As String, jrR As clsCalculateStructure.jrRecord,
        Optional bSelect As String = "", Optional ByRef onChiryo As Boolean = False, Optional tHanbang As Boolean = False) As Boolean
            Dim jyR As New clsCalculateStructure.jyRecord
            Dim ysCode2 As String
            Dim oyCode As String, ohCode As String, omCode As String

            ysCode2 = ""
            oyCode = ""
            ohCode = ""
            omCode = ""

            If eatCodeAdd(jrR, ysCode, jyR, tHanbang) = False Then

                Return False
            Else
                ' Saved before the extra eatCodeAdd calls overwrite jyR, so sikdaeCheckJikyong
                ' still sees the base meal's codes.
                oyCode = jyR.yCode
                ohCode = jyR.hCode
                omCode = jyR.mCode

                '식대영양사 급식시설비
                If Trim(jyR.Yuhyung) <> "05" And Trim(jyR.hCode) = "02" And Left(jyR.mCode, 1) = "9" And
           Trim(jyR.Ymd) >= "20060601" And Trim(jyR.mCode) <> "95" Then
                    If Trim(jrR.Ymd) >= "20151001" Then
                        Select Case Trim(jyR.mCode)
                            Case "91"
                                ysCode2 = ""
                                If sikdaeCheckYongyang(jrR, Fsf, ysCode2, tHanbang) Then eatCodeAdd(jrR, ysCode2, jyR, tHanbang)
                                ysCode2 = ""
                                If sikdaeCheckJori(jrR, Fsf, ysCode2, tHanbang) Then eatCodeAdd(jrR, ysCode2, jyR, tHanbang)
                                ysCode2 = ""
                                If sikdaeCheckJikyong(jrR, Fsf, ysCode2, oyCode, ohCode, omCode, tHanbang) Then eatCodeAdd(jrR, ysCode2, jyR, tHanbang)
                            Case "92"
                                ysCode2 = ""
                                If sikdaeCheckJikyong(jrR, Fsf, ysCode2, oyCode, ohCode, omCode, tHanbang) Then eatCodeAdd(jrR, ysCode2, jyR, tHanbang)

                                ' The ByRef onChiryo flag is set after the first success, so later
                                ' slots of the same meal row skip this code.
                                If onChiryo = False And Trim(blR.yCheck) = "1" Then
                                    ysCode2 = ""
                                    If sikdaeCheckChiryo(jrR, Fsf, ysCode2, tHanbang) Then
                                        eatCodeAdd(jrR, ysCode2, jyR, tHanbang)
                                        onChiryo = True
                                    End If
                                End If

                            Case "93"
                                ysCode2 = ""
                                If sikdaeCheckJikyong(jrR, Fsf, ysCode2, oyCode, ohCode, omCode, tHanbang) Then eatCodeAdd(jrR, ysCode2, jyR, tHanbang)
                        End Select
                    Else
                        ' foodGasanCheck turns jyR into a surcharge row (mcode 95), which is
                        ' queued only when at least one surcharge applied.
                        If foodGasanCheck(jyR, Fsf, bSelect) = True Then
                            sqlListInsert(jyR)
                        End If
                    End If
                    '영양사,조리사,직영코드에 대한 진료자료 추가
                Else
                    If foodGasanCheck(jyR, Fsf, bSelect) = True Then
                        sqlListInsert(jyR)
                    End If
                End If
            End If

            Return True
        End Function

        ''' <summary>
        ''' Builds one TjyTable tuple in column order. The final four '' values fill jy_chim,
        ''' jy_dpgubun, jy_dpcode and jy_giwang, and numbers such as Auto, Danga and Kumak go in
        ''' unquoted.
        ''' </summary>
        Private Sub sqlListInsert(jyR As clsCalculateStructure.jyRecord)
            Dim dataString = String.Format(" 
        ( {0}, {1}, '{2}', '{3}', '{4}', '{5}', '{6}', '{7}', {8}, 
        '{9}', '{10}', '{11}', '{12}', '{13}', '{14}', {15}, {16}, {17}, 
         {18}, {19}, {20}, '{21}', '{22}', {23}, '{24}', '{25}', '{26}', 
        '{27}', '{28}', '{29}', '{30}' , '', '', '', '' ) ", jyR.Auto, jyR.jrAuto, jyR.Saup, jyR.Weibgu, jyR.Chart,
                                  jyR.Yuhyung, jyR.Jinchal, jyR.Ymd, jyR.Dup, jyR.ysCode, jyR.Myung, jyR.Gu,
                                  jyR.Wecode, jyR.hCode, jyR.mCode, jyR.Danga, jyR.Jumsu, jyR.Ilto, jyR.Haesu,
                                  jyR.Chongto, jyR.Htoyak, jyR.Yongbup, jyR.Simya, jyR.Kumak, jyR.gsChk, jyR.bCode,
                                  jyR.jCode, jyR.Yakgu, jyR.Amp, jyR.NotJumsu, jyR.Jy22)

            sqlList.Add(dataString)
        End Sub

        ''' <summary>
        ''' Staff count must be at least 2 when kSetup10 is "M" and at least 1 otherwise; And binds
        ''' before Or.
        ''' </summary>
        Private Function sikdaeCheckYongyang(jrR As clsCalculateStructure.jrRecord, Fsf As swRecord, ByRef ysCode As String, Optional tHanbang As Boolean = False) As Boolean
            Dim rv As Boolean

            rv = False

            If (Fsf.StaffCount >= 2 And UCase(WKSREC(jrR.Saup).kSetup10) = "M" Or Fsf.StaffCount >= 1 And UCase(WKSREC(jrR.Saup).kSetup10) <> "M") Then
                If tHanbang Then '한방
                    ysCode = "00070010"
                Else '양방
                    ysCode = "Z0010"
                End If
                rv = True
            End If

            sikdaeCheckYongyang = rv
        End Function

        ''' <summary>
        ''' Same pattern using Sw4, but keyed on WSREC.Local rather than the unit's kSetup10.
        ''' </summary>
        Private Function sikdaeCheckJori(jrR As clsCalculateStructure.jrRecord, Fsf As swRecord, ByRef ysCode As String, Optional tHanbang As Boolean = False) As Boolean
            Dim rv As Boolean

            rv = False

            If (Fsf.Sw4 >= 2 And UCase(WSREC.Local) = "M" Or Fsf.Sw4 >= 1 And UCase(WSREC.Local) <> "M") Then
                If tHanbang Then '한방
                    ysCode = "00070011"
                Else '양방
                    ysCode = "Z0011"
                End If
                rv = True
            End If

            sikdaeCheckJori = rv
        End Function

        ''' <summary>
        ''' Returns False before a cutoff date or when the base hcode is not 02. It also requires a
        ''' base mcode of 91 to 93 and one of six listed base yCodes; the non-hanbang branch further
        ''' needs StaffCount ≥ 1 and Sw9 "1".
        ''' </summary>
        Private Function sikdaeCheckJikyong(jrR As clsCalculateStructure.jrRecord, Fsf As swRecord, ByRef ysCode As String, oyCode As String, ohCode As String, omCode As String, Optional tHanbang As Boolean = False) As Boolean
            Dim rv As Boolean

            rv = False
            If Trim(jrR.Ymd) < "20160615" Then
                Return False
            End If

            If Trim(ohCode) <> "02" Then
                Return False
            End If

            If tHanbang Then '한방
                Select Case Trim(omCode)
                    Case "91", "92", "93"
                        Select Case UCase(oyCode)
                            Case "62300", "62400", "63300", "63400", "66300", "66400"
                                ysCode = "00070030"
                                rv = True

                            Case Else
                                Return False
                        End Select
                    Case Else
                        Return False
                End Select

                Return (rv)
            End If


            Select Case Trim(omCode)
                Case "91", "92", "93"
                    Select Case UCase(oyCode)
                        Case "Y2300", "Y2400", "Y3300", "Y3400", "Y6300", "Y6400"

                            If Fsf.StaffCount >= 1 And Trim(Fsf.Sw9) = "1" Then
                                ysCode = "Z0030"
                                rv = True
                            End If

                        Case Else
                            Return False
                    End Select
                Case Else
                    Return False
            End Select

            Return rv
        End Function

        ''' <summary>
        ''' Depends only on Sw11 being "1"; the code chosen depends only on hanbang.
        ''' </summary>
        Private Function sikdaeCheckChiryo(jrR As clsCalculateStructure.jrRecord, Fsf As swRecord, ByRef ysCode As String, Optional tHanbang As Boolean = False) As Boolean
            Dim rv As Boolean

            rv = False

            If Trim(Fsf.Sw11) = "1" Then
                If tHanbang Then ysCode = "00070020" Else ysCode = "Z0020"
                rv = True
            End If

            sikdaeCheckChiryo = rv
        End Function

        ''' <summary>
        ''' Builds a surcharge on the base meal: each staff or service flag that applies sets one
        ''' digit of yCode and adds its amount. For mcode 91 with kSetup10 not "M", StaffCount 1 and
        ''' Sw4 1, a yCode "X0000" becomes "X1000" and then "X1100", and Danga becomes StaffAmount1
        ''' + Sw201. For 92, the digit holds the grade. Returns whether anything applied, but jyR is
        ''' changed either way.
        ''' </summary>
        Private Function foodGasanCheck(ByRef jyR As clsCalculateStructure.jyRecord, Fsf As swRecord, Optional bSelect As String = "") As Boolean
            Dim rv As Boolean, Gasan As Double

            rv = False
            Gasan = 0

            '/////영양사(2), 조리사(3), 선택메뉴(A), 직영(B)////////////
            If Trim(jyR.Yuhyung) <> "05" And Trim(jyR.Ymd) >= "20060101" Then
                ' Category 05 and dates before the cutoff match no case, so Gasan stays 0 and rv
                ' stays False.
                Select Case Trim(jyR.mCode)
                    Case "91"
                        If UCase(WKSREC(jyR.Saup).kSetup10) = "M" Then
                            If Fsf.StaffCount >= 2 Then
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 1) & "1" & Mid(jyR.yCode, 3)
                                Gasan = Gasan + Fsf.StaffAmount1
                                jyR.Myung = jyR.Myung & "," & "영양사"
                            End If

                            If Fsf.Sw4 >= 2 Then
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 2) & "1" & Mid(jyR.yCode, 4)
                                Gasan = Gasan + Fsf.Sw201
                                jyR.Myung = jyR.Myung & "," & "조리사"
                            End If
                        Else
                            If Fsf.StaffCount >= 1 Then
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 1) & "1" & Mid(jyR.yCode, 3)
                                Gasan = Gasan + Fsf.StaffAmount1
                                jyR.Myung = jyR.Myung & "," & "영양사"
                            End If

                            If Fsf.Sw4 >= 1 Then
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 2) & "1" & Mid(jyR.yCode, 4)
                                Gasan = Gasan + Fsf.Sw201
                                jyR.Myung = jyR.Myung & "," & "조리사"
                            End If
                        End If

                        ' Applies when at least one staff member is counted and either Sw7 is 1 or
                        ' the slot's selection code is "1".
                        If Fsf.StaffCount >= 1 And (Trim(Fsf.Sw7) = 1 Or Trim(bSelect) = "1") Then
                            rv = True
                            jyR.yCode = Left(jyR.yCode, 3) & "1" & Mid(jyR.yCode, 5)
                            Gasan = Gasan + Fsf.Sw202
                            jyR.Myung = jyR.Myung & "," & "선택메뉴"
                        End If

                        ' Applies when Sw9 is "1", except for kSetup10 "M" units with no staff
                        ' counted.
                        If Not (UCase(WKSREC(jyR.Saup).kSetup10) = "M" And Fsf.StaffCount < 1) And Trim(Fsf.Sw9) = "1" Then
                            rv = True
                            jyR.yCode = Left(jyR.yCode, 4) & "1" & Mid(jyR.yCode, 6)
                            Gasan = Gasan + Fsf.Sw203
                            jyR.Myung = jyR.Myung & "," & "직영"
                        End If

                    Case "92"
                        Select Case Fsf.StaffGrade
                            Case 1
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 1) & "1" & Mid(jyR.yCode, 3)
                                Gasan = Gasan + Fsf.Sw204
                                jyR.Myung = jyR.Myung & "," & "영양사1등급"
                            Case 2
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 1) & "2" & Mid(jyR.yCode, 3)
                                Gasan = Gasan + Fsf.Sw205
                                jyR.Myung = jyR.Myung & "," & "영양사2등급"
                            Case 3
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 1) & "3" & Mid(jyR.yCode, 3)
                                Gasan = Gasan + Fsf.Sw206
                                jyR.Myung = jyR.Myung & "," & "영양사3등급"
                            Case 4
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 1) & "4" & Mid(jyR.yCode, 3)
                                Gasan = Gasan + Fsf.Sw207
                                jyR.Myung = jyR.Myung & "," & "영양사4등급"
                        End Select

                        Select Case Fsf.Sw5
                            Case 1
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 2) & "1" & Mid(jyR.yCode, 4)
                                Gasan = Gasan + Fsf.Sw208
                                jyR.Myung = jyR.Myung & "," & "조리사1등급"
                            Case 2
                                rv = True
                                jyR.yCode = Left(jyR.yCode, 2) & "2" & Mid(jyR.yCode, 4)
                                Gasan = Gasan + Fsf.Sw209
                                jyR.Myung = jyR.Myung & "," & "조리사2등급"
                        End Select

                        If Not (UCase(WKSREC(jyR.Saup).kSetup10) = "M" And Fsf.StaffCount < 1) And Trim(Fsf.Sw9) = "1" Then
                            rv = True
                            jyR.yCode = Left(jyR.yCode, 4) & "1" & Mid(jyR.yCode, 6)
                            Gasan = Gasan + Fsf.Sw203
                            jyR.Myung = jyR.Myung & "," & "직영"
                        End If
                End Select
            End If

            ' The edited yCode becomes the item code, mcode 95 marks the row as a surcharge, and
            ' the amount uses the Ilto and Chongto of 1 set by eatAdd.
            jyR.Auto = 0
            jyR.ysCode = jyR.yCode
            jyR.Myung = jyR.Myung
            jyR.mCode = "95"
            jyR.Danga = Gasan
            jyR.Jumsu = jyR.Danga
            jyR.Kumak = jyR.Ilto * jyR.Chongto * jyR.Danga

            Return rv
        End Function

        ''' <summary>
        ''' Chooses an infect code from hinfoInfect, hinfoInfectGrade, hinfoInfectGasan, kSetup4,
        ''' kSetup10, date cutoffs and, for kSetup4 not "Y" in the non-hanbang branch, the ward's
        ''' bs_yewe. Grades 1 to 3 map to one of three codes in each scheme, and other grades give
        ''' "".
        ''' </summary>
        Private Function infectCodeSeek(jrR As clsCalculateStructure.jrRecord, bsCode As String, hinfoR As clsCalculateStructure.hospitalInfoDateRecord, Optional tHanbang As Boolean = False) As String
            Dim result As String = ""

            If tHanbang Then
                If UCase(WKSREC(jrR.Saup).kSetup4) = "Y" Then '2022.01.01 이후 통합 코드작업
                    If Trim(hinfoR.hinfoInfect) <> "1" Then
                        Return ""
                    Else
                        If Trim(jrR.Ymd) >= "20230701" Then
                            Select Case hinfoR.hinfoInfectGrade
                                Case 1
                                    result = "11041"
                                Case 2
                                    result = "11042"
                                Case 3
                                    result = "11043"
                                Case Else
                                    Return ""
                            End Select
                        Else
                            Return "" '2023.07.01부터 양한의원도 입원환자 가산 징수 되었음.
                        End If
                    End If
                Else
                    ' Without kSetup4 "Y", hanbang units get a grade code only when kSetup10 is
                    ' "M".
                    If UCase(WKSREC(jrR.Saup).kSetup10) = "M" Then
                        Select Case hinfoR.hinfoInfectGrade
                            Case 1
                                result = "11021"
                            Case 2
                                result = "11022"
                            Case 3
                                result = "11023"
                            Case Else
                                Return ""
                        End Select
                    Else
                        Return ""
                    End If
                End If
            Else
                If UCase(WKSREC(jrR.Saup).kSetup4) = "Y" Then '2022.01.01 이후 통합 코드작업
                    If Trim(hinfoR.hinfoInfect) <> "1" Then
                        Return ""
                    End If

                    If UCase(WKSREC(jrR.Saup).kSetup10) <> "M" Then
                        Return ""
                    End If
                    If Trim(jrR.Ymd) >= "20230701" Then
                        Select Case hinfoR.hinfoInfectGrade
                            Case 1
                                result = "AH111"
                            Case 2
                                result = "AH112"
                            Case 3
                                result = "AH113"
                            Case Else
                                Return ""
                        End Select
                    Else
                        ' Inside one date window, grade 1 or a gasan flag of "1" selects one code;
                        ' every other pre-cutoff case selects the other code.
                        If Trim(jrR.Ymd) >= "20220801" And Trim(jrR.Ymd) < "20221201" And (hinfoR.hinfoInfectGrade = 1 Or Trim(hinfoR.hinfoInfectGasan) = "1") Then
                            result = "AH033"
                        Else
                            result = "AH034"
                        End If
                    End If
                Else
                    Dim gradeBased As Boolean = True

                    ' Ward type "6" has its own rules. It requires hinfoInfect "1" and a date
                    ' after a cutoff. Inside one window, a gasan flag of "1" picks a code by
                    ' WSREC.Local and HanLocalYn; otherwise it falls through to the grade table.
                    ' In the window just before, the grade table is used. Outside both windows,
                    ' dates up to the earlier cutoff get a Local-based code and later dates get
                    ' none.
                    If Trim(bsYeweSeek(Left(bsCode, 3), Mid(bsCode, 4, 4), jrR.Ymd)) = "6" Then
                        If Trim(hinfoR.hinfoInfect) <> "1" Then
                            Return ""
                        End If

                        If Trim(jrR.Ymd) < "20200411" Then
                            Return ""
                        End If

                        If Trim(jrR.Ymd) >= "20220801" And Trim(jrR.Ymd) < "20221201" Then
                            If Trim(hinfoR.hinfoInfectGasan) = "1" Then
                                gradeBased = False
                                If UCase(WSREC.Local) = "M" Then
                                    If WSREC.HanLocalYn Then
                                        result = "AH068"
                                    Else
                                        result = "AH067"
                                    End If
                                Else
                                    result = "AH069"
                                End If
                            End If
                        ElseIf Trim(jrR.Ymd) >= "20220606" And Trim(jrR.Ymd) < "20220801" Then
                        Else
                            gradeBased = False
                            If Trim(jrR.Ymd) <= "20220605" Then
                                If UCase(WSREC.Local) = "M" Then
                                    If WSREC.HanLocalYn Then
                                        result = "AH020"
                                    Else
                                        result = "AH010"
                                    End If
                                Else
                                    result = "AH030"
                                End If
                            End If
                        End If
                    End If

                    ' Reached for all other wards, and for ward type 6 in the cases that leave
                    ' gradeBased True. It requires kSetup10 "M".
                    If gradeBased Then
                        If UCase(WKSREC(jrR.Saup).kSetup10) = "M" Then
                            Select Case hinfoR.hinfoInfectGrade
                                Case 1
                                    result = "AH021"
                                Case 2
                                    result = "AH022"
                                Case 3
                                    result = "AH023"
                                Case Else
                                    Return ""
                            End Select
                        Else
                            Return ""
                        End If
                    End If
                End If
            End If

            Return result
        End Function

        ''' <summary>
        ''' Returns the jk_ycode in force on Ymd (newest jk_ymd on or before it, ys not stopped), or
        ''' Nothing when no row is found.
        ''' </summary>
        Private Function yCodeSearch(YsCode As String, Ymd As String) As String
            Dim dt As DataTable, Q As String, jkCode As String
            Dim ysTable As String, jkTable As String

            Q = Nothing
            jkCode = Nothing

            If WKSREC(saup).kSetup11 <> "Y" Then
                ysTable = "ys"
                jkTable = "jk"
            Else
                ysTable = "hys"
                jkTable = "hjk"
            End If

            Q = " SELECT jk_ycode FROM  " & ysTable & ", " & jkTable
            Q = Q & " WHERE ys_code = jk_code "
            Q = Q & " AND ys_code = '" & YsCode & "' "
            Q = Q & " AND jk_ymd <= '" & Ymd & "' "
            Q = Q & " AND ( ys_jungji = '' Or ys_jungji > '" & Ymd & "' ) "
            Q = Q & " ORDER BY jk_ymd DESC "

            dt = My_SELECT(myCon, Q, WSREC.DBDir)

            If dt.Rows.Count > 0 Then
                jkCode = CType(dt.Rows(0).Item("jk_ycode"), String)
            End If

            dt.Dispose()

            Return jkCode
        End Function

        ''' <summary>
        ''' An hinfoLDRGQuality of 1 to 3 picks one of three codes in each scheme; any other value
        ''' gives "".
        ''' </summary>
        Private Function ldrgQualitySeek(jrR As clsCalculateStructure.jrRecord, hinfoR As clsCalculateStructure.hospitalInfoDateRecord, Optional tHanbang As Boolean = False) As String
            Dim result = ""
            If tHanbang = True Then
                Select Case Trim(hinfoR.hinfoLDRGQuality)
                    Case "1"
                        result = "15003"
                    Case "2"
                        result = "15004"
                    Case "3"
                        result = "15005"
                    Case Else
                        Return ""
                End Select
            Else
                Select Case Trim(hinfoR.hinfoLDRGQuality)
                    Case "1"
                        result = "AB003"
                    Case "2"
                        result = "AB004"
                    Case "3"
                        result = "AB005"
                    Case Else
                        Return ""
                End Select
            End If

            Return result
        End Function

        ''' <summary>
        ''' Returns bs_yewe of the ward and room row valid on Ymd. When no row is found, or when an
        ''' exception occurs (logged by ErrLog2), it returns "0", because the Integer 0 converts to
        ''' text.
        ''' </summary>
        Private Function bsYeweSeek(Ward As String, Room As String, Ymd As String) As String
            Dim bsYewe As String
            Try
                Dim rTable As DataTable, Q As String

                Q = " SELECT * FROM bs "
                Q = Q & " WHERE bs_dong = '" & Ward & "' "
                Q = Q & " AND bs_sil = '" & Room & "' "
                Q = Q & " AND bs_symd <= '" & Ymd & "' "
                Q = Q & " AND bs_eymd >= '" & Ymd & "' "

                rTable = My_SELECT(myCon, Q, WSREC.DBDir)

                If rTable.Rows.Count = 0 Then
                    bsYewe = 0
                    Exit Try
                End If

                bsYewe = Trim(rTable.Rows(0).Item("bs_yewe") & "")
            Catch ex As Exception
                ErrLog2(ex.Message)
                bsYewe = 0
            End Try

            Return bsYewe
        End Function

        ''' <summary>
        ''' In-memory copy of one TjyTable row joined with jr_bscode, jr_ldrg and the two kt names.
        ''' Field names differ from the column names: OutpatientDivision is jy_weibgu, Category is
        ''' jy_yuhyung, Division is jy_gu, and DrugClass is jy_yakgu.
        ''' </summary>
        Private Structure jyStructure
            Dim Auto As Double
            Dim jrAuto As Double
            Dim Saup As String
            Dim OutpatientDivision As String
            Dim Chart As String
            Dim Category As String
            Dim Jinchal As String
            Dim [Date] As String
            Dim Duplicate As Integer
            Dim ysCode As String
            Dim Myung As String
            Dim Division As String
            Dim Wecode As String
            Dim hCode As String
            Dim mCode As String
            ''' <summary>
            ''' Kept as text so it can go into tsaKey unchanged; it is converted with CDbl only when
            ''' stored.
            ''' </summary>
            Dim Danga As String
            Dim Jumsu As String
            Dim Ilto As Double
            Dim Haesu As Integer
            Dim Chongto As Integer
            Dim TotalDrugPrice As Double
            Dim Yongbup As String
            Dim Simya As String
            Dim Kumak As Double
            Dim CheckFlag As String
            Dim bCode As String
            Dim jCode As String
            Dim DrugClass As String
            Dim AmplifyFlag As String
            Dim NotJumsu As String
            Dim Formula As String
            Dim Chim As String
            Dim bsCode As String
            Dim LdrgGroup As String
            Dim hCodeName As String
            Dim mCodeName As String
            Dim dpGubun As String
            Dim dpCode As String
            Dim Giwang As String

            Public Sub Initialize()
                Auto = 0
                jrAuto = 0
                Saup = ""
                OutpatientDivision = ""
                Chart = ""
                Category = ""
                Jinchal = ""
                [Date] = ""
                Duplicate = 0
                ysCode = ""
                Myung = ""
                Division = ""
                Wecode = ""
                hCode = ""
                mCode = ""
                Danga = ""
                Jumsu = ""
                Ilto = 0
                Haesu = 0
                Chongto = 0
                TotalDrugPrice = 0
                Yongbup = ""
                Simya = ""
                Kumak = 0
                CheckFlag = ""
                bCode = ""
                jCode = ""
                DrugClass = ""
                AmplifyFlag = ""
                NotJumsu = ""
                Formula = ""
                Chim = ""
                bsCode = ""
                LdrgGroup = ""
                hCodeName = ""
                mCodeName = ""
                dpGubun = ""
                dpCode = ""
                Giwang = ""
            End Sub

            ''' <summary>
            ''' Expects every column of the tmpDataAddPerMonth query, including the jy_hcodename and
            ''' jy_mcodename aliases. Numeric columns are cast directly, so a NULL in them cannot be
            ''' read.
            ''' </summary>
            Public Sub dataRead(dR As DataRow)
                Call Initialize()

                Auto = CType(dR.Item("jy_auto"), Double)
                jrAuto = CType(dR.Item("jy_jrauto"), Double)
                Saup = Trim(dR.Item("jy_saup") & "")
                OutpatientDivision = Trim(dR.Item("jy_weibgu") & "")
                Chart = Trim(dR.Item("jy_chart") & "")
                Category = Trim(dR.Item("jy_yuhyung") & "")
                Jinchal = Trim(dR.Item("jy_jinchal") & "")
                [Date] = Trim(dR.Item("jy_ymd") & "")
                Duplicate = CType(dR.Item("jy_dup"), Integer)
                ysCode = Trim(dR.Item("jy_yscode") & "")
                Myung = Trim(dR.Item("jy_myung") & "")
                Division = Trim(dR.Item("jy_gu") & "")
                ' A jy_gu of "0" is normalized to empty, so it forms the same tsaKey as an empty
                ' class.
                If Division = "0" Then Division = ""
                Wecode = Trim(dR.Item("jy_wecode") & "")
                hCode = Trim(dR.Item("jy_hcode") & "")
                mCode = Trim(dR.Item("jy_mcode") & "")
                Danga = CStr(dR.Item("jy_danga"))
                Jumsu = CStr(dR.Item("jy_jumsu"))
                Ilto = CType(dR.Item("jy_ilto"), Double)
                Haesu = CType(dR.Item("jy_haesu"), Integer)
                Chongto = CType(dR.Item("jy_chongto"), Integer)
                TotalDrugPrice = CType(dR.Item("jy_htoyak"), Double)
                Yongbup = Trim(dR.Item("jy_yongbup") & "")
                Simya = Trim(dR.Item("jy_simya") & "")
                Kumak = CType(dR.Item("jy_kumak"), Double)
                CheckFlag = Trim(dR.Item("jy_gschk") & "")
                bCode = Trim(dR.Item("jy_bcode") & "")
                jCode = Trim(dR.Item("jy_jcode") & "")
                DrugClass = Trim(dR.Item("jy_yakgu") & "")
                AmplifyFlag = Trim(dR.Item("jy_amp") & "")
                NotJumsu = Trim(dR.Item("jy_notjumsu") & "")
                Formula = Trim(dR.Item("jy_ysformula") & "")
                Chim = Trim(dR.Item("jy_chim") & "")
                bsCode = Trim(dR.Item("jr_bscode") & "")
                LdrgGroup = Trim(dR.Item("jr_ldrg") & "")
                hCodeName = Trim(dR.Item("jy_hcodename") & "")
                mCodeName = Trim(dR.Item("jy_mcodename") & "")
                dpGubun = Trim(dR.Item("jy_dpgubun") & "")
                dpCode = Trim(dR.Item("jy_dpcode") & "")
                Giwang = Trim(dR.Item("jy_giwang") & "")
            End Sub
        End Structure

        ''' <summary>
        ''' Reads every diagnosis row of the patient in that month's js table, not only the visit
        ''' date, in date and dup order. Each row goes to tskValues with ss_dup numbered 1, 2, 3 and
        ''' so on, and the first row's code and name are returned through skCode and skMyung. With
        ''' no rows, both are left as the caller set them.
        ''' </summary>
        Private Sub skToTmp(jyR As jyStructure, ByRef skCode As String, ByRef tskValues As List(Of String), Optional ByRef skMyung As String = "")
            Dim jinDir, jsTable, sql As String
            Dim tdt As DataTable
            Dim skR As New skRecord

            If WKSREC(jyR.Saup).kSetup11 <> "Y" Then
                jinDir = WSREC.JinryoDir & jyR.Saup
            Else
                jinDir = WSREC.MisDir & jyR.Saup
            End If

            jsTable = "js" & Left(jyR.[Date], 6)

            sql = $"
        SELECT js_jinchal, js_ymd, js_dup, js_skcode, js_etc4 FROM {jsTable}
        WHERE js_saup = '{jyR.Saup}' 
        AND js_weibgu = '{jyR.OutpatientDivision}' 
        AND js_chart = '{jyR.Chart}' 
        AND js_yuhyung = '{jyR.Category}' 
        ORDER BY js_ymd ASC, js_dup ASC "
            tdt = My_SELECT(myCon, sql, jinDir)

            If tdt.Rows.Count = 0 Then
                tdt.Dispose()
            Else
                Dim row As Integer = 0

                For Each Rs As DataRow In tdt.Rows
                    skR = New skRecord

                    skR.Saup = Trim(jyR.Saup)
                    skR.Weibgu = Trim(jyR.OutpatientDivision)
                    skR.Chart = Trim(jyR.Chart)
                    skR.Yuhyung = Trim(jyR.Category)
                    skR.Jinchal = Trim(Rs("js_jinchal") & "")
                    skR.Ymd = Trim(Rs("js_ymd") & "")
                    ' Dots are removed, so "X12.3" becomes "X123". An empty js_etc4 name is then
                    ' looked up through skNameSeek.
                    skR.skCode = Replace(Trim(Rs("js_skcode") & ""), ".", "")
                    skR.skMyung = GetStr(Trim(Rs("js_etc4") & ""), 0)

                    If skR.skMyung = "" Then
                        skR.skMyung = skNameSeek(skR.skCode, skR.Ymd, WKSREC(jyR.Saup).kSetup11)
                    End If

                    row = row + 1

                    If row = 1 Then
                        skCode = skR.skCode
                        skMyung = skR.skMyung
                    End If

                    tskValues.Add(String.Format("(
            '{0}', '{1}', '{2}', '{3}', '{4}', 
            '{5}', {6}, '{7}', '{8}' 
            )", skR.Saup, skR.Weibgu, skR.Chart, skR.Yuhyung, skR.Jinchal, skR.Ymd, row, skR.skCode, skR.skMyung))
                Next

                tdt.Dispose()
            End If
        End Sub

        ''' <summary>
        ''' Loads patient details from wj once per chart and caches them in dicWjt, so later visits
        ''' of that chart reuse them. Sex comes from the seventh character of the decrypted id: odd
        ''' digits give M, even digits and 0 give F, and anything else leaves it unset. An empty
        ''' wj_juso is replaced with ptNameSeek(wj_post) plus wj_bunji.
        ''' </summary>
        Private Sub injukRead(Chart As String, ByRef slR As slRecord, ByRef dicWjt As Dictionary(Of String, clsCalculateStructure.wjtRecord))
            Dim Q As String, Jtime As String, Jbunji As String
            Dim tdt As DataTable
            Dim wjtR As New clsCalculateStructure.wjtRecord

            If dicWjt.TryGetValue(Chart, wjtR) = False Then
                Q = $"
            SELECT wj_suname, {Decryptsql("wj_jumin", "wj_jumin")}, wj_post, wj_bunji, wj_juso, wj_enctype, wj_tel, wj_hptel
            FROM wj 
            WHERE wj_chart = '{Chart}' "
                tdt = My_SELECT(myCon, Q, WSREC.DBDir)


                ' When wj has no row, nothing is cached. The chart is queried again on its next
                ' visit, and slR receives the default values of a new wjtRecord.
                If tdt.Rows.Count > 0 Then
                    wjtR.Suname = Trim(tdt.Rows(0).Item("wj_suname") & "")
                    wjtR.Jumin = DecryptValue(Trim(tdt.Rows(0).Item("wj_jumin") & ""), Trim(tdt.Rows(0).Item("wj_enctype") & ""))
                    Select Case Mid(wjtR.Jumin, 7, 1)
                        Case "1", "3", "5", "7", "9"
                            wjtR.Sex = "M"
                        Case "2", "4", "6", "8", "0"
                            wjtR.Sex = "F"
                    End Select
                    Jtime = Trim(tdt.Rows(0).Item("wj_post") & "")
                    Jbunji = GetStr(Trim(tdt.Rows(0).Item("wj_bunji") & ""), 0)
                    wjtR.juso = Trim(tdt.Rows(0).Item("wj_juso") & "")
                    If wjtR.juso = "" Then wjtR.juso = ptNameSeek(Jtime) & " " & Jbunji
                    wjtR.Tel = Trim(tdt.Rows(0).Item("wj_tel") & "")
                    wjtR.hpTel = Trim(tdt.Rows(0).Item("wj_hptel") & "")

                    dicWjt.Add(Chart, wjtR)
                End If

                tdt.Dispose()
            End If

            slR.Jumin = wjtR.Jumin
            slR.Suname = wjtR.Suname
            slR.Sex = wjtR.Sex
            slR.Juso = wjtR.juso
            slR.Tel = wjtR.Tel
            slR.hpTel = wjtR.hpTel
        End Sub
    End Class
End Namespace
