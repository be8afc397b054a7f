' Builds two scratch MySQL tables from monthly gi/gn source tables: one row per patient in
' clTable, and one row per item, code and unit price in tcTable. The constructor drops and
' recreates both tables. The Build* methods set the filters and return the same instance. AddData
' then walks the paired entries of yuhyungs and dbGubuns and calls TempAdd for a fixed set of db
' gubun codes. TempAdd picks the weibgu values to run and calls tmpDataAdd, which loops from sYm
' to eYm. Each month it writes patient rows, gathers item rows in a work table, then merges them
' into tcTable by adding amounts. When applyJongGasan is set, getGasanDataSet,
' gasanPerSeekFromDataSet and gasanCalculate raise kumak2 for rows whose gn_gasangu is "2".
Option Explicit On

Imports cspModCommon.modCommon
Imports MySql.Data.MySqlClient

Namespace lanraLio
Public Class ChungActTempDataBuilder

   ''' <summary>
   ''' Both table names are fixed by the constructor and dropped and recreated there, so any earlier
   ''' contents under these names are lost.
   ''' </summary>
   ReadOnly clTable As String
   ReadOnly tcTable As String

   Dim sde As String
   Dim infoAction As Action(Of String)
   ''' <summary>
   ''' "99" means no gn_yuhyung filter in tmpDataAdd. AddData reads yuhyungs(i) together with
   ''' dbGubuns(i), so the two arrays are used as pairs.
   ''' </summary>
   Dim yuhyungs As String() = {"99"}
   Dim chasu As String = "0"
   Dim sYm As String
   Dim eYm As String
   Dim _currDbGubun As String
   Dim _currYuhyung As String
   ''' <summary>
   ''' "9" makes TempAdd run both weibgu "1" and "2"; "1" or "2" runs only that one.
   ''' </summary>
   Dim weibgu As String = "9"
   Dim yulAek As String
   ''' <summary>
   ''' "1" excludes gn_sutakgu 'T', "2" keeps only 'T', and any other value such as the default "0"
   ''' adds no filter.
   ''' </summary>
   Dim trust As String = "0"
   ''' <summary>
   ''' "z" lets TempAdd run every db gubun; any other value runs only the matching code.
   ''' </summary>
   Dim dbGubuns As String() = {"z"}
   ''' <summary>
   ''' Only indexes 1 to UBound are used as code filters; index 0 is skipped, so an array of zero or
   ''' one entries adds no filter.
   ''' </summary>
   Dim list As String() = New String() {}
   Dim percentageAction As Action(Of Integer)

   ''' <summary>
   ''' Used only for db gubun L, W, K, S, F, N and P; "1" and "2" pick opposite sides of the
   ''' gn_ehcode/gn_emcode test.
   ''' </summary>
   Dim ltcSebuSearchGubun As String
   ''' <summary>
   ''' Read with CBool in tmpDataAdd, so it must hold text that CBool can convert.
   ''' </summary>
   Dim applyJongGasan As String
   ''' <summary>
   ''' Converted to Boolean in tmpDataAdd; True filters list entries against gn_etc1, False against
   ''' gn_yscode.
   ''' </summary>
   Dim applyHCode As String

   ''' <summary>
   ''' Nothing becomes an empty string; other text is escaped by MySqlHelper so it can sit inside a
   ''' single-quoted SQL literal.
   ''' </summary>
   Private Shared Function SqlText(value As String) As String
      If value Is Nothing Then Return ""
      Return MySqlHelper.EscapeString(value)
   End Function

   ''' <summary>
   ''' Loads every jk row for the three surcharge codes dated on or before Ymd, newest first. It
   ''' returns False and leaves gdS untouched when none exist. The key on (jk_code, jk_ymd) is set
   ''' for the DataTable held in gdS.
   ''' </summary>
   Private Function getGasanDataSet(ByRef gdS As DataSet, Saup As String, Ymd As String) As Boolean

      Dim TempDs As DataSet
      Dim jkcode As String
      Dim myQry As String

      ' The prefix rule here must match the one in gasanPerSeekFromDataSet, or the lookup there
      ' finds no rows.
      If UCase(Trim(WKSREC(CInt(Saup)).kSetup10)) = "M" Then
         If WSREC.CityYn Then jkcode = "ZZZ92" Else jkcode = "ZZZ93"
      Else
         jkcode = "ZZZ91"
      End If
      myQry = " SELECT jk_code, jk_ymd, jk_bodanga, jk_jbdanga, jk_ildanga FROM jk "
      myQry = myQry & " WHERE jk_code IN ( '" & jkcode & "001 '," & " '" & jkcode & "007', '" & jkcode & "014' ) "
      myQry = myQry & " AND jk_ymd <= '" & SqlText(Ymd) & "' "
      myQry = myQry & " ORDER BY jk_ymd DESC "

      TempDs = My_SELECT_dS(myCon, myQry, "", "src")
      If TempDs.Tables(0).Rows.Count = 0 Then Return False

      gdS = TempDs
      gdS.Tables(0).PrimaryKey = New DataColumn() {gdS.Tables(0).Columns("jk_code"), gdS.Tables(0).Columns("jk_ymd")}

      Return True
   End Function
   ''' <summary>
   ''' Adds the rounded percentage of Kumak2 back onto Kumak2; for Kumak2 20000 and gasanPer 10,
   ''' chkVal is 2000 and RoundD's result of it is added to 20000.
   ''' </summary>
   Private Function gasanCalculate(ByRef gasanPer As Double, ByRef Kumak2 As Double, ByRef Yuhyung As String) As Double

      Dim ret, chkVal As Double

      chkVal = Kumak2 * (gasanPer / 100)
      ret = RoundD(chkVal, 0, True, "")
      ret = Kumak2 + ret

      Return ret
   End Function

   ''' <summary>
   ''' Chooses the jk code suffix from Yuhyung: "05" gives 007, "08" gives 014, and anything else
   ''' gives 001. The first row of the descending Select is the newest rate dated on or before Ymd.
   ''' Yuhyung "07" reads jk_jbdanga and the rest read jk_bodanga. A missing row, a non-numeric
   ''' value or any exception yields 0, which the caller treats as no surcharge.
   ''' </summary>
   Private Function gasanPerSeekFromDataSet(dS As DataSet, Saup As String, Ymd As String, Yuhyung As String) As Double
      Dim jkCode As String
      Dim myDt As DataTable
      Dim myRows() As DataRow
      Dim chkGasan As Double = 0.0#

      myDt = dS.Tables(0)
      If myDt Is Nothing Then Return 0

      If UCase(Trim(WKSREC(CInt(Saup)).kSetup10)) = "M" Then
         If WSREC.CityYn Then jkCode = "ZZZ92" Else jkCode = "ZZZ93"
      Else
         jkCode = "ZZZ91"
      End If

      Select Case Trim(Yuhyung)
         Case "05"
            jkCode = jkCode & "007"
         Case "08"
            jkCode = jkCode & "014"
         Case Else
            jkCode = jkCode & "001"
      End Select

      Try
         myRows = myDt.Select(" jk_code = '" & jkCode & "' AND jk_ymd <= '" & Ymd & "' ", " jk_ymd DESC ")
         If myRows.Length = 0 Then Return 0

         If Trim(Yuhyung) = "07" Then
            If IsNumeric(myRows(0)("jk_jbdanga")) Then chkGasan = Val(Trim(CStr(myRows(0)("jk_jbdanga"))))
         Else
            If IsNumeric(myRows(0)("jk_bodanga")) Then chkGasan = Val(Trim(CStr(myRows(0)("jk_bodanga"))))
         End If

         Return chkGasan
      Catch ex As Exception
         Debug.Print(ex.Message)
         Return 0
      End Try
   End Function

   ''' <summary>
   ''' The clTable key (saup, weibgu, chart, yuhyung) lets tmpDataAdd's REPLACE INTO overwrite a
   ''' patient seen again in another month or db gubun instead of adding a second row.
   ''' </summary>
   Private Sub TmpTableCreate()
      Dim mySql As String

      If TableExist(myCon, "", "test", clTable, False) Then
         mySql = ""
         mySql = mySql & vbLf & "DROP TABLE " & clTable & " "
         My_EXECUTE(myCon, mySql, "test")
      End If

      mySql = ""
      mySql = mySql & vbLf & "CREATE TABLE " & clTable & " ( "
      mySql = mySql & vbLf & "csa_saup VARCHAR(2) NOT NULL, "
      mySql = mySql & vbLf & "csa_weibgu VARCHAR(1) NOT NULL, "
      mySql = mySql & vbLf & "csa_chart VARCHAR(8) NOT NULL, "
      mySql = mySql & vbLf & "csa_yuhyung VARCHAR(2) NOT NULL, "
      mySql = mySql & vbLf & "csa_suname VARCHAR(50) DEFAULT '', "
      mySql = mySql & vbLf & "csa_jumin VARCHAR(48) DEFAULT '', "
      ' csa_jumin receives the Encryptsql expression built in tmpDataAdd, and csa_enctype receives
      ' the source gi_enctype.
      mySql = mySql & vbLf & "csa_enctype VARCHAR(1) DEFAULT 'Y', "
      mySql = mySql & vbLf & "PRIMARY KEY ( csa_saup, csa_weibgu, csa_chart, csa_yuhyung )) "
      ' Aria with Transactional=0 is a MariaDB engine setting that keeps these scratch tables
      ' non-transactional.
      mySql = mySql & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
      Call My_EXECUTE(myCon, mySql, "test")

      Call tcTableCreate(True, tcTable)
   End Sub

   ''' <summary>
   ''' Serves both tcTable and the per-month work table, so the two share one layout. The ten-column
   ''' key includes tc_danga, so the same item at two unit prices stays in two rows. Both the ON
   ''' DUPLICATE KEY UPDATE and the final merge in tmpDataAdd depend on this exact key.
   ''' </summary>
   Private Sub tcTableCreate(dropYN As Boolean, tableName As String)
      Dim mySql As String

      If dropYN Then
         If TableExist(myCon, "", "test", tableName, False) Then
            mySql = ""
            mySql = mySql & vbLf & " DROP TABLE " & tableName & " "
            My_EXECUTE(myCon, mySql, "test")
         End If
      End If

      mySql = ""
      mySql = mySql & vbLf & "CREATE TABLE " & tableName & " ( "
      mySql = mySql & vbLf & "tc_saup VARCHAR(2) NOT NULL, "
      mySql = mySql & vbLf & "tc_weibgu VARCHAR(1) NOT NULL, "
      mySql = mySql & vbLf & "tc_chart VARCHAR(8) NOT NULL, "
      mySql = mySql & vbLf & "tc_yuhyung VARCHAR(2) NOT NULL, "
      mySql = mySql & vbLf & "tc_yulaek VARCHAR(1) NOT NULL, "
      mySql = mySql & vbLf & "tc_yscode VARCHAR(20) NOT NULL, "
      mySql = mySql & vbLf & "tc_ycode VARCHAR(9) NOT NULL, "
      mySql = mySql & vbLf & "tc_hcode VARCHAR(2) NOT NULL, "
      mySql = mySql & vbLf & "tc_mcode VARCHAR(2) NOT NULL, "
      mySql = mySql & vbLf & "tc_myung VARCHAR(60), "
      mySql = mySql & vbLf & "tc_yakgu VARCHAR(1), "
      mySql = mySql & vbLf & "tc_gasan VARCHAR(1), "
      mySql = mySql & vbLf & "tc_toyeo FLOAT, "
      mySql = mySql & vbLf & "tc_danga FLOAT NOT NULL, "
      mySql = mySql & vbLf & "tc_kumak1 FLOAT, "
      mySql = mySql & vbLf & "tc_kumak2 FLOAT, "
      mySql = mySql & vbLf & "PRIMARY KEY ( tc_saup, tc_weibgu, tc_chart, tc_yuhyung, tc_yulaek, tc_yscode, tc_ycode, tc_hcode, tc_mcode, tc_danga )) "
      mySql = mySql & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
      Call My_EXECUTE(myCon, mySql, "test")
   End Sub

   Public Sub New()
      Me.New("temp_cl_tbl", "temp_tc_tbl")
   End Sub

   ''' <summary>
   ''' Creating a builder immediately drops and recreates both tables.
   ''' </summary>
   Public Sub New(clTable As String, tcTable As String)
      Me.clTable = clTable
      Me.tcTable = tcTable

      Call TmpTableCreate()
   End Sub

   ''' <summary>
   ''' Every Build* method stores one value and returns Me for chaining; the values are read only
   ''' when AddData runs, so set them first. sde is part of each source table name.
   ''' </summary>
   Public Function BuildSde(sde As String) As ChungActTempDataBuilder
      Me.sde = sde

      Return Me
   End Function

   Public Function BuildWeibgu(weibgu As String) As ChungActTempDataBuilder
      Me.weibgu = weibgu

      Return Me
   End Function

   ''' <summary>
   ''' AddData loops over the indexes of this array and reads dbGubuns at the same index, so
   ''' dbGubuns needs at least as many entries.
   ''' </summary>
   Public Function BuildYuhyungs(yuhyungs As String()) As ChungActTempDataBuilder
      Me.yuhyungs = yuhyungs

      Return Me
   End Function

   Public Function BuildDbGubuns(dbGubuns As String()) As ChungActTempDataBuilder
      Me.dbGubuns = dbGubuns

      Return Me
   End Function

   Public Function BuildList(list As String()) As ChungActTempDataBuilder
      Me.list = list

      Return Me
   End Function


   ''' <summary>
   ''' Like sde, chasu is part of each gi/gn table name.
   ''' </summary>
   Public Function BuildChasu(chasu As String) As ChungActTempDataBuilder
      Me.chasu = chasu

      Return Me
   End Function

   ''' <summary>
   ''' sYm and eYm are yyyymm strings, both inclusive; the month loop compares them as strings, so
   ''' both need six digits.
   ''' </summary>
   Public Function BuildSYm(sYm As String) As ChungActTempDataBuilder
      Me.sYm = sYm

      Return Me
   End Function

   Public Function BuildEYm(eYm As String) As ChungActTempDataBuilder
      Me.eYm = eYm

      Return Me
   End Function

   ''' <summary>
   ''' A blank value adds no filter; otherwise gi_yulaek must equal it in the join condition.
   ''' </summary>
   Public Function BuildYulAek(yulAek As String) As ChungActTempDataBuilder
      Me.yulAek = yulAek

      Return Me
   End Function

   Public Function BuildTrust(trust As String) As ChungActTempDataBuilder
      Me.trust = trust

      Return Me
   End Function

   Public Function BuildLtcSebuSearchGubun(ltcSebuSearchGubun As String) As ChungActTempDataBuilder
      Me.ltcSebuSearchGubun = ltcSebuSearchGubun

      Return Me
   End Function

   Public Function BuildApplyJongGasan(applyJongGasan As String) As ChungActTempDataBuilder
      Me.applyJongGasan = applyJongGasan

      Return Me
   End Function

   Public Function BuildApplyHCode(applyHCode As String) As ChungActTempDataBuilder
      Me.applyHCode = applyHCode

      Return Me
   End Function


   ''' <summary>
   ''' Both callbacks are optional and are invoked with ?., so leaving them unset only silences
   ''' status and progress output.
   ''' </summary>
   Public Function BuildInfoTextAction(infoAction As Action(Of String)) As ChungActTempDataBuilder
      Me.infoAction = infoAction

      Return Me
   End Function

   Public Function BuildPercentageAction(percentageAction As Action(Of Integer)) As ChungActTempDataBuilder
      Me.percentageAction = percentageAction

      Return Me
   End Function

   ''' <summary>
   ''' Returns at once unless the current db gubun is "z" or equals dbGubun. forceWeibgu "1" drops
   ''' weibgu "2" and "2" drops "1". For example, weibgu "9" with forceWeibgu "1" runs only "1",
   ''' while weibgu "2" with forceWeibgu "1" runs nothing. A forced call logs only the db name.
   ''' </summary>
   Private Sub TempAdd(saup As String, dbGubun As String, dbName As String, Optional forceWeibgu As String = "")

      Dim isAll As Boolean = (_currDbGubun = "z")
      Dim isWeibguAll As Boolean = (Trim(weibgu) = "9")

      If Not isAll AndAlso _currDbGubun <> dbGubun Then Exit Sub

      Dim weibguBuilder = New List(Of String)
      Dim isWeibguForced = Not String.IsNullOrEmpty(forceWeibgu)

      If isWeibguAll Or weibgu = "1" Then
         If forceWeibgu <> "2" Then weibguBuilder.Add("1")
      End If
      If isWeibguAll Or weibgu = "2" Then
         If forceWeibgu <> "1" Then weibguBuilder.Add("2")
      End If

      ' Inside this loop, weibgu is the loop variable and hides the field of the same name.
      For Each weibgu As String In weibguBuilder
         Dim strWeibgu As String = If(weibgu = "1", "입원", "외래")
         Dim logWeibgu As String = If(isWeibguForced, "", " " & strWeibgu)
         infoAction?.Invoke($"{dbName}{logWeibgu} 데이터 집계중...")
         Call tmpDataAdd(saup, weibgu, dbGubun)
      Next
   End Sub

   ''' <summary>
   ''' For one saup, weibgu and db gubun, walks each month from sYm to eYm. Each month it writes
   ''' patient rows to clTable, sums item rows into the work table, then folds them into tcTable.
   ''' </summary>
   Private Sub tmpDataAdd(Saup As String, currWeibgu As String, dbGubun As String)

      Dim StatDT As New DataTable
      Dim tmpDT As New DataTable
      Dim tmpQry, tmpQry2, perQry As String
      Dim tmpValue1, tmpValue2, tmpValue3, tmpValue4 As String
      Dim i, j As Integer
      Dim beforeChart, BeforeYuhyung As String
      Dim XCntI, XCntJ As Integer
      Dim tmpCurrCnt, tmpTotCnt As Long
      Dim Wk_Etc1, wk_Etc2 As String
      Dim currYm, gsTable, gnTable As String
      Dim TempGasanDS As DataSet = Nothing
      Dim gsTableName As String = ""
      Dim currSymd As String = ""
      Dim currYuhyung As String = ""
      Dim currDanga As Double = 0
      Dim currKumak1 As Double = 0
      Dim currKumak2 As Double = 0
      Dim toyeo1 As Double = 0
      Dim currGasandar As String = ""
      Dim currGasanValue As Double = 0
      Dim myWorkTable As String = "tongcsa_temp"

      '종합병원 가산일 경우, 가산율 DataSet 획득
      If CBool(applyJongGasan) Then
         ' With the surcharge enabled, a missing rate table for the end month (eYm plus "31")
         ' skips this whole call.
         If Not getGasanDataSet(TempGasanDS, Saup, eYm & "31") Then Exit Sub
      End If

      ' gsTableName is the schema passed to TableExist and My_SELECT; which WSREC setting it uses
      ' depends on kSetup11 and the weibgu.
      If WKSREC(CInt(Saup)).kSetup11 <> "Y" Then

         If Trim(currWeibgu) = "1" Then
            gsTableName = LCase(Trim(WSREC.DiskDir)) & Saup
         Else
            gsTableName = LCase(Trim(WSREC.GdiskDir)) & Saup
         End If
      Else

         If Trim(currWeibgu) = "2" Then
            gsTableName = WSREC.Setup38 & Saup
         Else
            gsTableName = WSREC.Setup39 & Saup
         End If
      End If

      '집계Table 만들기 ****************************

      tmpQry = tmpQry & vbLf & "REPLACE INTO " & clTable & " VALUES "

      '집계데이터Insert문
      tmpQry2 = tmpQry2 & vbLf & "INSERT INTO " & myWorkTable & " VALUES  "

      '해당월 Loop
      currYm = sYm
      ' Months advance at NEXT_YM, so the loop ends once currYm passes eYm.
      Do While currYm <= eYm
         i = CInt(Left(currYm, 4))
         j = CInt(Mid(currYm, 5, 2))

         '진료기본내역 만들기 ****************************

         gsTable = "gi" & sde & dbGubun & chasu & currYm
         ' For sde "A", dbGubun "b", chasu "0" and month "202403", the names are "giAb0202403" and
         ' "gnAb0202403".
         gnTable = "gn" & sde & dbGubun & chasu & currYm
         ' A month missing either table is skipped, so gaps in the range are allowed.
         If TableExist(myCon, "gumsaek", gsTableName, gsTable, False) = False Then GoTo NEXT_YM
         If TableExist(myCon, "gumsaek", gsTableName, gnTable, False) = False Then GoTo NEXT_YM

         ' An empty list gives -1 and a one-entry list gives 0; both skip the code filter below.
         XCntJ = UBound(list, 1)

         perQry = ""
         perQry = perQry & vbLf & "SELECT gn_chart, gn_yuhyung, gn_yscode, gn_ycode, gn_myung, gn_hcode, gn_mcode, gn_yakgu, gn_gasangu, sum(gn_ilto * gn_chongto) AS toyeo, gn_etc1, gn_etc2, "
         perQry = perQry & vbLf & "       gn_danga, sum(gn_kumak1) AS kumak1, sum(gn_kumak2) AS kumak2, gi_suname, " & DecryptSql("gi_jumin", "gi_jumin") & ", gi_enctype, gn_symd, gi_yulaek "
         perQry = perQry & vbLf & "FROM " & gnTable & " "

         ' The join matches patient and detail rows on saup, weibgu, chart, yuhyung, ack gubun and
         ' dup number; weibgu "2" also matches the in-date.
         perQry = perQry & vbLf & "RIGHT OUTER JOIN " & gsTable & " ON gn_saup = gi_saup AND gn_weibgu = gi_weibgu AND gn_chart = gi_chart AND gn_yuhyung = gi_yuhyung AND gn_ackgubun = gi_ackgubun AND gn_gidup = gi_dup "
         If currWeibgu = "2" Then
            perQry = perQry & vbLf & " AND gn_inymd = gi_inymd "
         End If

         If Trim(yulAek) <> "" Then
            perQry = perQry & vbLf & " AND gi_yulaek = '" & SqlText(yulAek) & "' "
         End If
         perQry = perQry & vbLf & "WHERE gn_saup = '" & SqlText(Saup) & "' "
         perQry = perQry & vbLf & "  AND gn_weibgu = '" & SqlText(currWeibgu) & "' "
         If Trim(_currYuhyung) <> "99" Then
            perQry = perQry & vbLf & "  AND gn_yuhyung = '" & SqlText(_currYuhyung) & "' "
         End If

         ' UCase lets the lowercase codes from AddData match; other db gubuns ignore
         ' ltcSebuSearchGubun.
         Select Case UCase(dbGubun)
            Case "L", "W", "K", "S", "F"
               Select Case ltcSebuSearchGubun
                  Case "1"
                     perQry = perQry & " AND NOT ( gn_ehcode = 'L' AND gn_emcode >= '80' ) "
                  Case "2"
                     perQry = perQry & " AND ( gn_ehcode = 'L' AND gn_emcode >= '80' ) "
               End Select
            Case "N", "P"
               Select Case ltcSebuSearchGubun
                  Case "1"
                     perQry = perQry & " AND gn_ehcode = 'X' "
                  Case "2"
                     perQry = perQry & " AND gn_ehcode <> 'X'  "
               End Select
         End Select

         ' For list {"", "A", "B"}, XCntJ is 2 and the clause becomes ( col = 'A' OR col = 'B' ),
         ' where col is gn_etc1 or gn_yscode.
         If XCntJ > 0 Then
            If applyHCode Then
               perQry = perQry & vbLf & "  AND ( "
               For XCntI = 1 To XCntJ
                  If XCntI < XCntJ Then
                     perQry = perQry & vbLf & " gn_etc1 = '" & SqlText(list(XCntI)) & "' OR "
                  Else
                     perQry = perQry & vbLf & " gn_etc1 = '" & SqlText(list(XCntI)) & "' "
                  End If
               Next XCntI
               perQry = perQry & vbLf & ") "
            Else
               perQry = perQry & vbLf & "AND ( "
               For XCntI = 1 To XCntJ
                  If XCntI < XCntJ Then
                     perQry = perQry & vbLf & " gn_yscode = '" & SqlText(list(XCntI)) & "' OR "
                  Else
                     perQry = perQry & vbLf & " gn_yscode = '" & SqlText(list(XCntI)) & "' "
                  End If
               Next XCntI
               perQry = perQry & vbLf & ") "
            End If
         End If

         ' A string comparison that keeps only gn_yakgu values sorting after '0'.
         perQry = perQry & vbLf & " AND gn_yakgu > '0' "

         Select Case Trim(trust)
            Case "1"
               perQry = perQry & vbLf & " AND gn_sutakgu <> 'T' "
            Case "2"
               perQry = perQry & vbLf & " AND gn_sutakgu = 'T' "
         End Select
         perQry = perQry & vbLf & "GROUP BY gn_chart, gn_yuhyung, gn_yscode, gn_ycode,  gn_hcode, gn_mcode, gn_yakgu, gn_gasangu, gn_danga "
         ' Sorting by chart and yuhyung puts each patient's rows together, so the change test
         ' below builds the patient row once per run.
         perQry = perQry & vbLf & "ORDER BY gn_chart, gn_yuhyung, gn_yscode "

         StatDT = My_SELECT(myCon, perQry, gsTableName)

         tmpCurrCnt = 0

         ' Progress restarts at 0 for each month.
         percentageAction?.Invoke(0)
         If StatDT.Rows.Count > 0 Then
            ' The work table is recreated each month, so it holds only this month's rows before
            ' the merge.
            tcTableCreate(True, myWorkTable)

            tmpTotCnt = StatDT.Rows.Count
            For Each StatDr As DataRow In StatDT.Rows

               ' DoEvents lets the UI repaint and update progress during long months.
               Application.DoEvents()

               tmpCurrCnt = tmpCurrCnt + 1

               '2.다른차트....
               If Trim(CStr(StatDr("gn_chart") & "")) <> Trim(beforeChart) Or Trim(CStr(StatDr("gn_yuhyung") & "")) <> Trim(BeforeYuhyung) Then
                  ' A new chart or yuhyung builds a clTable row only when gi_suname is not blank;
                  ' later rows of the same patient set tmpValue1 to "" so nothing is rewritten.
                  If Trim(CStr(StatDr("gi_suname") & "")) <> "" Then
                     '성명이 있으면...

                     tmpValue1 = " (  '" & SqlText(Saup) & "', '" & SqlText(currWeibgu) & "', '" & SqlText(Trim(CStr(StatDr("gn_chart") & ""))) & "', '" & SqlText(Trim(CStr(StatDr("gn_yuhyung") & ""))) & "'"
                     tmpValue1 = tmpValue1 & vbLf & "    , '" & SqlText(Trim(CStr(StatDr("gi_suname") & ""))) & "'"
                     ' The jumin is decrypted with its own enctype and re-encrypted by Encryptsql,
                     ' which yields an SQL expression, so it is not quoted.
                     tmpValue1 = tmpValue1 & vbLf & "    , " & Encryptsql(DecryptValue(Trim(CStr(StatDr("gi_jumin") & "")), Trim(CStr(StatDr("gi_enctype") & "")))) & ""
                     tmpValue1 = tmpValue1 & vbLf & "    , '" & SqlText(Trim(CStr(StatDr("gi_enctype") & ""))) & "' ) "

                  End If

                  beforeChart = Trim(CStr(StatDr("gn_chart") & ""))
                  BeforeYuhyung = Trim(CStr(StatDr("gn_yuhyung") & ""))

               Else

                  tmpValue1 = ""

               End If

               currYuhyung = Trim(CStr(StatDr("gn_yuhyung") & ""))
               Wk_Etc1 = Trim(CStr(StatDr("gn_etc1") & ""))
               wk_Etc2 = Trim(CStr(StatDr("gn_etc2") & ""))
               currSymd = Trim(CStr(StatDr("gn_symd") & ""))
               currGasandar = Trim(CStr(StatDr("gn_gasangu") & ""))
               toyeo1 = CDbl(StatDr("toyeo"))
               currDanga = CDbl(StatDr("gn_danga"))
               currKumak1 = CDbl(StatDr("kumak1"))
               currKumak2 = CDbl(StatDr("kumak2"))

               ' The surcharge applies only when gn_gasangu is "2" and applyJongGasan is on. The
               ' rate is looked up by the row's service date gn_symd, and a rate of 0 leaves
               ' kumak2 unchanged.
               If Trim(currGasandar) = "2" AndAlso CBool(applyJongGasan) Then
                  currGasanValue = gasanPerSeekFromDataSet(TempGasanDS, Saup, currSymd, currYuhyung)
                  If currGasanValue > 0 Then currKumak2 = gasanCalculate(currGasanValue, currKumak2, currYuhyung)
               End If

               '진료기본내역 처리**************************
               tmpValue2 = " ( '" & SqlText(Saup) & "', '" & SqlText(currWeibgu) & "', '" & SqlText(Trim(CStr(StatDr("gn_chart") & ""))) & "', '" & SqlText(Trim(CStr(StatDr("gn_yuhyung") & ""))) & "', '" & SqlText(Trim(CStr(StatDr("gi_yulaek") & ""))) & "', "

               ' Values follow tcTableCreate's column order, so gn_etc1 fills tc_hcode, gn_etc2
               ' fills tc_mcode and gn_gasangu fills tc_gasan.
               tmpValue2 = tmpValue2 & vbLf & "  '" & SqlText(Trim(CStr(StatDr("gn_yscode") & ""))) & "',  '" & SqlText(Trim(CStr(StatDr("gn_ycode") & ""))) & "', '" & SqlText(Wk_Etc1) & "', "
               tmpValue2 = tmpValue2 & vbLf & "  '" & SqlText(wk_Etc2) & "', '" & SqlText(Trim(CStr(StatDr("gn_myung") & ""))) & "',  '" & SqlText(Trim(CStr(StatDr("gn_yakgu") & ""))) & "', '" & SqlText(currGasandar) & "', "
               tmpValue2 = tmpValue2 & vbLf & "  " & toyeo1 & ", " & currDanga & ",  " & currKumak1 & ", " & currKumak2 & " ) "

               ' For row 3 of 8, 37.5 rounds to 38.
               percentageAction?.Invoke(Math.Round(CDbl(tmpCurrCnt) / CDbl(tmpTotCnt) * 100))

               ' REPLACE overwrites any clTable row with the same patient key.
               If tmpValue1 <> "" Then
                  Call My_EXECUTE(myCon, tmpQry & tmpValue1, "test")
               End If

               ' Rows with the same ten-column key add their toyeo, kumak1 and kumak2 to the
               ' existing row instead of failing; non-key columns keep the first row's values.
               If tmpValue2 <> "" Then
                  perQry = tmpQry2 & tmpValue2
                  perQry = perQry & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "ON DUPLICATE KEY UPDATE" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "  tc_toyeo = tc_toyeo + VALUES(tc_toyeo)" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & ", tc_kumak1 = tc_kumak1 + VALUES(tc_kumak1)" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & ", tc_kumak2 = tc_kumak2 + VALUES(tc_kumak2)"
                  Call My_EXECUTE(myCon, perQry, "test")
               End If
            Next

            ' Right-joining the work table to tcTable on the full key adds old and new amounts,
            ' and REPLACE writes the sum back. A key with kumak1 5000 from an earlier month plus
            ' 3000 now becomes 8000; a new key has null a-values that IFNULL turns into 0.
            perQry = ""
            perQry = perQry & vbLf & " REPLACE INTO " & tcTable
            perQry = perQry & vbLf & "SELECT b.tc_saup, b.tc_weibgu, b.tc_chart, b.tc_yuhyung, b.tc_yulaek, b.tc_yscode, b.tc_ycode, b.tc_hcode, b.tc_mcode, b.tc_myung, b.tc_yakgu, b.tc_gasan,  "
            perQry = perQry & vbLf & " IFNULL(a.tc_toyeo, 0) + IFNULL(b.tc_toyeo, 0) as toyeo, b.tc_danga, IFNULL(a.tc_kumak1, 0) + IFNULL(b.tc_kumak1, 0) as kumak1, IFNULL(a.tc_kumak2, 0) + IFNULL(b.tc_kumak2, 0)  as kumak2 "
            perQry = perQry & vbLf & "FROM " & tcTable & " a  "
            perQry = perQry & vbLf & "RIGHT OUTER JOIN " & myWorkTable & " b"
            perQry = perQry & vbLf & "  ON a.tc_saup = b.tc_saup "
            perQry = perQry & vbLf & "  AND a.tc_weibgu = b.tc_weibgu "
            perQry = perQry & vbLf & "  AND a.tc_chart = b.tc_chart "
            perQry = perQry & vbLf & "  AND a.tc_yuhyung = b.tc_yuhyung"
            perQry = perQry & vbLf & "  AND a.tc_yulaek = b.tc_yulaek"
            perQry = perQry & vbLf & "  AND a.tc_yscode  = b.tc_yscode"
            perQry = perQry & vbLf & "  AND a.tc_ycode = b.tc_ycode  "
            perQry = perQry & vbLf & "  AND a.tc_hcode =  b.tc_hcode"
            perQry = perQry & vbLf & "  AND a.tc_mcode = b.tc_mcode "
            perQry = perQry & vbLf & "  AND a.tc_danga = b.tc_danga "

            Call My_EXECUTE(myCon, perQry, "test")
         End If

         StatDT = Nothing

' The month steps forward and rolls the year over, so 202412 becomes 202501.
NEXT_YM:
         j = j + 1
         If j > 12 Then
            i = i + 1
            j = 1
         End If
         currYm = Format(i, "0000") & Format(j, "00")
      Loop
   End Sub

   ''' <summary>
   ''' For each index of yuhyungs, sets the current db gubun and yuhyung and runs TempAdd for each
   ''' code in a fixed order. The tables accumulate rather than reset, so repeated calls for other
   ''' saup values add to the same data.
   ''' </summary>
   Public Sub AddData(Saup As String)

      Dim UYCnt As Integer = UBound(yuhyungs, 1)
      Dim MyCntI As Integer

      '사용내역 만들기...
      For MyCntI = 0 To UYCnt
         _currDbGubun = dbGubuns(MyCntI)
         _currYuhyung = yuhyungs(MyCntI)

         Call TempAdd(Saup, "b", "보험")
         Call TempAdd(Saup, "i", "일반")
         Call TempAdd(Saup, "j", "자보")
         Call TempAdd(Saup, "s", "산재")
         Call TempAdd(Saup, "h", "보험100%")
         Call TempAdd(Saup, "n", "NP의료급여 정신과정액")
         ' The fourth argument limits this db gubun to one weibgu: "1" drops "2", and "2" drops
         ' "1".
         Call TempAdd(Saup, "p", "NP의료급여 낮병동", "1") 'forceWeibgu: 입원만
         Call TempAdd(Saup, "d", "DRG", "1") 'forceWeibgu: 입원만
         Call TempAdd(Saup, "l", "장기요양", "1") 'forceWeibgu: 입원만
         Call TempAdd(Saup, "f", "산재후유증상")
         Call TempAdd(Saup, "c", "외국인/노숙자")
         Call TempAdd(Saup, "m", "보훈(무자격자)")
         Call TempAdd(Saup, "o", "DRG(무자격자)", "1") 'forceWeibgu: 입원만
         Call TempAdd(Saup, "k", "자보(장기)", "1") 'forceWeibgu: 입원만
         Call TempAdd(Saup, "w", "완화의료", "1") 'forceWeibgu: 입원만
         Call TempAdd(Saup, "t", "의료급여투석정액", "2") 'forceWeibgu: 외래만
         Call TempAdd(Saup, "u", "보훈(무작격-장기요양)", "1") 'forceWeibgu: 입원만
      Next

      infoAction?.Invoke("데이터 집계 완료!!!")
   End Sub
End Class
End Namespace
