' Holds one favorit table row as string properties. It can be built empty and filled by hand, or
' built from an open data reader through DataReaderEx.SetProperties. The repository and presenter
' pass these objects between queries and the sheet grids.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports ConvenientLib.Common.Sqls

Namespace lanraLio
Public Class FavoritModel
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The reader must already be on a row, as the repository's loops ensure by calling Read first.
    ''' </summary>
    Public Sub New(ByVal dr As IDataReader)
        DataReaderEx.SetProperties(Me, dr)
    End Sub

    Public Property Gubun As String
    Public Property Saup As String
    Public Property Code As String
    Public Property Myung As String
    Public Property Code1 As String
    Public Property Myung1 As String
    Public Property Dc As String
    Public Property User As String
    Public Property Dcuser As String
    Public Property Indate As String
    Public Property Dcdate As String
    Public Property Etc1 As String
    Public Property Etc2 As String
    Public Property Etc3 As String
    Public Property Etc4 As String
    Public Property Etc5 As String
End Class
End Namespace
