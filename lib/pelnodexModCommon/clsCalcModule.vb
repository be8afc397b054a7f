Namespace pelnodexModCommon

    ''' <summary>Billing arithmetic shared by the reports.</summary>
    Public Class clsCalcModule

        ''' <summary>The part of month ym (yyyymm) inside symd..eymd: its first day into sDay, its last into eDay.</summary>
        Public Shared Sub monthTermSeek(ym As String, symd As String, eymd As String, ByRef sDay As String, ByRef eDay As String)
            Dim m As String = Left(Trim(ym & ""), 6)
            Dim first As String = m & "01"
            Dim last As String = m & modCommon.NalsuGaesan2(CInt(Left(m, 4)), CInt(Mid(m, 5, 2)))
            sDay = If(Trim(symd & "") > first, Trim(symd), first)
            eDay = If(Trim(eymd & "") <> "" AndAlso Trim(eymd) < last, Trim(eymd), last)
        End Sub

        ''' <summary>Name of a claim kind letter (the claim database's gubun).</summary>
        Public Shared Function dbGubunNameSeek(gubun As String) As String
            Select Case LCase(Trim(gubun & ""))
                Case "b" : Return "의과"
                Case "i" : Return "일반"
                Case "j" : Return "자동차보험"
                Case "k" : Return "자보(장기요양)"
                Case "s" : Return "산재보험"
                Case "f" : Return "산재후유증상"
                Case "h" : Return "보험100%"
                Case "n" : Return "정신과정액"
                Case "d" : Return "DRG"
                Case "p" : Return "보훈정신과정액"
                Case "l" : Return "장기요양"
                Case "m" : Return "보훈무자격"
                Case "o" : Return "DRG(보훈)"
                Case "c" : Return "외국인/노숙자"
                Case "w" : Return "호스피스"
                Case "t" : Return "혈액투석정액"
                Case "x" : Return "가정형호스피스"
                Case "q" : Return "한방첩약시범사업"
                Case "u" : Return "보훈(장기)"
                Case Else : Return ""
            End Select
        End Function

        ''' <summary>Takes a bank-deposit amount out of the cash payment first, then out of the cash-receipt payment.</summary>
        Public Shared Sub cashAcctSplit(acct As Double, ByRef cash As Double, ByRef cashReceipt As Double)
            Dim fromCash As Double = Math.Max(0, Math.Min(cash, acct))
            cash -= fromCash
            Dim rest As Double = acct - fromCash
            cashReceipt -= Math.Max(0, Math.Min(cashReceipt, rest))
        End Sub

        ''' <summary>
        ''' Unit price per point in force on ymd for category kind (e.g. "04"): jk_bodanga of the price
        ''' code 'ZZZ90' + kind in jk (hjk for 한방), the latest dated on or before ymd; 0 when none.
        ''' </summary>
        Public Shared Function getJumdanga(saup As String, ymd As String, kind As String, x As Integer, isHanbang As Boolean) As Double
            Dim dr As DataRow = modCommon.SeekRow(modCommon.myCon, "SELECT jk_bodanga FROM " & If(isHanbang, "hjk", "jk") &
                                                  " WHERE jk_code = @p0 AND jk_ymd <= @p1 ORDER BY jk_ymd DESC LIMIT 1",
                                                  "ZZZ90" & Trim(kind & ""), Trim(ymd & ""))
            Return If(dr Is Nothing, 0, modCommon.myVal(dr("jk_bodanga")))
        End Function

        ''' <summary>
        ''' The dosage formula of a drug on ymd, from baselist row ('약품계산식', ysCode): returns its kind
        ''' (bl_myung) and gives the amount per prescribed unit (bl_etc1) in fmKumak, the amount in one
        ''' package (bl_etc2) in fmTotal and bl_etc3 in times; valid from bl_etc4 to bl_etc5 ('' = open).
        ''' "" when the drug has none.
        ''' </summary>
        Public Shared Function getYsFormula(a As String, ysCode As String, ymd As String, ByRef fmKumak As Double,
                                            ByRef fmTotal As Double, ByRef times As String, b As String) As String
            Dim dr As DataRow = modCommon.SeekRow(modCommon.myCon, "SELECT bl_myung, bl_etc1, bl_etc2, bl_etc3 FROM baselist " &
                                                  "WHERE bl_gubun = '약품계산식' AND bl_code = @p0 AND bl_etc4 <= @p1 " &
                                                  "AND (bl_etc5 = '' OR bl_etc5 >= @p1)", Trim(ysCode & ""), Trim(ymd & ""))
            If dr Is Nothing Then Return ""
            fmKumak = modCommon.myVal(dr("bl_etc1"))
            fmTotal = modCommon.myVal(dr("bl_etc2"))
            times = Trim(dr("bl_etc3") & "")
            Return Trim(dr("bl_myung") & "")
        End Function

        ''' <summary>
        ''' The quantity billed under a formula: the prescribed amount (qty units of fmKumak each) in
        ''' whole packages of fmTotal, rounded up per dose (kind "1", haesu doses) or over the day (other kinds).
        ''' </summary>
        Public Shared Function ysFormulaCalculation(qty As Double, haesu As Double, gubun As String, fmKumak As Double,
                                                    fmTotal As Double, times As String, x As Integer) As Double
            If fmTotal <= 0 OrElse fmKumak <= 0 Then Return qty
            If Trim(gubun & "") = "1" AndAlso haesu > 0 Then
                Return Math.Ceiling(modCommon.RoundD(qty / haesu * fmKumak / fmTotal, 6)) * haesu
            End If
            Return Math.Ceiling(modCommon.RoundD(qty * fmKumak / fmTotal, 6))
        End Function

        ''' <summary>
        ''' Order of the admission (chart, ibymd) among the patient's admissions (1 = first). ll gets "1"
        ''' followed by the earlier admission date when the stay continues one that ended the day
        ''' before or on the same day (a readmission), else "0".
        ''' </summary>
        Public Shared Function reIbwonIndexSeek(chart As String, ibymd As String, teymd As String, chStart As String,
                                                chEnd As String, chYuhyung As String, ByRef ll As String) As Integer
            Dim dt As DataTable = modCommon.SeekTable(modCommon.myCon, "SELECT it_ibymd, it_teymd FROM it WHERE it_chart = @p0 AND it_ibymd < @p1 " &
                                                      "ORDER BY it_ibymd DESC", Trim(chart & ""), Trim(ibymd & ""))
            ll = "0"
            Dim start As Date = modCommon.getDate(ibymd, Date.MinValue)
            If dt.Rows.Count > 0 Then
                Dim prevEnd As Date = modCommon.getDate(dt.Rows(0)("it_teymd") & "", Date.MinValue)
                If prevEnd <> Date.MinValue AndAlso start <> Date.MinValue AndAlso start.Subtract(prevEnd).TotalDays <= 1 Then
                    ll = "1" & Trim(dt.Rows(0)("it_ibymd") & "")
                End If
            End If
            Return dt.Rows.Count + 1
        End Function

    End Class

End Namespace
