' Manages groups in the favorit table, each a header code (Code, Myung) with member rows (Code1,
' Myung1); rows are soft-deleted by setting fv_dc to '1'. FavoritRepository builds escaped MySQL
' statements limited to fv_gubun '1' and one saup value, and runs them over the shared myCon
' connection. FavoritPresenter hooks the view's events in its constructor and fills the main sheet
' with the distinct groups. A code search loads that group's rows into the sub sheet, and a save
' writes the sub sheet back one row at a time. After a save, delete or saup change, the presenter
' clears the inputs and reloads the group list.
Imports System
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup

Namespace lanraLio
Public Class FavoritRepository
    Private ReadOnly gubun As String = "1"
    Private ReadOnly saup As String
    Public Sub New(ByVal saup As String)
        Me.saup = saup
    End Sub

    ''' <summary>
    ''' Escapes quotes and backslashes for use inside single-quoted literals. Nothing becomes an
    ''' empty string, so a null code matches only rows whose column is empty.
    ''' </summary>
    Private Shared Function Esc(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' REPLACE first removes any existing row that collides on a unique key, so saving the same
    ''' pair again overwrites it, including fv_dc. fv_dcuser, fv_dcdate and the etc columns are
    ''' always written blank, and fv_indate is set to the current time as yyyyMMddHHmmss.
    ''' </summary>
    Public Sub Save(ByVal fv As FavoritModel)
        Dim sql As String = String.Format("
REPLACE INTO favorit( 
  fv_gubun, fv_saup, fv_code, fv_myung, fv_code1, fv_myung1, 
  fv_dc, fv_user, fv_dcuser, fv_indate, fv_dcdate, fv_etc1, 
  fv_etc2, fv_etc3, fv_etc4, fv_etc5
) VALUES (
  '{0}', '{1}', '{2}', '{3}', '{4}', '{5}', 
  '{6}', '{7}', '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '',
  '','','',''
)", gubun, Esc(saup), Esc(fv.Code), Esc(fv.Myung), Esc(fv.Code1), Esc(fv.Myung1), Esc(fv.Dc), Esc(fv.User))

        My_EXECUTE(myCon, sql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Returns each distinct live (fv_code, fv_myung) pair, so a code stored with two different
    ''' fv_myung values appears twice.
    ''' </summary>
    Public Function GetAllGroups() As List(Of FavoritModel)
        Dim sql As String = String.Format("
SELECT DISTINCT fv_code, fv_myung FROM favorit 
WHERE fv_gubun = '{0}' 
AND fv_saup ='{1}' 
AND fv_dc <> '1' 
ORDER BY fv_code, fv_myung ", gubun, Esc(saup))

        ' The reader is disposed when the Using block exits, including on the Return inside it.
        Using dr As MySqlDataReader = MyReader(myCon, sql, WSREC.DBDir)
            Dim list As New List(Of FavoritModel)
            While (dr.Read())
                list.Add(New FavoritModel(dr))
            End While

            Return list
        End Using
    End Function

    Public Function GetListByCode(ByVal code As String) As List(Of FavoritModel)
        Dim sql As String = String.Format("
SELECT fv_code, fv_myung,  fv_code1, fv_myung1 FROM favorit 
WHERE fv_gubun = '{0}' 
AND fv_saup = '{1}' 
AND fv_code = '{2}' 
AND fv_dc <> '1' 
ORDER BY fv_code, fv_myung ", gubun, Esc(saup), Esc(code))

        Using dr As MySqlDataReader = MyReader(myCon, sql, WSREC.DBDir)
            Dim list As New List(Of FavoritModel)
            While (dr.Read())
                list.Add(New FavoritModel(dr))
            End While

            Return list
        End Using
    End Function

    ''' <summary>
    ''' Soft delete: every row of the group is marked fv_dc '1' rather than removed, which hides it
    ''' from all the reads here because they filter on fv_dc &lt;&gt; '1'.
    ''' </summary>
    Public Sub Delete(ByVal code As String)
        Dim sql As String = String.Format("
UPDATE favorit SET fv_dc = '1' 
WHERE fv_gubun = '{0}' 
AND fv_saup ='{1}' 
AND fv_code = '{2}' ", gubun, Esc(saup), Esc(code))

        My_EXECUTE(myCon, sql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Returns the trimmed fv_myung of the first matching live row, or an empty string when no row
    ''' matches. A null value also becomes empty through the &amp; "" concatenation.
    ''' </summary>
    Friend Function GetMyung(ByVal code As String) As String
        Dim sql As String = String.Format("
SELECT fv_myung FROM favorit
WHERE fv_gubun = '{0}' 
AND fv_saup = '{1}' 
AND fv_code = '{2}' 
AND fv_dc <> '1' ", gubun, Esc(saup), Esc(code))

        Using dr As MySqlDataReader = MyReader(myCon, sql, WSREC.DBDir)
            If dr.Read() Then
                Return Trim(dr("fv_myung") & "")
            Else
                Return ""
            End If
        End Using
    End Function
End Class

Public Class FavoritPresenter
    Private ReadOnly _view As IFavorit
    Private ReadOnly mUsrR As clsVarSetup.userRecord

    Private ReadOnly Property YjTable() As String
        Get
            Return If(_view.Hanbang, "hyj", "yj")
        End Get
    End Property

    Private ReadOnly Property Sv() As FarPoint.Win.Spread.SheetView
        Get
            Return _view.MainSheet
        End Get
    End Property

    Private ReadOnly Property SvSub() As FarPoint.Win.Spread.SheetView
        Get
            Return _view.SvSub
        End Get
    End Property

    ''' <summary>
    ''' A new repository is built on each access so that it always uses the view's current Saup;
    ''' OnSave therefore creates one per saved row.
    ''' </summary>
    Private ReadOnly Property FvRepository() As FavoritRepository
        Get
            Return New FavoritRepository(_view.Saup)
        End Get
    End Property

    Private Sub DisplayList()
        Dim fvList As List(Of FavoritModel) = FvRepository.GetAllGroups

        'CLear 
        Sv.RowCount = 0

        ' Resetting to 0 first drops the old rows and their values before the new count is
        ' applied.
        Sv.RowCount = fvList.Count
        Dim row As Integer
        For Each fv As FavoritModel In fvList
            CellX(Sv, row, "코드").Value = fv.Code
            CellX(Sv, row, "명칭").Value = fv.Myung
            row += 1
        Next
    End Sub

    Private Sub AddEvents()
        AddHandler _view.OnYsSearched, AddressOf Me.OnYsSearched
        AddHandler _view.OnYsSearchEntered, AddressOf Me.OnYsSearchEntered

        AddHandler _view.OnSave, AddressOf Me.OnSave
        AddHandler _view.OnDelete, AddressOf Me.OnDelete

        AddHandler _view.OnCancel, AddressOf Me.OnCancel
        AddHandler _view.OnCodeSearched, AddressOf Me.OnCodeSearched

        'Saup
        AddHandler _view.OnSaupChanged, AddressOf OnSaupChanged
    End Sub

    Private Sub OnSaupChanged()
        Clear()
        DisplayList()
    End Sub

    ''' <summary>
    ''' Builds one model per sub-sheet row, each carrying the header Code and Myung from the view
    ''' and the current user's ID. Rows with a blank item code are skipped. For example, three rows
    ''' where row 1 has no code and row 2 is hidden give two models, with Dc "0" and "1".
    ''' </summary>
    Private Function GetModelsFormSvSub() As List(Of FavoritModel)
        Dim list As New List(Of FavoritModel)

        Dim i As Integer
        For i = 0 To SvSub.RowCount - 1
            Dim fv As New FavoritModel With {
                .Code = _view.Code,
                .Myung = _view.Myung,
                .Code1 = Trim(CellX(SvSub, i, "약품코드").Value),
                .Myung1 = Trim(CellX(SvSub, i, "약품명칭").Value),
                .User = mUsrR.ID
            }
            If fv.Code1 = "" Then Continue For

            ' A hidden row is kept with Dc "1", so Save writes it back as deleted instead of
            ' dropping it.
            fv.Dc = If(SvSub.Rows(i).Visible, "0", "1")

            list.Add(fv)
        Next

        Return list
    End Function

    ''' <summary>
    ''' When the sub sheet has no usable rows, nothing is saved and the screen is left as it is.
    ''' </summary>
    Private Sub OnSave()
        Dim FvList As List(Of FavoritModel) = GetModelsFormSvSub()
        If FvList.Count = 0 Then Exit Sub

        For Each fv As FavoritModel In FvList
            FvRepository.Save(fv)
        Next

        Msg("저장되었습니다.", MessageBoxButtons.OK, 1, "")
        Clear()
        DisplayList()
    End Sub

    Private Sub OnCodeSearched()
        ' An unknown code leaves Myung empty and the sub sheet with zero rows.
        _view.Myung = FvRepository.GetMyung(_view.Code)
        OnDisplaySubList()
    End Sub

    Private Sub OnDisplaySubList()
        Dim list As List(Of FavoritModel) = FvRepository.GetListByCode(_view.Code)

        'Sub Clear 
        SvSub.RowCount = 0

        SvSub.RowCount = list.Count
        If list.Count = 0 Then Exit Sub

        Dim row As Integer
        For Each fv As FavoritModel In list
            CellX(SvSub, row, "약품코드").Value = fv.Code1
            CellX(SvSub, row, "약품명칭").Value = fv.Myung1
            row += 1
        Next
    End Sub

    Private Sub OnCancel()
        Clear()
    End Sub

    Private Sub OnDelete()
        ' Deletes by the view's current Code; with an empty code, the rows whose fv_code is empty
        ' are the ones marked.
        FvRepository.Delete(_view.Code)

        Clear()
        DisplayList()
    End Sub

    Private Sub OnYsSearchEntered()
        InputResult(_view.YsCode)
    End Sub

    Private Sub OnYsSearched()
        ' Loads the seek component by name and calls YsSearch late-bound. The chosen code is
        ' expected back in ysCode, and if it is still empty, InputResult does nothing.
        Dim o As Object = DllRef("cspSeek.dll", "clsSeek")
        Dim ysCode As String = Nothing
        o.YsSearch(WSREC, myCon, "", "", ysCode, If(_view.Hanbang, "H", "Y"))
        InputResult(ysCode)
    End Sub

    ''' <summary>
    ''' The code is normalized with NumFormat before InputYs adds it to the sub sheet from YjTable.
    ''' On failure the search box is cleared and refocused for another try.
    ''' </summary>
    Private Sub InputResult(ByVal ysCode As String)
        If String.IsNullOrWhiteSpace(ysCode) Then Exit Sub

        ysCode = modCommon.NumFormat(ysCode)
        If InputYs(ysCode, _view.SvSub, YjTable, False) = False Then
            _view.YsCode = Nothing
            _view.FocusYsCode()
        End If
    End Sub

    ''' <summary>
    ''' Clears the header fields and the sub sheet but not the main list, so callers that change
    ''' data call DisplayList afterwards.
    ''' </summary>
    Private Sub Clear()
        _view.Code = Nothing
        _view.Myung = Nothing
        _view.YsCode = Nothing

        SvSub.RowCount = 0

    End Sub

    ''' <summary>
    ''' Events are wired before the first DisplayList, so the view must already expose Saup and its
    ''' sheets when the presenter is built.
    ''' </summary>
    Public Sub New(ByVal view As IFavorit, ByVal mUsrR As clsVarSetup.userRecord)
        _view = view
        Me.mUsrR = mUsrR

        AddEvents()

        DisplayList()
    End Sub
End Class
End Namespace
