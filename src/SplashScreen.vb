Imports System.IO
Public NotInheritable Class SplashScreen

    ''' <summary>
    ''' Load runs once per form, so the Version text can serve as its own format string here.
    ''' Version 6.3 would show as "Version 6.03" because of the {1:00} pattern.
    ''' </summary>
    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up the dialog text at runtime according to the application's assembly information.  

        'Application title
        If My.Application.Info.Title <> "" Then
            ' vbCrLf puts the product name on a second line below the title.
            ApplicationTitle.Text = My.Application.Info.Title & vbCrLf & My.Application.Info.ProductName
        Else
            'If the application title is missing, use the application name, without the extension
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        'Format the version information using the text set into the Version control at design time as the
        '  formatting string.  This allows for effective localization if desired.

        Version.Text = System.String.Format(Version.Text, _
                                            My.Application.Info.Version.Major, _
                                            My.Application.Info.Version.Minor)


        Copyright.Text = My.Application.Info.Copyright

        '
        ' Ensure that the application path always ends with a backslash

        If Strings.Right(System.Windows.Forms.Application.StartupPath, 1) = "\" Then
            ' A root folder such as "C:\" already ends with a backslash, so adding another would
            ' give "C:\\".
            sWorkPath = System.Windows.Forms.Application.StartupPath
        Else
            sWorkPath = System.Windows.Forms.Application.StartupPath & "\"
        End If

    End Sub

    Private Sub Timer_Splash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Splash.Tick

        ' Stop the timer as soon as possible
        Timer_Splash.Enabled = False
        ' The timer starts enabled at 3500 ms, so this runs about 3.5 seconds after the splash is
        ' created, and only once.
        Form_Main.Show()

        ' Unload the splash screen
        Me.Close()

    End Sub

End Class
