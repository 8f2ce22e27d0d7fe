''' <summary>
''' Shown modeless during a search, a refresh, an upload or a download. The caller sets the text
''' and the bar, and reads bCanceled between its steps.
''' </summary>
Public Class Dialog_Progress

    Public bCanceled As Boolean

    Private Sub Dialog_Progress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bCanceled = False
    End Sub

    ''' <summary>
    ''' Mono ignores a Close while a modal dialog other than this window is active, as the upload
    ''' and download dialogs are: the window would stay open, and the next Show would reuse it
    ''' with bCanceled as it was. It is put away all the same.
    ''' </summary>
    Public Shadows Sub Close()
        MyBase.Close()
        If Not IsDisposed Then Dispose()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        bCanceled = True
    End Sub

End Class
