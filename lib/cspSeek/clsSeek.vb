Imports System.Data
Imports System.Linq
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

Namespace cspSeek

    ''' <summary>
    ''' The code searches the report forms open from their input boxes. Callers load this class by
    ''' file name and call it late-bound with the site settings (WSREC) and the open connection;
    ''' each search shows a modal list of the master table, and the pick comes back through the
    ''' ByRef arguments. A cancelled search hands back "" in each of them.
    ''' Master tables are read from the main database, ws.DBDir, as of today.
    ''' </summary>
    Public Class clsSeek

        ''' <summary>
        ''' Drug/treatment code search over ys and its newest jk price row (hys/hjk with mode "H",
        ''' the 한방 set). code gets the picked ys_code. findText is searched at once when given;
        ''' hCode, when given, keeps the list to that ys_hcode.
        ''' </summary>
        Public Sub YsSearch(ws As wsRecord, con As MySqlConnection, findText As String, hCode As String,
                            ByRef code As String, Optional mode As String = "Y")
            Dim ysTable As String = Qualified(ws, If(UCase(mode) = "H", "hys", "ys"))
            Dim jkTable As String = Qualified(ws, If(UCase(mode) = "H", "hjk", "jk"))
            Dim sql As String =
                "SELECT ys_code, jk_ycode, jk_kormyung, ys_hcode, ys_mcode" &
                " FROM " & ysTable & " JOIN " & jkTable & " j ON j.jk_code = ys_code" &
                " WHERE j.jk_ymd = (SELECT MAX(k.jk_ymd) FROM " & jkTable & " k WHERE k.jk_code = ys_code AND k.jk_ymd <= @ymd)" &
                "   AND (ys_code LIKE @find OR j.jk_ycode LIKE @find OR j.jk_kormyung LIKE @find)" &
                If(Trim(hCode & "") = "", "", " AND ys_hcode = @hcode") &
                " ORDER BY ys_code LIMIT 1000"

            code = ""
            Dim picked As List(Of DataRow) = ShowSearch(If(UCase(mode) = "H", "한방 약수가 검색", "약수가 검색"),
                                                        {"코드", "보험코드", "명칭", "항", "목"},
                                                        Function(t) Rows(con, sql, "@ymd", Today8(), "@find", LikeText(t), "@hcode", Trim(hCode & "")),
                                                        False, findText)
            If picked.Count > 0 Then code = Trim(picked(0)("ys_code") & "")
        End Sub

        ''' <summary>
        ''' Diagnosis search over the newest version of each sk code (hsk with mode "H"). A code is
        ''' found with or without its dot ("A12.3" finds A123). With MultiSelect several rows may be
        ''' picked: codes and names then come back joined by "|" in list order.
        ''' </summary>
        Public Sub SkSearch(ws As wsRecord, con As MySqlConnection, mode As String,
                            ByRef codes As String, ByRef names As String, Optional MultiSelect As Boolean = False)
            Dim skTable As String = Qualified(ws, If(UCase(mode) = "H", "hsk", "sk"))
            Dim sql As String =
                "SELECT s.sk_code, s.sk_kormyung FROM " & skTable & " s" &
                " WHERE s.sk_ymd = (SELECT MAX(t.sk_ymd) FROM " & skTable & " t WHERE t.sk_code = s.sk_code AND t.sk_ymd <= @ymd)" &
                "   AND (s.sk_code LIKE @code OR s.sk_kormyung LIKE @find)" &
                " ORDER BY s.sk_code LIMIT 1000"

            codes = ""
            names = ""
            Dim picked As List(Of DataRow) = ShowSearch(If(UCase(mode) = "H", "한방 상병 검색", "상병 검색"),
                                                        {"상병코드", "상병명"},
                                                        Function(t) NameFirstPart(Rows(con, sql, "@ymd", Today8(), "@code", LikeText(Replace(t, ".", "")), "@find", LikeText(t)), "sk_kormyung"),
                                                        MultiSelect, "")
            codes = String.Join("|", picked.Select(Function(r) Trim(r("sk_code") & "")))
            names = String.Join("|", picked.Select(Function(r) Trim(r("sk_kormyung") & "")))
        End Sub

        ''' <summary>
        ''' Pharmaceutical company (sitelist) search. code gets sl_code, gubun its sl_gubun and myung
        ''' the company name.
        ''' </summary>
        Public Sub SiteListSearch(ws As wsRecord, con As MySqlConnection, findText As String,
                                  ByRef code As String, ByRef gubun As String, ByRef myung As String)
            Dim sql As String =
                "SELECT sl_code, sl_site, sl_gubun FROM " & Qualified(ws, "sitelist") &
                " WHERE sl_code LIKE @find OR sl_site LIKE @find" &
                " ORDER BY sl_code LIMIT 1000"

            code = ""
            gubun = ""
            myung = ""
            Dim picked As List(Of DataRow) = ShowSearch("제약회사 검색", {"코드", "제약회사", "구분"},
                                                        Function(t) NameFirstPart(Rows(con, sql, "@find", LikeText(t)), "sl_site"),
                                                        False, findText)
            If picked.Count = 0 Then Exit Sub
            code = Trim(picked(0)("sl_code") & "")
            gubun = Trim(picked(0)("sl_gubun") & "")
            myung = Trim(picked(0)("sl_site") & "")
        End Sub

        ''' <summary>
        ''' Supplier (gm) search within one set: yanghan "H" (한방) or "Y". code gets gm_code and
        ''' myung the supplier name.
        ''' </summary>
        Public Sub ShowCGmSearch(ws As wsRecord, con As MySqlConnection, yanghan As String,
                                 ByRef code As String, ByRef myung As String, findText As String)
            Dim sql As String =
                "SELECT gm_code, gm_myung FROM " & Qualified(ws, "gm") &
                " WHERE gm_yanghan = @yh AND (gm_code LIKE @find OR gm_myung LIKE @find)" &
                " ORDER BY gm_code LIMIT 1000"

            code = ""
            myung = ""
            Dim picked As List(Of DataRow) = ShowSearch("거래처 검색", {"코드", "거래처"},
                                                        Function(t) Rows(con, sql, "@yh", yanghan, "@find", LikeText(t)),
                                                        False, findText)
            If picked.Count = 0 Then Exit Sub
            code = Trim(picked(0)("gm_code") & "")
            myung = Trim(picked(0)("gm_myung") & "")
        End Sub

        ''' <summary>
        ''' Patient search over wj by chart number, name or telephone. value comes in as the text to
        ''' search at once and goes back as the chart padded to 8 characters, ", " and the name, so
        ''' callers read Mid(value, 1, 8) and Mid(value, 11). kind names the search in the title.
        ''' </summary>
        Public Sub InjukSearch(ws As wsRecord, con As MySqlConnection, kind As String, ByRef value As String)
            Dim sql As String =
                "SELECT wj_chart, wj_suname, wj_birthday, wj_tel, wj_hptel FROM " & Qualified(ws, "wj") &
                " WHERE wj_chart LIKE @find OR wj_suname LIKE @find OR wj_tel LIKE @find OR wj_hptel LIKE @find" &
                " ORDER BY wj_chart LIMIT 1000"

            Dim findText As String = value
            value = ""
            Dim picked As List(Of DataRow) = ShowSearch("환자 검색 [" & kind & "]", {"차트번호", "수진자명", "생년월일", "전화", "휴대폰"},
                                                        Function(t) Rows(con, sql, "@find", LikeText(t)),
                                                        False, findText)
            If picked.Count = 0 Then Exit Sub
            value = Trim(picked(0)("wj_chart") & "").PadRight(8) & ", " & Trim(picked(0)("wj_suname") & "")
        End Sub

        Private Shared Function ShowSearch(title As String, headers() As String, query As Func(Of String, DataTable),
                                           multiSelect As Boolean, findText As String) As List(Of DataRow)
            Using f As New frmSeek(title, headers, query, multiSelect, findText)
                If f.ShowDialog(Form.ActiveForm) = DialogResult.OK Then Return f.Picked
            End Using
            Return New List(Of DataRow)
        End Function

        ''' <summary>"db.table" in the site's main database; the bare name when DBDir is blank.</summary>
        Private Shared Function Qualified(ws As wsRecord, table As String) As String
            Dim db As String = Trim(ws.DBDir & "")
            Return If(db = "", table, "`" & db & "`." & table)
        End Function

        Private Shared Function Today8() As String
            Return Date.Today.ToString("yyyyMMdd")
        End Function

        Private Shared Function LikeText(text As String) As String
            Return "%" & Trim(text & "") & "%"
        End Function

        ''' <summary>Runs a SELECT with @name/value pairs as parameters.</summary>
        Private Shared Function Rows(con As MySqlConnection, sql As String, ParamArray nameValues() As Object) As DataTable
            Dim dt As New DataTable
            Using cmd As New MySqlCommand(sql, con)
                For i As Integer = 0 To nameValues.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(CStr(nameValues(i)), nameValues(i + 1))
                Next
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>Master names hold several parts; the list shows and returns the first (GetStr).</summary>
        Private Shared Function NameFirstPart(dt As DataTable, column As String) As DataTable
            For Each row As DataRow In dt.Rows
                row(column) = GetStr(Trim(row(column) & ""), 0)
            Next
            Return dt
        End Function

    End Class

End Namespace
