Imports System.Data
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexCalculateStructure

Namespace cspCalculate

    ''' <summary>
    ''' The calculator the statistics forms load by file name and call late-bound: the hospital's
    ''' grades on a date, the patient master read and the points-to-money conversion. It works on
    ''' the program's open connection (myCon) and main database (WSREC.DBDir).
    ''' </summary>
    Public Class clsCalculate

        ''' <summary>
        ''' The grade flags of unit saup in force on ymd: the hospitalinfo row of that unit with the
        ''' latest hinfo_ymd on or before ymd. Before the first row (or with none) every flag is
        ''' blank and the infection grade 0, which the callers read as "no surcharge".
        ''' </summary>
        Public Function hospitalInfoRead(saup As String, ymd As String) As clsCalculateStructure.hospitalInfoDateRecord
            Dim hR As New clsCalculateStructure.hospitalInfoDateRecord With {
                .hinfoCheck = "", .hinfoSecu = "", .hinfoInfect = "", .hinfoInfectGrade = 0,
                .hinfoInfectGasan = "", .hinfoLDRGQuality = ""}

            Dim dt As DataTable = Rows(
                "SELECT hinfo_check, hinfo_secu, hinfo_infect, hinfo_infectgrade, hinfo_infectgasan, hinfo_ldrgquality" &
                " FROM " & Qualified("hospitalinfo") &
                " WHERE hinfo_saup = @saup AND hinfo_ymd <= @ymd" &
                " ORDER BY hinfo_ymd DESC LIMIT 1",
                "@saup", Trim(saup & ""), "@ymd", Trim(ymd & ""))

            If dt.Rows.Count = 0 Then Return hR

            With dt.Rows(0)
                hR.hinfoCheck = Trim(.Item("hinfo_check") & "")
                hR.hinfoSecu = Trim(.Item("hinfo_secu") & "")
                hR.hinfoInfect = Trim(.Item("hinfo_infect") & "")
                hR.hinfoInfectGrade = CInt(Val(.Item("hinfo_infectgrade") & ""))
                hR.hinfoInfectGasan = Trim(.Item("hinfo_infectgasan") & "")
                hR.hinfoLDRGQuality = Trim(.Item("hinfo_ldrgquality") & "")
            End With
            Return hR
        End Function

        ''' <summary>
        ''' Fills wjR from the patient master row of chart and returns True; False (and an empty
        ''' record) when the chart has no wj row. The resident number is decrypted. Sex comes from
        ''' its 7th digit (odd M, even F), else from wj_sex; the birthday from wj_birthday, else from
        ''' the number (7th digit 1,2,5,6 = 19xx, 3,4,7,8 = 20xx, 9,0 = 18xx). With no street address
        ''' the address is the postcode's place name and the first part of wj_bunji.
        ''' yuhyung and symd name the visit the read is for; the master row does not depend on them.
        ''' </summary>
        Public Function injukReadFromChart(ByRef wjR As clsCalculateStructure.wjtRecord,
                                           chart As String, yuhyung As String, symd As String) As Boolean
            wjR = New clsCalculateStructure.wjtRecord With {
                .Suname = "", .Jumin = "", .Sex = "", .BirthDay = "", .juso = "", .Tel = "", .hpTel = ""}

            Dim dt As DataTable = Rows(
                "SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_enctype, wj_sex, wj_birthday," &
                " wj_juso, wj_bunji, wj_tel, wj_hptel," &
                " (SELECT pt_myung FROM " & Qualified("pt") & " WHERE pt_post = wj_post LIMIT 1) AS pt_myung" &
                " FROM " & Qualified("wj") &
                " WHERE wj_chart = @chart",
                "@chart", Trim(chart & ""))

            If dt.Rows.Count = 0 Then Return False

            With dt.Rows(0)
                wjR.Suname = Trim(.Item("wj_suname") & "")
                wjR.Jumin = DecryptValue(Trim(.Item("wj_jumin") & ""), Trim(.Item("wj_enctype") & ""))
                wjR.Tel = Trim(.Item("wj_tel") & "")
                wjR.hpTel = Trim(.Item("wj_hptel") & "")

                Dim sexDigit As String = Mid(wjR.Jumin, 7, 1)
                Select Case sexDigit
                    Case "1", "3", "5", "7", "9"
                        wjR.Sex = "M"
                    Case "2", "4", "6", "8", "0"
                        wjR.Sex = "F"
                    Case Else
                        wjR.Sex = Trim(.Item("wj_sex") & "")
                End Select

                wjR.BirthDay = Trim(.Item("wj_birthday") & "")
                If wjR.BirthDay = "" And Len(wjR.Jumin) >= 7 Then
                    Select Case sexDigit
                        Case "1", "2", "5", "6"
                            wjR.BirthDay = "19" & Left(wjR.Jumin, 6)
                        Case "3", "4", "7", "8"
                            wjR.BirthDay = "20" & Left(wjR.Jumin, 6)
                        Case "9", "0"
                            wjR.BirthDay = "18" & Left(wjR.Jumin, 6)
                    End Select
                End If

                wjR.juso = Trim(.Item("wj_juso") & "")
                If wjR.juso = "" Then
                    wjR.juso = Trim(Trim(.Item("pt_myung") & "") & " " & GetStr(Trim(.Item("wj_bunji") & ""), 0))
                End If
            End With
            Return True
        End Function

        ''' <summary>
        ''' The money price of a points-priced item: danga (its points) times jumsu (the unit price
        ''' per point in force on ymd, which the caller reads with clsCalcModule.getJumdanga), with
        ''' the amount under 10 won rounded half up (4사5입). Reckoned in Decimal so that an exact
        ''' half is not lost to binary fractions.
        ''' </summary>
        Public Function JumsuDangGaesan(ymd As String, danga As Double, jumsu As Double) As Double
            Dim kumak As Decimal = CDec(danga) * CDec(jumsu)
            Return CDbl(Math.Round(kumak / 10D, MidpointRounding.AwayFromZero) * 10D)
        End Function

        ''' <summary>"db.table" in the site's main database; the bare name when DBDir is blank.</summary>
        Private Shared Function Qualified(table As String) As String
            Dim db As String = Trim(WSREC.DBDir & "")
            Return If(db = "", table, "`" & db & "`." & table)
        End Function

        ''' <summary>Runs a SELECT on myCon with @name/value pairs as parameters.</summary>
        Private Shared Function Rows(sql As String, ParamArray nameValues() As Object) As DataTable
            Dim dt As New DataTable
            Using cmd As New MySqlCommand(sql, myCon)
                For i As Integer = 0 To nameValues.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(CStr(nameValues(i)), nameValues(i + 1))
                Next
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

    End Class

End Namespace
