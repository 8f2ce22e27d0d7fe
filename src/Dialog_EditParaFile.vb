''' <summary>
''' Edits one drive parameter chosen from the focused item of Dialog_Download's parameter list. On
''' first activation it resolves that item into a group and index held in M and P, and fills the
''' form from CurrentEditDrive.Para(M, P). OK then checks the typed characters against the
''' parameter's Style and compares the value with the shown bounds. It reformats the text through
''' GetShowStr and stores it as MemoryValue. M and P are form state set in Activated and read by OK
''' and GetShowStr, so activation must come before OK; the EEPROM box and the shared WriteToRAM flag
''' are always kept as opposites.
''' </summary>
Public Class Dialog_EditParaFile

    ''' <summary>
    ''' Guards Activated so the form is filled only once; later activations, such as after a message
    ''' box closes, would otherwise overwrite the user's unsaved entry.
    ''' </summary>
    Dim isnotFirst As Boolean
    ''' <summary>
    ''' Group and index of the edited parameter, filled by DropGroupIndex in Activated and used by
    ''' every later step.
    ''' </summary>
    Dim M, P As Int16
    Dim mMax, mMin As Double
    Dim Unitage As Single
    Dim newVal As Double

    Private Sub Dialog_EditParaFile_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        isnotFirst = False
    End Sub

    Private Sub Dialog_EditParaFile_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            ' Load resets the guard to False, so only the first activation after loading reaches
            ' the code below.
            If isnotFirst = True Then Exit Sub
            isnotFirst = True
            DropGroupIndex(Trim(Dialog_Download.ListView_Parameters.FocusedItem.Text), M, P)
            GroupBox_SetValue.Text = CurrentEditDrive.Para(M, P).ParaName
            Label_Desc.Text = CurrentEditDrive.Para(M, P).Desc
            TextBox_CurrentValue.Text = CurrentEditDrive.Para(M, P).MemoryValue '原有值写入文本框
            TextBox_DefaultValue.Text = CurrentEditDrive.Para(M, P).DefaultValue
            Label_Common.Text = CurrentEditDrive.Para(M, P).Common
            CheckBox_EEPROM.Checked = Not WriteToRAM

            ' CanWrite of 2 marks a read-only parameter; the box is locked here, and OK also skips
            ' storing for it.
            If CurrentEditDrive.Para(M, P).CanWrite = 2 Then
                Me.Text = "Read-Only"
                TextBox_CurrentValue.ReadOnly = True
            Else
                Me.Text = "Edit Parameter File"
                TextBox_CurrentValue.ReadOnly = False
                TextBox_CurrentValue.Focus()
                TextBox_CurrentValue.SelectAll()
            End If
            ' A bound whose text starts with "P" names another parameter, and the limit shown is
            ' that parameter's current MemoryValue rather than a fixed number.
            If Strings.Left(Trim(CurrentEditDrive.Para(M, P).Min), 1) = "P" Then
                Dim ig As Int16, ii As Int16
                DropGroupIndex(Trim(CurrentEditDrive.Para(M, P).Min), ig, ii)
                TextBox_Min.Text = CurrentEditDrive.Para(ig, ii).MemoryValue
            Else
                TextBox_Min.Text = CurrentEditDrive.Para(M, P).Min
            End If
            If Strings.Left(Trim(CurrentEditDrive.Para(M, P).Max), 1) = "P" Then
                Dim ig As Int16, ii As Int16
                DropGroupIndex(Trim(CurrentEditDrive.Para(M, P).Max), ig, ii)
                TextBox_Max.Text = CurrentEditDrive.Para(ig, ii).MemoryValue
            Else
                ' These two parameters share a budget of 100: each one's maximum is 100 minus the
                ' other's current value, e.g. 30 in Para(6, 9) gives a maximum of "70.0" for
                ' Para(6, 8). Exit Sub only skips the generic Max assignment.
                If M = 6 And P = 8 Then
                    TextBox_Max.Text = Format(100 - Val(CurrentEditDrive.Para(6, 9).MemoryValue), "###0.0")
                    Exit Sub
                End If
                If M = 6 And P = 9 Then
                    TextBox_Max.Text = Format(100 - Val(CurrentEditDrive.Para(6, 8).MemoryValue), "###0.0")
                    Exit Sub
                End If
                TextBox_Max.Text = CurrentEditDrive.Para(M, P).Max
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            Dim strTemp1, newMemVal As String
            Dim k As Int16
            ' Only the allowed characters are checked here, not their order, so "1-2" passes this
            ' step; an empty box passes every loop.
            Select Case CurrentEditDrive.Para(M, P).Style '参数数据类型
                Case 0 '十进制
                    For k = 1 To Len(TextBox_CurrentValue.Text)
                        strTemp1 = Mid(TextBox_CurrentValue.Text, k, 1)
                        ' Decimal style accepts digits, '.', ',' and '-'; any other character,
                        ' spaces included, stops the save and reselects the text.
                        If (Asc(strTemp1) > 57 Or Asc(strTemp1) < 48) And strTemp1 <> "." And strTemp1 <> "," And strTemp1 <> "-" Then
                            MessageBox.Show("You should enter point,minus or arabic numerals 0～9!", "Invalid Character", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            TextBox_CurrentValue.Focus()
                            TextBox_CurrentValue.SelectAll()
                            Exit Sub
                        End If
                    Next
                Case 1 '十六进制
                    For k = 1 To Len(TextBox_CurrentValue.Text)
                        strTemp1 = Mid(TextBox_CurrentValue.Text, k, 1)
                        ' Hex style accepts 0-9, A-F and a-f; an empty Then branch means a match
                        ' just continues the loop.
                        If (Asc(strTemp1) <= 57 And Asc(strTemp1) >= 48) Or (Asc(strTemp1) <= 70 And Asc(strTemp1) >= 65) Or (Asc(strTemp1) <= 102 And Asc(strTemp1) >= 97) Then
                        Else
                            MessageBox.Show("You should enter arabic numerals 0～9, capital A～F or lowercase a～f!", "Invalid Character", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            TextBox_CurrentValue.Focus()
                            TextBox_CurrentValue.SelectAll()
                            Exit Sub
                        End If
                    Next
                Case 2 '纯二进制码
                    For k = 1 To Len(TextBox_CurrentValue.Text)
                        strTemp1 = Mid(TextBox_CurrentValue.Text, k, 1)
                        If Asc(strTemp1) > 57 Or Asc(strTemp1) < 48 Then
                            MessageBox.Show("You should enter arabic numerals 0～9!", "Invalid Character", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            TextBox_CurrentValue.Focus()
                            TextBox_CurrentValue.SelectAll()
                            Exit Sub
                        End If
                    Next
            End Select '判断格式完毕
            ' The entry and the bounds are compared unrounded, and for a hex parameter all three
            ' are read as hex.
            newVal = StyledValue(TextBox_CurrentValue.Text, CurrentEditDrive.Para(M, P).Style) '新值
            mMax = StyledValue(TextBox_Max.Text, CurrentEditDrive.Para(M, P).Style) '最大值
            mMin = StyledValue(TextBox_Min.Text, CurrentEditDrive.Para(M, P).Style) '最小值
            ' The range check is skipped for a blank or whitespace-only entry, so clearing the box
            ' is allowed through to the store step.
            If (newVal > mMax Or newVal < mMin) And Trim(TextBox_CurrentValue.Text) <> "" Then
                MessageBox.Show("Value entered is outside the range for this parameter." & vbCrLf & "Please try again!", "Value Outside Range", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                TextBox_CurrentValue.Focus()
                TextBox_CurrentValue.SelectAll()
                Exit Sub
            End If '数值在范围内才赋值

            ' GetShowStr returns "" if it fails, since it catches its own exceptions.
            newMemVal = GetShowStr(M, P, Trim(TextBox_CurrentValue.Text))
            If CurrentEditDrive.Para(M, P).CanWrite <> 2 Then
                ' An empty box leaves MemoryValue unchanged; for non-read-only parameters, only
                ' non-empty text is stored.
                If TextBox_CurrentValue.Text = "" Then GoTo NotStored
                CurrentEditDrive.Para(M, P).MemoryValue = newMemVal
NotStored:
            End If '只读参数不赋值
            ' The check box state is written back to the shared flag only on OK; Cancel leaves
            ' WriteToRAM as it was.
            WriteToRAM = Not CheckBox_EEPROM.Checked
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the stored text for the new value from the Style and Exponent of the parameter at M
    ''' and P; the gg and ii arguments are not read.
    ''' </summary>
    Private Function GetShowStr(ByVal gg As Int16, ByVal ii As Int16, ByVal vVal As String) As String
        GetShowStr = ""
        Try
            Dim mval As Single, BigVal As Long
            Select Case CurrentEditDrive.Para(M, P).Style '参数数据类型
                Case 0 '浮点数
                    mval = Val(vVal)
                    ' The decimal places follow Exponent: 100 gives two decimals, so "5" becomes
                    ' "5.00". Any exponent not listed keeps the entry unchanged.
                    Select Case CurrentEditDrive.Para(M, P).Exponent '量纲
                        Case 1
                            GetShowStr = Format(mval, "####0")
                        Case 10
                            GetShowStr = Format(mval, "####0.0")
                        Case 100
                            GetShowStr = Format(mval, "####0.00")
                        Case 1000
                            GetShowStr = Format(mval, "####0.000")
                        Case 10000
                            GetShowStr = Format(mval, "####0.0000")
                        Case Else
                            GetShowStr = vVal
                    End Select
                Case 1 '十六位十六进制数
                    ' The text is parsed as a hex Long literal, and its width follows the length
                    ' of DefaultValue: with a default of "0000", "1f" becomes "001F". A default
                    ' longer than four characters leaves the result "".
                    BigVal = Val("&H" + vVal + "&")
                    Dim vLen As Int16 = Len(CurrentEditDrive.Para(M, P).DefaultValue)
                    Select Case vLen
                        Case 1
                            GetShowStr = UCase(BigVal.ToString("X1"))
                        Case 2
                            GetShowStr = UCase(BigVal.ToString("X2"))
                        Case 3
                            GetShowStr = UCase(BigVal.ToString("X3"))
                        Case 4
                            GetShowStr = UCase(BigVal.ToString("X4"))
                    End Select
                Case 2
                    BigVal = Val(vVal)
                    Dim strDefaultFormat As String = CurrentEditDrive.Para(M, P).DefaultValue
                    ' Zero padding copies DefaultValue's pattern: with a default of "000", an
                    ' entry of "7" is stored as "007". Any other default keeps the entry as typed.
                    Select Case strDefaultFormat
                        Case "0"
                            GetShowStr = Format(BigVal, "0")
                        Case "00"
                            GetShowStr = Format(BigVal, "00")
                        Case "000"
                            GetShowStr = Format(BigVal, "000")
                        Case "0000"
                            GetShowStr = Format(BigVal, "0000")
                        Case "00000"
                            GetShowStr = Format(BigVal, "00000")
                        Case Else
                            GetShowStr = vVal
                    End Select
                Case Else
                    GetShowStr = ""
            End Select
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog.WriteLog(ex)
        End Try
    End Function

End Class
