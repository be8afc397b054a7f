' Fills per-unit ilTong totals for a daily report and then combines the form's spreadsheet
' columns. Payments come from yearly sn tables, visit counts from monthly jr tables, and treatment
' amounts from a billing object. Sunap_Report and ChojaeTong add into an array indexed by unit
' code, Jinryo_Report into a dictionary keyed by kind, and SpreadSum adds columns 1 and 2 of the
' first sheet into column 0. Each SQL step UNIONs the period tables that exist across the range
' and groups the union, and is skipped when none exist.
Option Explicit On

Imports System.Text
Imports cspModCommon.modCommon

Imports FarPoint.Win.Spread

Namespace lanraLio
Partial Public Class frmReportDay
	Inherits DevComponents.DotNetBar.OfficeForm

	''' <summary>
	''' Adds payment amounts into tITR at the index given by each row's sn_saup, then adds
	''' bank-ledger receipts into TongSunap. Saup "00" takes every unit, and any other code filters
	''' to that unit. tITR must have a slot for every unit code returned.
	''' </summary>
	Private Sub Sunap_Report(ByRef tITR() As ilTong, ByVal Saup As String, ByVal pSymd As String, ByVal pEymd As String)

		Dim cnt As Integer = 0

		Dim sYmd As Date = getDate(pSymd, Date.MinValue)
		Dim eYmd As Date = getDate(pEymd, Date.MinValue)

		Dim ilYmd As Date = sYmd
		Dim mySql As String

		Dim wSb As New StringBuilder
		Dim myRtn As DataTable

		' One SELECT is added per existing year table, each using the full date range. For
		' example, 20231215 to 20240110 reads sn2023 and sn2024.
		While True
			Dim myTable As String = String.Format("sn{0:yyyy}", ilYmd)
			If TableExists(WSREC.DBDir, myTable) = False Then

			Else
				If wSb.ToString <> "" Then wSb.AppendLine("UNION ALL")

				wSb.AppendLine(String.Format(
				"
				SELECT sn_saup, sn_weibgu, sn_sunapgu, sn_cash, sn_cashyongkumak, sn_card
				FROM {0}
				WHERE sn_ymd >= '{1:yyyyMMdd}'
				AND sn_ymd <= '{2:yyyyMMdd}'", myTable, sYmd, eYmd))

				' The unit filter is added to each UNION branch separately, after doubling
				' backslashes and quotes.
				If Saup <> "00" Then
					wSb.AppendLine(String.Format(
					"
				AND sn_saup = '{0}'", Replace(Replace(Saup, "\", "\\"), "'", "''")))

				End If
			End If
			ilYmd = ilYmd.AddYears(1)
			' Four-digit year strings compare the same way as numbers.
			If ilYmd.ToString("yyyy") > eYmd.ToString("yyyy") Then Exit While
		End While

		' If no year table exists, control jumps to the ledger pass.
		If wSb.ToString = "" Then GoTo L999
		' There is one row per unit, weibgu and sunapgu combination, and only the three summed
		' columns are read as amounts.
		mySql = String.Format(
		"
			SELECT *, SUM(sn_cash) as cash, SUM(sn_cashyongkumak) as cashyong, SUM(sn_card) as card
			FROM ({0}
			) tbl
			GROUP BY sn_saup, sn_weibgu, sn_sunapgu ", wSb.ToString)

		myRtn = My_SELECT(myCon, mySql, WSREC.DBDir)
		If myRtn.Rows.Count = 0 Then
			GoTo L999
		End If

		For Each dr As DataRow In myRtn.Rows

			' The unit code is converted to the index as a number, so "03" becomes slot 3.
			cnt = Trim(dr("sn_saup") & "")
			tITR(cnt).Sunapgu = Trim(dr("sn_sunapgu") & "")

			' Rows with sunapgu "5" add nothing to these totals, and the Case "5" branch below
			' subtracts their amounts. A "5" row with cash 1000 therefore lowers Cash and
			' SunapChong by 1000.
			If Trim(dr("sn_sunapgu") & "") <> "5" Then
				tITR(cnt).Cash = tITR(cnt).Cash + Trim(dr("Cash") & "")
				tITR(cnt).Cashyong = tITR(cnt).Cashyong + Trim(dr("Cashyong") & "")
				tITR(cnt).Card = tITR(cnt).Card + Trim(dr("Card") & "")

				tITR(cnt).SunapChong = tITR(cnt).SunapChong + Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & ""))
			End If

			' The category decides which extra bucket gets the row's cash + cashyong + card. "1"
			' counts only when weibgu is "2", "2" and "3" only when weibgu is "1", "4" adds
			' nothing more, and "6" always counts.
			Select Case Trim(dr("sn_sunapgu") & "")

				Case "1"
					If Trim(dr("sn_weibgu") & "") = "2" Then tITR(cnt).WeSunap = tITR(cnt).WeSunap + Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & ""))
				Case "2"
					If Trim(dr("sn_weibgu") & "") = "1" Then tITR(cnt).TeSunp = tITR(cnt).TeSunp + Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & ""))
				Case "3"
					If Trim(dr("sn_weibgu") & "") = "1" Then tITR(cnt).JungSunap = tITR(cnt).JungSunap + Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & ""))
				Case "4"
				Case "5"
					tITR(cnt).HbSunap = tITR(cnt).HbSunap + Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & ""))
					tITR(cnt).Cash = tITR(cnt).Cash - Val(Trim(dr("Cash") & ""))
					tITR(cnt).Cashyong = tITR(cnt).Cashyong - Val(Trim(dr("Cashyong") & ""))
					tITR(cnt).Card = tITR(cnt).Card - Val(Trim(dr("Card") & ""))
					tITR(cnt).SunapChong = tITR(cnt).SunapChong - (Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & "")))

					' Weibgu "2" goes to WeHbSunap, and any other value goes to IbHbSunap.
					If Trim(dr("sn_weibgu") & "") = "2" Then
						tITR(cnt).WeHbSunap = tITR(cnt).WeHbSunap + Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & ""))
					Else
						tITR(cnt).IbHbSunap = tITR(cnt).IbHbSunap + Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & ""))
					End If
				Case "6"
					tITR(cnt).MisuSunap = tITR(cnt).MisuSunap + Val(Trim(dr("Cash") & "")) + Val(Trim(dr("Cashyong") & "")) + Val(Trim(dr("Card") & ""))
				Case Else

			End Select

		Next

		myRtn.Dispose()

L999:
		' The same year walk is repeated for ledger entries that match a payment's sn_auto and
		' date.
		ilYmd = sYmd
		wSb.Clear()
		While True

			Dim myTable As String = String.Format("sn{0:yyyy}", ilYmd)
			If TableExists(WSREC.DBDir, myTable) = False Then

			Else

				If wSb.ToString <> "" Then wSb.AppendLine("UNION ALL")

				wSb.AppendLine(String.Format(
				"
				SELECT sn_saup, tj_inkumak
				FROM {0}
				INNER JOIN tongjang
				ON sn_auto = tj_snauto
				AND sn_ymd = tj_ymd				
				WHERE sn_ymd >= '{1:yyyyMMdd}'
				AND sn_ymd <= '{2:yyyyMMdd}'", myTable, sYmd, eYmd))

				If Saup <> "00" Then
					wSb.AppendLine(String.Format(
					"
				AND sn_saup = '{0}'", Replace(Replace(Saup, "\", "\\"), "'", "''")))

				End If
			End If
			ilYmd = ilYmd.AddYears(1)
			If ilYmd.ToString("yyyy") > eYmd.ToString("yyyy") Then Exit While
		End While

		If wSb.ToString = "" Then Exit Sub
		mySql = String.Format(
		"
			SELECT sn_saup, SUM(tj_inkumak) as tongKumak
			FROM ({0}
			) tbl
			GROUP BY sn_saup ", wSb.ToString)

		myRtn = My_SELECT(myCon, mySql, WSREC.DBDir)

		If myRtn.Rows.Count > 0 Then
			For Each dr As DataRow In myRtn.Rows
				cnt = Trim(dr("sn_saup") & "")
				' TongSunap receives each unit's summed tj_inkumak.
				tITR(cnt).TongSunap = tITR(cnt).TongSunap + Val(Trim(dr("tongkumak") & ""))

			Next

		End If

		myRtn.Dispose()
	End Sub

	''' <summary>
	''' The 진료 half of the report: what the unit's treatment from pSymd to pEymd came to, billed by
	''' objBill month by month from the unit's visit (jr) and order (jy) tables, added into the entry
	''' of DicTR for the unit's kind, "Y" 양방 or "H" 한방 (the 양방 and 한방 columns). bAppend is
	''' False for the first unit of a search, which starts DicTR empty, and True for the later units,
	''' whose amounts are added onto what the earlier units left.
	''' </summary>
	Private Sub Jinryo_Report(ByVal objBill As Object, ByVal DicTR As Dictionary(Of String, ilTong), ByVal Saup As String, ByVal pSymd As String, ByVal pEymd As String, ByVal bAppend As Boolean)

		If bAppend = False Then DicTR.Clear()

		' When kSetup11 is "Y", the unit's data is under MisDir with kind "H"; otherwise it is
		' under JinryoDir with kind "Y". In both cases the unit code is appended to the directory.
		Dim myDir As String = If(WKSREC(Saup).kSetup11 = "Y", WSREC.MisDir, WSREC.JinryoDir) & Saup
		Dim yu As String = If(WKSREC(Saup).kSetup11 = "Y", "H", "Y")

		Dim sYmd As Date = getDate(pSymd, Date.MinValue)
		Dim eYmd As Date = getDate(pEymd, Date.MinValue)

		Dim ilYmd As Date = sYmd
		While True
			' A month without its visit or order table has nothing to bill.
			Dim ym As String = ilYmd.ToString("yyyyMM")
			If TableExists(myDir, "jr" & ym) = True And TableExists(myDir, "jy" & ym) = True Then
				' billStatCalc runs once per month that has both tables, and each call gets the
				' whole pSymd..pEymd range.
				Call objBill.billStatCalc(myCon, myDir, ym, Saup, pSymd, pEymd)
			End If
			ilYmd = ilYmd.AddMonths(1)
			If ilYmd.ToString("yyyyMM") > eYmd.ToString("yyyyMM") Then Exit While
		End While

		Dim tITR As ilTong = If(DicTR.ContainsKey(yu), DicTR(yu), New ilTong)

		' "2" outpatient goes to We, "1" inpatient to Ib, and both to All.
		For Each weibgu As String In {"2", "1"}
			Dim chong As Double = 0
			Dim sujin As Double = 0
			Dim chung As Double = 0
			Dim bonin As Double = 0
			Dim bigup As Double = 0
			' The five totals for this weibgu are read back through these variables after all
			' months are calculated.
			Call objBill.billStatTotal(Saup, weibgu, chong, sujin, chung, bonin, bigup)

			' The We or Ib amounts are copied out, increased, and stored back just below.
			Dim wKumak As ilTong.JinryoKumak = If(weibgu = "2", tITR.We, tITR.Ib)
			wKumak.ChongKumak = wKumak.ChongKumak + chong
			wKumak.SujinKumak = wKumak.SujinKumak + sujin
			wKumak.ChungKumak = wKumak.ChungKumak + chung
			wKumak.BoninKumak = wKumak.BoninKumak + bonin
			wKumak.BigupKumak = wKumak.BigupKumak + bigup
			If weibgu = "2" Then
				tITR.We = wKumak
			Else
				tITR.Ib = wKumak
			End If

			tITR.All.ChongKumak = tITR.All.ChongKumak + chong
			tITR.All.SujinKumak = tITR.All.SujinKumak + sujin
			tITR.All.ChungKumak = tITR.All.ChungKumak + chung
			tITR.All.BoninKumak = tITR.All.BoninKumak + bonin
			tITR.All.BigupKumak = tITR.All.BigupKumak + bigup
		Next

		' ilTong is a Structure, so the entry is written back whole.
		DicTR(yu) = tITR
	End Sub

	''' <summary>
	''' Counts a single unit's outpatient visits (weibgu "2", jr_dc not "1") by jr_chojae code into
	''' that unit's slot. "00" is skipped because it names no single unit.
	''' </summary>
	Private Sub ChojaeTong(ByRef tITR() As ilTong, ByVal Saup As String, ByVal pSymd As String, ByVal pEymd As String)

		If Trim(Saup) = "00" Then Exit Sub

		Dim myTable As String
		Dim myDir As String
		Dim cnt As Integer

		myDir = If(WKSREC(Saup).kSetup11 = "Y", WSREC.MisDir, WSREC.JinryoDir) & Saup
		' Val turns the unit code into the array index, for example "07" into 7.
		cnt = Val(Saup)

		Dim sYmd As Date = getDate(pSymd, Date.MinValue)
		Dim eYmd As Date = getDate(pEymd, Date.MinValue)

		Dim ilYmd As Date = sYmd
		Dim mySql As String

		Dim wSb As New StringBuilder
		Dim myRtn As DataTable
		While True

			myTable = String.Format("jr{0:yyyyMM}", ilYmd)
			If TableExists(myDir, myTable) = False Then
				' Months without a jr table add no UNION branch, but the month walk goes on.
				GoTo L111
			End If

			If wSb.ToString <> "" Then wSb.AppendLine("UNION ALL")

			wSb.AppendLine(String.Format(
				"
						SELECT jr_chojae
						FROM {0}
						WHERE jr_ymd >= '{1:yyyyMMdd}'
						AND jr_ymd <= '{2:yyyyMMdd}'
						AND jr_saup = '{3}'
						AND jr_weibgu = '2'
						AND jr_dc <> '1'", myTable, sYmd, eYmd, Replace(Replace(Saup, "\", "\\"), "'", "''")))
L111:
			ilYmd = ilYmd.AddMonths(1)
			If ilYmd.ToString("yyyyMM") > eYmd.ToString("yyyyMM") Then Exit While
		End While

		If wSb.ToString = "" Then Exit Sub
		mySql = String.Format(
			"
					SELECT jr_chojae, count(1) cnt
					FROM ({0}
					) tbl
					GROUP BY jr_chojae ", wSb.ToString)
		myRtn = My_SELECT(myCon, mySql, myDir)

		If myRtn.Rows.Count > 0 Then
			For Each dr As DataRow In myRtn.Rows
				Dim iCnt As Integer = dr("cnt")
				' For example, three rows coded "1" and two coded "9" add 3 to Chojin, 2 to Jaejin
				' and 5 to WeCnt. Every code, including unknown ones, counts toward WeCnt.
				Select Case Trim(dr("jr_chojae") & "")
					Case "1", "3", "5"
						tITR(cnt).Chojin = tITR(cnt).Chojin + iCnt

					Case "2", "4", "6", "9", "A"
						tITR(cnt).Jaejin = tITR(cnt).Jaejin + iCnt

					Case "B", "C"
						tITR(cnt).Gajung = tITR(cnt).Gajung + iCnt

					Case Else
						tITR(cnt).Kita = tITR(cnt).Kita + iCnt

				End Select
				tITR(cnt).WeCnt = tITR(cnt).WeCnt + iCnt
			Next
		End If
		myRtn.Dispose()
		myRtn = Nothing
	End Sub


	''' <summary>
	''' Column 0 of the first sheet becomes the sum of columns 1 and 2 for rows 0–16, 18 and 19.
	''' Thousands separators are removed before adding, so "1,200" and "300" give "1,500".
	''' </summary>
	Private Sub SpreadSum()
		Dim cnt As Integer
		Dim i1 As Double
		Dim i2 As Double

		With spr_main.Sheets(0)

			Dim onList() As String
			Dim dd, mm As Integer
			For cnt = 0 To 16

				i1 = 0
				i2 = 0

				i1 = Val(Replace(.Cells(cnt, 1).Value, ",", ""))
				i2 = Val(Replace(.Cells(cnt, 2).Value, ",", ""))

				.Cells(cnt, 0).Value = Format(Val(i1) + Val(i2), "#,###")
			Next


			dd = 0
			mm = 0
			' Row 17 holds "a/b" pairs that are added part by part, so "3/10" and "2/5" give "5
			' /     15". A cell that does not split into exactly two parts adds nothing.
			onList = Split(.Cells(17, 1).Value, "/")
			If onList.Length = 2 Then
				dd = Val(onList(0))
				mm = Val(onList(1))
			End If

			onList = Split(.Cells(17, 2).Value, "/")
			If onList.Length = 2 Then
				dd = dd + Val(onList(0))
				mm = mm + Val(onList(1))
			End If

			.Cells(17, 0).Value = Val(dd) & "     /     " & Val(mm)

			i1 = 0
			i2 = 0

			i1 = Val(Replace(.Cells(18, 1).Value, ",", ""))
			i2 = Val(Replace(.Cells(18, 2).Value, ",", ""))

			.Cells(18, 0).Value = Format(Val(i1) + Val(i2), "#,###")

			i1 = 0
			i2 = 0

			i1 = Val(Replace(.Cells(19, 1).Value, ",", ""))
			i2 = Val(Replace(.Cells(19, 2).Value, ",", ""))

			.Cells(19, 0).Value = Format(Val(i1) + Val(i2), "#,###")

			' Row 20 is set to zero rather than summed.
			.Cells(20, 0).Value = 0
		End With

	End Sub

End Class
End Namespace
