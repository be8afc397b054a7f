Namespace pelnodexModCommon

    Partial Public Module modCommon

        ' ---------------------------------------------------------------- code-to-name lookups (main database)

        ''' <summary>Rows of the SELECT in the main database, values bound to @p0, @p1, ...</summary>
        Friend Function SeekTable(con As MySqlConnection, sql As String, ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using cmd As MySqlCommand = NewCommand(con, sql, WSREC.DBDir)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(values(i), ""))
                Next
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>First row of SeekTable; Nothing when there is none.</summary>
        Friend Function SeekRow(con As MySqlConnection, sql As String, ParamArray values() As Object) As DataRow
            Dim dt As DataTable = SeekTable(con, sql, values)
            Return If(dt.Rows.Count > 0, dt.Rows(0), Nothing)
        End Function

        Private Function DoctorRow(jinchal As String, ymd As String) As DataRow
            Return SeekRow(myCon, "SELECT doctor_myung, doctor_kwamok FROM doctor WHERE doctor_code = @p0 AND doctor_ymd <= @p1 " &
                           "ORDER BY doctor_ymd DESC LIMIT 1", Trim(jinchal & ""), Trim(ymd & ""))
        End Function

        ''' <summary>Name of the doctor (jinchal code) in force on ymd; the department code goes into kwamok.</summary>
        Public Function jinchalMyungSeek(jinchal As String, ymd As String, ByRef kwamok As String) As String
            Dim dr As DataRow = DoctorRow(jinchal, ymd)
            If dr Is Nothing Then
                kwamok = ""
                Return ""
            End If
            kwamok = Trim(dr("doctor_kwamok") & "")
            Return Trim(dr("doctor_myung") & "")
        End Function

        ''' <summary>jinchalMyungSeek that also gives the doctor's name through doctorName.</summary>
        Public Function jinchalMyungSeek2(jinchal As String, ymd As String, ByRef doctorName As String, a As String, b As String, c As String) As String
            Dim kwamok As String = ""
            doctorName = jinchalMyungSeek(jinchal, ymd, kwamok)
            Return doctorName
        End Function

        ''' <summary>Department code of the doctor in force on ymd.</summary>
        Public Function doctorKwamokSeek(jinchal As String, ymd As String) As String
            Dim kwamok As String = ""
            jinchalMyungSeek(jinchal, ymd, kwamok)
            Return kwamok
        End Function

        ''' <summary>Department name: kt (hkt for 한방 departments, code 80 and up) row '16' + kwamok.</summary>
        Public Function KwamokNameSeek(con As MySqlConnection, kwamok As String) As String
            Dim k As String = Trim(kwamok & "")
            Dim dr As DataRow = SeekRow(con, "SELECT kt_myung FROM " & If(k >= "80", "hkt", "kt") & " WHERE kt_code = @p0", "16" & k)
            Return If(dr Is Nothing, "", Trim(dr("kt_myung") & ""))
        End Function

        ''' <summary>Name from bsbase: kind "0" a station (bsb_station), other kinds a ward row of that bsb_index.</summary>
        Public Function bsBaseNameSeek(kind As String, code As String) As String
            Dim dr As DataRow
            If Trim(kind & "") = "0" Then
                dr = SeekRow(myCon, "SELECT bsb_stationname AS nm FROM bsbase WHERE bsb_index = '0' AND bsb_station = @p0", Trim(code & ""))
            Else
                dr = SeekRow(myCon, "SELECT bsb_wardname AS nm FROM bsbase WHERE bsb_index = @p0 AND bsb_ward = @p1", Trim(kind & ""), Trim(code & ""))
            End If
            Return If(dr Is Nothing, "", Trim(dr("nm") & ""))
        End Function

        Private Function BedRow(con As MySqlConnection, chart As String, ibymd As String, ymd As String) As DataRow
            Return SeekRow(con, "SELECT bsh_jinchal, bsh_bscode FROM bsh WHERE bsh_chart = @p0 AND bsh_ibymd = @p1 AND bsh_ymd <= @p2 " &
                           "ORDER BY bsh_ymd DESC LIMIT 1", Trim(chart & ""), Trim(ibymd & ""), Trim(ymd & ""))
        End Function

        ''' <summary>
        ''' Attending doctor of the admission (chart, ibymd) on ymd, from the bed history bsh; its bed code
        ''' goes into bsCode and that room's kind (bs_yewe on ymd) into yCode.
        ''' </summary>
        Public Function bshJinchalSeek(con As MySqlConnection, chart As String, ibymd As String, ymd As String,
                                       Optional ByRef bsCode As String = "", Optional x As String = "",
                                       Optional ByRef yCode As String = "") As String
            Dim dr As DataRow = BedRow(con, chart, ibymd, ymd)
            bsCode = ""
            yCode = ""
            If dr Is Nothing Then Return ""
            bsCode = Trim(dr("bsh_bscode") & "")
            Dim bs As DataRow = SeekRow(con, "SELECT bs_yewe FROM bs WHERE bs_dong = @p0 AND bs_sil = @p1 AND bs_symd <= @p2 AND bs_eymd >= @p2",
                                        Left(bsCode, 3), Mid(bsCode, 4, 4), Trim(ymd & ""))
            If bs IsNot Nothing Then yCode = Trim(bs("bs_yewe") & "")
            Return Trim(dr("bsh_jinchal") & "")
        End Function

        ''' <summary>Bed code of the admission (chart, ibymd) on ymd; its doctor goes into jinchal.</summary>
        Public Function bsCodeSeek(con As MySqlConnection, chart As String, ibymd As String, ymd As String, ByRef jinchal As String) As String
            Dim dr As DataRow = BedRow(con, chart, ibymd, ymd)
            If dr Is Nothing Then
                jinchal = ""
                Return ""
            End If
            jinchal = Trim(dr("bsh_jinchal") & "")
            Return Trim(dr("bsh_bscode") & "")
        End Function

        ''' <summary>Display name of the insurance type: 의료급여 with its class (jongbl), 건강보험 직장/지역 by saupkiho.</summary>
        Public Function yuhyungCategorySeek(yuhyung As String, jongbl As String, gongsang As String, saupkiho As String) As String
            Select Case Trim(yuhyung & "")
                Case "04" : Return "건강보험" & If(Trim(saupkiho & "") <> "", "(직장)", "(지역)")
                Case "05" : Return "의료급여" & If(Trim(jongbl & "") = "1" OrElse Trim(jongbl & "") = "2", Trim(jongbl) & "종", "")
                Case "06" : Return "일반"
                Case "07" : Return "자동차보험"
                Case "08" : Return "산재보험"
                Case "09" : Return "보험100%"
                Case Else : Return ""
            End Select
        End Function

        ''' <summary>True when the admission's department on chymd (ich segment) is a 한방 one (code 80 and up).</summary>
        Public Function getHanbangFromIbwon(chart As String, ibymd As String, chymd As String) As Boolean
            Dim dr As DataRow = SeekRow(myCon, "SELECT ch_kwamok FROM ich WHERE ch_chart = @p0 AND ch_ibymd = @p1 AND ch_startymd <= @p2 " &
                                        "ORDER BY ch_startymd DESC LIMIT 1", Trim(chart & ""), Trim(ibymd & ""), Trim(chymd & ""))
            Return dr IsNot Nothing AndAlso Trim(dr("ch_kwamok") & "") >= "80"
        End Function

        ''' <summary>True for a 한방 unit (kSetup11 = "Y").</summary>
        Public Function GetHanbangBySaup(saup As String) As Boolean
            Return UCase(Trim(WKSREC(CInt(Val(saup))).kSetup11 & "")) = "Y"
        End Function

    End Module

End Namespace
