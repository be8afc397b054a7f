' Groups the daily report's figures into value-type structures, with one record type for the
' collected data and one for printing. Each record's array fields stay Nothing until its
' Initialize is called, so Initialize must run before any element is read or written. The print
' record carries the same summary arrays as the data record, plus previous-month and page-number
' fields. It also has larger pump arrays.
Imports cspModels.clsModels
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports FarPoint.Win.Spread
Imports cspModels
Imports GrapeCity.Documents.Excel
Imports cspCSecurities
Imports cspModels.commonExcel
Imports cspCValue
Imports cspCControls

Namespace lanraLio
    Partial Public Class frmStatDailyReport
        Inherits System.Windows.Forms.Form

        Partial Private Structure misuSummaryRecord

            ''' <summary>
            ''' Zeroes the four counters so a reused record starts a fresh accumulation.
            ''' </summary>
            Public Sub Initialize()
                prevMisuKumak = 0
                misuKumak = 0
                misuSunapKumak = 0
                custMisuKumak = 0
            End Sub
        End Structure

        Private Structure inCountRecord
            Public inCode As String
            Public inName As String
            Public inCount() As Double
            Public bedCount As Double
            Public bedWorkPer As Double

            ''' <summary>
            ''' ReDim inCount(7) gives eight slots, indexes 0 to 7, all starting at zero.
            ''' </summary>
            Public Sub Initialize()
                inCode = ""
                inName = ""
                ReDim inCount(7)
                bedCount = 0
                bedWorkPer = 0
            End Sub
        End Structure

        Private Structure statDailyReportRecord
            Public Saup As String '취급소구분
            Public Ymd As String '설비년월
            Public osR() As outSummaryRecord '발생량 stat_out_summary_col.vb
            Public isR() As inSummaryRecord '유입량 집계용 stat_in_summary_col.vb
            Public ssR() As sunapSummaryRecord '수납량 집계용 stat_sunap_summary_col.vb
            Public msR() As misuSummaryRecord '미수량
            Public wcR() As inCountRecord '작업중펌프
            Public dcR() As inCountRecord '대기중펌프

            Public Sub Initialize()
                Saup = ""
                Ymd = ""
                ' VB's ReDim takes an upper bound, so osR(2) gives three elements (0 to 2),
                ' ssR(10) gives eleven and msR(3) gives four.
                ReDim osR(2) : Dim i As Integer
                ReDim isR(2)
                ReDim ssR(10)
                ReDim msR(3) '합계 전월미수 포함(내수)
                ' The pump arrays get one slot each, and that element is not initialized here, so
                ' its strings and inCount stay Nothing until Initialize is called on it.
                ReDim wcR(0)
                ReDim dcR(0)
                ' The loop bounds must match the ReDim bounds above, or elements are left without
                ' their Initialize call.
                For i = 0 To 2
                    osR(i).Initialize()
                    isR(i).Initialize()
                Next i
                For i = 0 To 10
                    ssR(i).Initialize()
                Next i
                For i = 0 To 3
                    msR(i).Initialize()
                Next i
            End Sub

        End Structure

        Private Structure statDailyReportPrintRecord
            Public Saup As String    '취급소구분
            Public Ymd As String    '설비년월
            Public Pymd As String    '이전달
            Public Pages As Integer '인쇄를 위한 총 페이지수
            Public Page As Integer  '인쇄를 위한 각 페이지별 페이지번호
            Public osR() As outSummaryRecord
            Public isR() As inSummaryRecord
            Public ssR() As sunapSummaryRecord
            Public msR() As misuSummaryRecord
            Public wcR() As inCountRecord   '작업중펌프
            Public dcR() As inCountRecord   '대기중펌프

            Public Sub Initialize()
                Saup = ""
                Ymd = ""
                Pymd = ""
                Pages = 0
                Page = 0
                ReDim osR(2) : Dim i As Integer
                ReDim isR(2)
                ReDim ssR(10)
                ReDim msR(3) '합계 전월미수 포함(내수)
                ' These arrays give thirteen working and twenty-one waiting pump slots. As in the
                ' data record, their elements are not initialized by this method.
                ReDim wcR(12)   '작업중펌프
                ReDim dcR(20)   '대기중펌프

                For i = 0 To 2
                    osR(i).Initialize()
                    isR(i).Initialize()
                Next i
                For i = 0 To 10
                    ssR(i).Initialize()
                Next i
                For i = 0 To 3
                    msR(i).Initialize()
                Next i
            End Sub
        End Structure

    End Class
End Namespace
