' A dialog whose three buttons set Buttonindex (mPrint 0, jPrint 1, Cancel 2) and then close it;
' closing also disposes the form.
Namespace lanraLio
Public Class printMsg

    ''' <summary>
    ''' Starts at 2, so closing without a button reads as Cancel.
    ''' </summary>
    Friend Buttonindex As Integer = 2
    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles jPrint.Click, mPrint.Click, Cancel.Click
        Dim strName As Object = sender.Name
        If strName = mPrint.Name Then
            Buttonindex = 0
        ElseIf strName = jPrint.Name Then
            Buttonindex = 1
        ElseIf strName = Cancel.Name Then
            Buttonindex = 2
        End If
        Me.Close()
    End Sub
    Private Sub prinMsg_FormClosed(sender As Object, e As Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Public Sub New()
        InitializeComponent()
        '이 호출은 디자이너에 필요합니다.

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
    End Sub
End Class
End Namespace
