Imports System.Threading

' Runs every test on one thread with a message loop, as the program runs, and answers the
' modal dialogs and message boxes that the program's code opens.
Friend Module UI

    Private ReadOnly Ready As New ManualResetEvent(False)
    Private Invoker As Control
    ' Each answer is a test of the window and the action taken on it
    Private ReadOnly Steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents Ticker As Windows.Forms.Timer
    ' Captions of the message boxes answered, in order
    Public ReadOnly Captions As New List(Of String)
    ' The first failure inside an answer to a window
    Private AnswerFailure As Exception
    ' The window that the next answer fits, and since when it has been active
    Private Waiting As Form, WaitingSince As Date

    Sub Run(ByVal body As Action)
        SyncLock Ready
            If Invoker Is Nothing Then
                Dim t As New Thread(AddressOf Loop_)
                t.IsBackground = True
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                Ready.WaitOne()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Invoker.Invoke(New Action(Sub()
                                      Steps.Clear()
                                      Captions.Clear()
                                      AnswerFailure = Nothing
                                      Try
                                          body()
                                          If AnswerFailure IsNot Nothing Then Throw AnswerFailure
                                          Assert.True(Steps.Count = 0, "a dialog the test expected did not open")
                                          Assert.DoesNotContain("Error", Captions)
                                      Catch ex As Exception
                                          failure = If(AnswerFailure, ex)
                                      End Try
                                  End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Loop_()
        Invoker = New Control()
        Invoker.CreateControl()
        Ticker = New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
        Ready.Set()
        Application.Run()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            ' A failure that no test expects is answered too, and fails the test
            If f.Visible AndAlso f.Text = "Error" AndAlso (Steps.Count = 0 OrElse Not Steps.Peek().Key(f)) Then
                Steps.Enqueue(Click("OK"))
                For i = 1 To Steps.Count - 1
                    Steps.Enqueue(Steps.Dequeue())
                Next
            End If
            ' A window is answered once it has been shown for a while: the program sets some
            ' up when they are activated
            If Steps.Count > 0 AndAlso f.Visible AndAlso Steps.Peek().Key(f) Then
                If Waiting IsNot f Then
                    Waiting = f
                    WaitingSince = Now
                End If
                If Now < WaitingSince.AddMilliseconds(200) Then Exit For
                Waiting = Nothing
                ' Posted, not called: the action may open the next modal window, which this
                ' timer answers in turn once its tick has returned. A failed action closes its
                ' window, so that the program's code goes on and the test fails.
                Dim act = Steps.Dequeue().Value
                Invoker.BeginInvoke(New Action(Sub()
                                                   Try
                                                       act(f)
                                                   Catch ex As Exception
                                                       If AnswerFailure Is Nothing Then AnswerFailure = ex
                                                       f.DialogResult = DialogResult.Cancel
                                                       f.Close()
                                                   End Try
                                               End Sub))
                Exit For
            End If
        Next
    End Sub

    ' The next modal windows, answered in this order
    Sub Answer(ParamArray answers() As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        For Each a In answers
            Steps.Enqueue(a)
        Next
    End Sub

    ' A message box, answered with the button of this text; with the pointer where the window
    ' manager must see a person's click
    Function Click(ByVal text As String, Optional ByVal pointer As Boolean = False) As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))
        Dim button = Function(f As Form) Buttons(f).FirstOrDefault(Function(x) x.Text.Replace("&", "") = text)
        Return New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType().FullName.Contains("MessageBox") AndAlso button(f) IsNot Nothing,
            Sub(f)
                Captions.Add(f.Text)
                If pointer Then PointerClick(button(f)) Else button(f).PerformClick()
            End Sub)
    End Function

    ' Clicks a control with the X pointer (xdotool), as a person does
    Sub PointerClick(ByVal c As Control)
        Dim p = c.PointToScreen(New Drawing.Point(c.Width \ 2, c.Height \ 2))
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1")
    End Sub

    ' A form of type T, handed to the action
    Function [On](Of T As Form)(ByVal action As Action(Of T)) As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))
        Return New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) action(CType(f, T)))
    End Function

    ' Calls a handler of the program that no control of the test can reach
    Sub Handler(ByVal target As Object, ByVal name As String, ParamArray args() As Object)
        target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(target, args)
    End Sub

    ' A file chosen in a file dialog: its FileOk event, as the dialog raises it
    Sub FileOk(ByVal dialog As FileDialog, ByVal name As String)
        dialog.FileName = name
        Handler(dialog, "OnFileOk", New ComponentModel.CancelEventArgs())
    End Sub

    ' Types into a number box as a person does: its edit box's text changes, and the box takes
    ' it into Value as it sees fit
    Sub Type(ByVal box As NumericUpDown, ByVal text As Object)
        box.Controls.OfType(Of TextBox)().First().Text = CStr(text)
    End Sub

    Private Function Buttons(ByVal c As Control) As IEnumerable(Of Button)
        Return c.Controls.OfType(Of Button)().Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Buttons(x)))
    End Function

    ' Keeps the windows working while a test waits
    Sub Wait(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    ' The main window as the program shows it
    Function Main() As Form_Main
        Dim f As Form_Main = Global.DORLALIN.My.MyProject.Forms.Form_Main
        sWorkPath = IO.Path.GetDirectoryName(GetType(UI).Assembly.Location) & "/"
        If Not f.Visible Then f.Show()
        Return f
    End Function

End Module

' Every test class belongs to this one collection, so that the tests run one at a time; after
' the last one the windows are closed and the message loop ends.
<CollectionDefinition("UI")>
Public Class UICollection
    Implements ICollectionFixture(Of UIShutdown)
End Class

Public Class UIShutdown
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                       f.Dispose()
                   Next
                   Application.ExitThread()
               End Sub)
    End Sub
End Class
