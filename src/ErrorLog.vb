''' <summary>
''' Appends exception details to a per-day log file in an ErrorLog folder beside the executing
''' assembly. The folder path is computed once when the type initializes, a shared lock keeps
''' concurrent entries from interleaving, and any failure while logging is swallowed.
''' </summary>
Public Class ErrorLog
    Private Shared locker As New Object
    Private Shared startuppath As String = AssemblyPath()

    Public Shared Sub WriteLog(ByVal ex As Exception)
        Try
            SyncLock locker
                Dim dirp As String = startuppath + "ErrorLog"
                If Not System.IO.Directory.Exists(dirp) Then
                    System.IO.Directory.CreateDirectory(dirp)
                End If
                ' Date-stamped name gives one file per day, opened in append mode with UTF-16
                ' encoding.
                dirp = dirp + "/ErrLog_" + DateTime.Now.ToString("yyyyMMdd") + ".log"
                Using sw = New System.IO.StreamWriter(dirp, True, System.Text.Encoding.Unicode)
                    sw.WriteLine("*****************************************【" + Date.Now.ToLongTimeString() + "】*****************************************")
                    ' A Nothing exception still writes the timestamp header and blank line.
                    If Not ex Is Nothing Then
                        sw.WriteLine("【   Type   】" + ex.GetType().ToString())
                        sw.WriteLine("【TargetSite】" + If(ex.TargetSite Is Nothing, "", ex.TargetSite.ToString()))
                        sw.WriteLine("【  Message 】" + ex.Message)
                        sw.WriteLine("【  Source  】" + ex.Source)
                        sw.WriteLine("【StackTrace】" + ex.StackTrace)
                    End If
                    sw.WriteLine()
                End Using
            End SyncLock
        Catch
        End Try
    End Sub

    Private Shared Function AssemblyPath() As String
        Dim str As String = System.Reflection.Assembly.GetExecutingAssembly().CodeBase
        str = New Uri(str).LocalPath.Replace("\", "/")
        Dim s() As String = Split(str, "/")
        AssemblyPath = ""
        ' Stopping at Length - 2 drops the file name and keeps the trailing slash, e.g.
        ' "C:/app/bin/x.dll" yields "C:/app/bin/".
        For i = 0 To s.Length - 2
            AssemblyPath = AssemblyPath + s(i) + "/"
        Next
    End Function

End Class
