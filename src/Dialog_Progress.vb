''' <summary>
''' Shown modeless during a search, a refresh, an upload or a download. The caller sets the text
''' and the bar, and reads bCanceled between its steps.
''' </summary>
Public Class Dialog_Progress

    Public bCanceled As Boolean

    Private Sub Dialog_Progress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bCanceled = False
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        bCanceled = True
    End Sub

End Class
