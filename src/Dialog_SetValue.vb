''' <summary>
''' A modal editor for the drive parameter focused in the main form's parameter list. Load sets the
''' online or offline lock and clears the once-only flag. The first Activated or Shown then fills M
''' and P from the list row and fills the text boxes and title. Min and max come from the parameter
''' table, from another parameter's live value, or, for M=6 with P=8 or 9, from the partner
''' parameter. OK checks the entry's characters and range, reformats it with GetShowStr, updates the
''' list row and writes it to the drive.
''' </summary>
Public Class Dialog_SetValue
    ''' <summary>
    ''' Cleared by each Load and set by the first Activated or Shown, so the drive reads and text
    ''' box fills happen once per showing.
    ''' </summary>
    Dim isnotFirst As Boolean
    Private Sub Dialog_SetValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            isnotFirst = False
            ' Offline, the value box is locked and OK is disabled. Exit Sub skips the online
            ' settings below; Activated sets the same lock again.
            If IsOffline Then
                Me.TextBox_CurrentValue.ReadOnly = True

                Me.OK_Button.Enabled = False

                Exit Sub
            End If

            Me.TextBox_CurrentValue.ReadOnly = False

            Me.OK_Button.Enabled = True

        Catch ee As Exception
            MessageBox.Show(Me, ee.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ee)
        End Try
    End Sub

    ''' <summary>
    ''' Group and index of the edited parameter. Activated fills them, and OK_Button_Click and
    ''' GetShowStr index CurrentDrive.Para with them.
    ''' </summary>
    Private M As Short, P As Short
    Private Sub Dialog_SetValue_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
        Try
            ' Activated fires every time the dialog regains focus. This flag makes the setup below
            ' run only once, so switching windows does not re-read the drive or overwrite what the
            ' user has typed. Load resets it. Mono drops the dialog's deactivation while a failure
            ' box from OK is open, so the next showing raises no Activated; Shown comes with each.
            If isnotFirst Then Exit Sub
            isnotFirst = True

            Dim MinMax As Integer

            ' Fills M and P from the focused row's text. If no row is focused, the exception is
            ' caught below, shown and logged, and none of the boxes are filled.
            DropGroupIndex(Trim(Form_Main.ListView_Parameters.FocusedItem.Text), M, P)

            GroupBox_SetValue.Text = CurrentDrive.Para(M, P).ParaName
            Label_Desc.Text = CurrentDrive.Para(M, P).Desc

            Me.TextBox_CurrentValue.Text = CurrentDrive.Para(M, P).MemoryValue
            Me.TextBox_DefaultValue.Text = CurrentDrive.Para(M, P).DefaultValue

            Label_Common.Text = CurrentDrive.Para(M, P).Common & vbCrLf & vbCrLf

            ' The box is checked exactly when WriteToRAM is False; OK stores the inverse back, so
            ' the choice carries over to the next showing.
            Me.CheckBox_EEPROM.Checked = WriteToRAM = False

            If Not IsOffline Then

                Me.OK_Button.Enabled = True
                ' CanWrite 2 locks the value for good and 1 locks it only while the drive runs. OK
                ' stays enabled in both cases, but for 2 no write is made.
                If CurrentDrive.Para(M, P).CanWrite = 2 Then

                    Me.Text = "Read-Only"
                    TextBox_CurrentValue.ReadOnly = True

                ElseIf CurrentDrive.Para(M, P).CanWrite = 1 And CurrentDrive.isRunning Then

                    TextBox_CurrentValue.ReadOnly = True

                    Me.Text = "No editor when running"

                Else

                    Me.Text = "Edit Parameter【Online】"
                    TextBox_CurrentValue.ReadOnly = False

                    TextBox_CurrentValue.Focus()
                    TextBox_CurrentValue.SelectAll()

                End If
            Else


                Me.Text = "View Parameter Detail Information in 【Offline】state"
                TextBox_CurrentValue.ReadOnly = True

                OK_Button.Enabled = False
            End If
            Dim gg As Short, ii As Short

            ' A bound whose text starts with "P" names another parameter, and that parameter's
            ' current value read from the drive becomes the bound.
            If Strings.Left(Trim(CurrentDrive.Para(M, P).Min), 1) = "P" Then

                DropGroupIndex(Trim(CurrentDrive.Para(M, P).Min), gg, ii)
                ' The group is offset by 240 for the read, the same row form used by the fixed
                ' reads for group 6 below.
                MinMax = ReadDriveFunc(CurrentDrive.Address, gg + 240, ii)

                ' Only results up to 65535 are used as a value. Any larger result leaves the box
                ' with its earlier text; OK treats results above 65535 as codes for InfoTip.
                If MinMax <= 65535 Then
                    TextBox_Min.Text = GenValue(gg, ii, MinMax)
                End If
            Else
                TextBox_Min.Text = CurrentDrive.Para(M, P).Min
            End If

            If Strings.Left(Trim(CurrentDrive.Para(M, P).Max), 1) = "P" Then
                DropGroupIndex(Trim(CurrentDrive.Para(M, P).Max), gg, ii)
                MinMax = ReadDriveFunc(CurrentDrive.Address, gg + 240, ii)

                If MinMax <= 65535 Then
                    TextBox_Max.Text = GenValue(gg, ii, MinMax)
                End If
            Else
                ' For group 6, indexes 8 and 9 have a max of 1000 minus the other one's current
                ' value. For example, if row 246 index 9 reads 300, index 8 gets a max of GenValue
                ' of 700.
                If M = 6 And P = 8 Then
                    MinMax = ReadDriveFunc(CurrentDrive.Address, 246, 9)
                    If MinMax <= 65535 Then
                        TextBox_Max.Text = GenValue(6, 8, 1000 - MinMax)
                    End If
                ElseIf M = 6 And P = 9 Then
                    MinMax = ReadDriveFunc(CurrentDrive.Address, 246, 8)
                    If MinMax <= 65535 Then
                        TextBox_Max.Text = GenValue(6, 8, 1000 - MinMax)
                    End If
                Else
                    TextBox_Max.Text = CurrentDrive.Para(M, P).Max
                End If
            End If
        Catch ee As Exception
            MessageBox.Show(Me, ee.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ee)
        End Try
    End Sub
    Private mMax As Double, mMin As Double, Unitage As Single

    Private newVal As Double

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim ch As String
        Dim v As String
        Dim k As Short, nn As Integer
        Try
            Select Case CurrentDrive.Para(M, P).Style
                Case 0
                    ' Style 0 accepts digits, point, comma and minus, in any order and count. An
                    ' empty entry skips the loop.
                    For k = 1 To Len(TextBox_CurrentValue.Text)
                        ch = Mid(TextBox_CurrentValue.Text, k, 1)
                        If (Asc(ch) > Asc("9") Or Asc(ch) < Asc("0")) And ch <> "." And ch <> "," And ch <> "-" Then
                            MessageBox.Show("You should enter point,minus or arabic numerals 0～9!", "Invalid Character", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            TextBox_CurrentValue.Focus()
                            TextBox_CurrentValue.SelectAll()
                            Exit Sub
                        End If
                    Next k
                Case 1
                    For k = 1 To Len(TextBox_CurrentValue.Text)
                        ch = Mid(TextBox_CurrentValue.Text, k, 1)
                        ' Style 1 accepts only hex digits in either case, so a "&H" prefix or
                        ' spaces are rejected.
                        If (Asc(ch) <= Asc("9") And Asc(ch) >= Asc("0")) Or (Asc(ch) <= Asc("F") And Asc(ch) >= Asc("A")) Or (Asc(ch) <= Asc("f") And Asc(ch) >= Asc("a")) Then
                        Else
                            MessageBox.Show("You should enter arabic numerals 0～9, capital A～F or lowercase a～f!", "Invalid Character", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            TextBox_CurrentValue.Focus()
                            TextBox_CurrentValue.SelectAll()
                            Exit Sub
                        End If
                    Next k
                Case 2
                    For k = 1 To Len(TextBox_CurrentValue.Text)
                        ch = Mid(TextBox_CurrentValue.Text, k, 1)
                        If (Asc(ch) > Asc("9") Or Asc(ch) < Asc("0")) Then
                            MessageBox.Show("You should enter arabic numerals 0～9!", "Invalid Character", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            TextBox_CurrentValue.Focus()
                            TextBox_CurrentValue.SelectAll()
                            Exit Sub
                        End If
                    Next k

            End Select

            ' The entry and the bounds are compared unrounded, and for a hex parameter all three
            ' are read as hex. Val also stops at the first character it cannot use.
            newVal = StyledValue(TextBox_CurrentValue.Text, CurrentDrive.Para(M, P).Style)
            mMax = StyledValue(TextBox_Max.Text, CurrentDrive.Para(M, P).Style)
            mMin = StyledValue(TextBox_Min.Text, CurrentDrive.Para(M, P).Style)
            ' An entry outside the range is refused only when it is not blank. A blank entry falls
            ' through, no write is made, and the dialog still closes with OK.
            If newVal > mMax Or newVal < mMin Then
                If Trim(TextBox_CurrentValue.Text) <> "" Then

                    MessageBox.Show("Value entered is outside the range for this parameter." & vbCrLf & "Please try again!", "Value Outside Range", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    TextBox_CurrentValue.Focus()
                    TextBox_CurrentValue.SelectAll()
                    Exit Sub

                End If

            End If

            ' Reformats the trimmed entry to the parameter's display form. That same string is
            ' shown in the list and sent to the drive.
            v = GetShowStr(M, P, Trim(TextBox_CurrentValue.Text))

            If CurrentDrive.Para(M, P).CanWrite <> 2 Then

                If TextBox_CurrentValue.Text <> "" Then

                    ' Saves the checkbox choice in the shared WriteToRAM before the write, which
                    ' presumably reads it.
                    WriteToRAM = Not CheckBox_EEPROM.Checked

                    ' The list row's third column and tag get the new string before the write
                    ' result is known. They are not changed back when the result is an error code.
                    Form_Main.ListView_Parameters.FocusedItem.SubItems(2).Text = v
                    Form_Main.ListView_Parameters.FocusedItem.Tag = v

                    nn = WriteFuncToINV(CurrentDrive, M, P, v)
                    ' Results above 65535 go to InfoTip, and the dialog still closes with OK
                    ' afterwards.
                    If nn > 65535 Then InfoTip(nn)
                End If
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ee As Exception
            MessageBox.Show(Me, ee.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ee)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the parameter through the fields M and P, not through gg and ii. On an exception it
    ''' shows and logs it and returns whatever r held, "" at the start.
    ''' </summary>
    Private Function GetShowStr(ByVal gg As Short, ByVal ii As Short, ByVal vVal As String) As String
        Dim r As String = ""
        Dim v1 As Single
        Dim v2 As Integer
        Dim v3 As Integer
        Try
            Select Case CurrentDrive.Para(M, P).Style
                Case 0
                    v1 = Val(vVal)
                    '上位机通讯小数点归一化
                    Select Case CurrentDrive.Para(M, P).Exponent
                        Case 1
                            r = Format(v1, "####0")
                        Case 10
                            r = Format(v1, "####0.0")
                        Case 100
                            r = Format(v1, "####0.00")
                        Case 1000
                            r = Format(v1, "####0.000")
                        Case 10000
                            r = Format(v1, "####0.0000")
                        Case Else
                            r = vVal
                    End Select
                Case 1
                    ' The trailing "&" makes Val read the hex digits as a Long, so "FFFF" gives
                    ' 65535 instead of the Short value -1.
                    v3 = CInt(Val("&H" & vVal & "&"))

                    ' The width comes from the default value's length. For example, with default
                    ' "0000", entry "1a" becomes 26 and then "001A". Lengths outside 1 to 4 leave
                    ' r as "".
                    Select Case Len(CurrentDrive.Para(M, P).DefaultValue)
                        Case 1
                            r = UCase(v3.ToString("X1"))
                        Case 2
                            r = UCase(v3.ToString("X2"))
                        Case 3
                            r = UCase(v3.ToString("X3"))
                        Case 4
                            r = UCase(v3.ToString("X4"))
                    End Select
                Case 2
                    v2 = CInt(Val(vVal))
                    ' The default value's zero pattern sets the padding. For example, with default
                    ' "000", entry "7" becomes "007". Any other default keeps the text as entered.
                    Select Case CurrentDrive.Para(M, P).DefaultValue
                        Case "0"
                            r = Format(v2, "0")
                        Case "00"
                            r = Format(v2, "00")
                        Case "000"
                            r = Format(v2, "000")
                        Case "0000"
                            r = Format(v2, "0000")
                        Case "00000"
                            r = Format(v2, "00000")
                        Case Else
                            r = vVal
                    End Select
                ' Unknown styles give an empty string, which OK then writes as the new value.
                Case Else
                    r = ""
            End Select
        Catch ee As Exception
            MessageBox.Show(Me, ee.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ee)
        End Try
        Return r
    End Function
End Class
