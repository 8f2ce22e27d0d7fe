''' <summary>
''' Reads every parameter of one chosen drive, shows each value beside its default, and saves the
''' result to a comma-separated text file. Choosing a drive in the combo box sets DriveAddress and
''' fills the list from the shared Drive table, one ListView group per parameter group. The upload
''' button walks the rows in list order, reads each value through ReadDriveFunc, stores the
''' converted value back into Drive, and colours rows whose value differs from the default. The
''' show-differences menu and OK stay disabled until an upload has run. OK opens the save dialog,
''' whose FileOk handler writes the values held in Drive; the show-differences menu filters the list
''' and rebuilds it from Drive when unchecked.
''' </summary>
Public Class Dialog_Upload
    ''' <summary>
    ''' Index into Drive taken from the combo text; the upload, the file writer and the list rebuild
    ''' all read it, so it must be set before any of them run.
    ''' </summary>
    Dim DriveAddress As Int16   'Drive Parameter Start Read Address

    '循环变量
    Dim gg As Int16
    ''' <summary>
    ''' gg and ii are shared fields, not locals: the list builders use them as group and position
    ''' counters, and the upload passes them to DropGroupIndex with each row name and then uses them
    ''' to index Drive.
    ''' </summary>
    Dim ii As Int16

    ''' <summary>
    ''' Number of rows added by the last list build; the upload loop runs from 0 to ParaCount - 1,
    ''' so it must equal the list's item count.
    ''' </summary>
    Dim ParaCount As Int16


    ''' <summary>
    ''' Fills the combo box with the text of the child nodes under the first root node of the main
    ''' form's drive tree, and disables OK and the filter menu until an upload finishes.
    ''' </summary>
    Private Sub Dialog_Upload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.ListView_Parameters.Items.Clear()    'Clear listview display
            ParaCount = 0
            '------------------------------------------------------------------

            '显示通信正常的驱动器
            Me.ComboBox_DriveList.BeginUpdate()
            Me.ComboBox_DriveList.Items.Clear()
            ' If the tree has no root node, Nodes(0) throws, and the Catch shows the message and
            ' logs it.
            For Each thisnode As TreeNode In Form_Main.TreeView_DriveList.Nodes(0).Nodes
                If thisnode.Level = 1 Then
                    Me.ComboBox_DriveList.Items.Add(thisnode.Text)
                End If
            Next
            Me.ComboBox_DriveList.EndUpdate()


            'Disable Menu ToolStripMenuItem_ShowDifferent
            Me.ToolStripMenuItem_ShowDifferent.Enabled = False


            Me.OK_Button.Enabled = False

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub


    '“确定”按钮 单击
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            '弹出文件保存对话框
            SaveFileDialog.InitialDirectory = Application.StartupPath + "\Parameter Files"
            SaveFileDialog.FileName = "*.KE300"
            ' ShowDialog raises FileOk when the user confirms a name, and the file is written
            ' inside that handler. The return value is not checked, so the form closes with OK in
            ' either case.
            SaveFileDialog.ShowDialog()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception

            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub


    '“取消”按钮 单击
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    '改变列表控件显示的参数组
    Private Sub ComboBox_DriveList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_DriveList.TextChanged, ComboBox_DriveList.SelectedIndexChanged
        ' Both events are handled, so one selection can run this twice; each run starts from a
        ' cleared list and ParaCount 0, so the rebuilt list is the same.
        Try
            ParaCount = 0
            ' Val reads characters 2 to 4 of the text up to the first non-digit; for example "D012
            ' ..." gives "012", which becomes 12.
            DriveAddress = Val(Mid$(ComboBox_DriveList.Text, 2, 3))
            Dim lv As ListViewItem
            Me.ListView_Parameters.Items.Clear()    'Clear listview display
            Me.ListView_Parameters.Groups.Clear()
            Me.ListView_Parameters.GridLines = True
            Me.ListView_Parameters.BeginUpdate()    'BeginUpdateListview to prevent flash

            gg = 0 'group
            ii = 0 'parameter
            ' The outer loop ends at the first group whose entry 0 has an empty Desc, and the
            ' inner loop ends at the first empty Desc within a group. If groups 0 and 1 hold 3 and
            ' 2 entries and group 2 is empty, the list gets 5 rows and ParaCount becomes 5.
            Do While Drive(DriveAddress).Para(gg, ii).Desc <> ""

                ' Groups were cleared and are added in order 0, 1, 2 and so on, so Groups(gg)
                ' below is always the group just added.
                Me.ListView_Parameters.Groups.Add("Menu" & gg, KE300GroupName(gg))

                Do While Drive(DriveAddress).Para(gg, ii).Desc <> ""
                    ' Column 2 (current value) starts empty; the upload fills it.
                    lv = New ListViewItem(New String() {Drive(DriveAddress).Para(gg, ii).ParaName, Drive(DriveAddress).Para(gg, ii).Desc, "", Drive(DriveAddress).Para(gg, ii).DefaultValue, Drive(DriveAddress).Para(gg, ii).Common})
                    lv.Group = Me.ListView_Parameters.Groups(gg)

                    ParaCount += 1
                    ' ParaCount is incremented before it is stored, so Tag is 1-based while the
                    ' row index is 0-based: the third row has Tag 3 and index 2.
                    lv.Tag = ParaCount 'Record the Parameter Address
                    lv.Name = "Pr" & gg & "." & ii

                    ' A CanWrite value other than "0", "1" or "2" leaves the state image unset.
                    Select Case Drive(DriveAddress).Para(gg, ii).CanWrite
                        Case "0"
                            lv.StateImageIndex = 0
                        Case "1"
                            lv.StateImageIndex = 1
                        Case "2"
                            lv.StateImageIndex = 2
                    End Select

                    Me.ListView_Parameters.Items.AddRange(New ListViewItem() {lv})
                    ii += 1
                Loop
                gg += 1
                ii = 0
            Loop

            Me.ListView_Parameters.EndUpdate()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub


    '“读取”按钮 单击
    Private Sub Button_Upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Upload.Click
        Try
            '--------------------------------------------------------------------
            '按组循环读取逆变器所有参数
            '--------------------------------------------------------------------
            Dim StartAddress As Int16   'Start Read Address
            Dim PrValue As Integer
            Dim PrName As String
            Dim FunCode, AddrCode, jj As Int16

            ' An empty list (for example, no drive chosen yet) leaves nothing to read.
            If ListView_Parameters.Items.Count <= 0 Then
                Exit Sub
            Else
                'Turn off show differences only menu before upload
                If ToolStripMenuItem_ShowDifferent.Checked Then
                    ' Unchecking raises CheckStateChanged, which rebuilds the full list. Rows are
                    ' then again in build order and number ParaCount, and DoEvents lets that
                    ' rebuild and a repaint happen before reading starts.
                    ToolStripMenuItem_ShowDifferent.Checked = False
                    Application.DoEvents()
                End If

                With Dialog_Progress
                    .ProgressBar.Minimum = 0
                    .ProgressBar.Maximum = ListView_Parameters.Items.Count
                    .Visible = False
                    .Show(Me)
                    Application.DoEvents()

                End With

                Me.ListView_Parameters.BeginUpdate()
                ' Rows are read by position, so this relies on the list order matching the order
                ' of the build loop.
                For StartAddress = 0 To ParaCount - 1
                    '更新进度条
                    Dialog_Progress.ProgressBar.Value = StartAddress

                    ' Cancellation is checked once per parameter, before its read. After Exit For,
                    ' the code below the loop still runs: the progress form is closed again and OK
                    ' and the menu are enabled, so a partial result can be saved.
                    If Dialog_Progress.bCanceled = True Then
                        Dialog_Progress.Close()
                        MessageBox.Show("This upload action has been cancelled!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit For
                    End If
                    '----------------------------------------------------------

                    PrName = Me.ListView_Parameters.Items(StartAddress).Text
                    Dialog_Progress.Text = "Uploading Parameter【" & PrName & "】 From Inverter..."

                    DropGroupIndex(PrName, gg, ii)

                    ' For example, a parameter in group 3 at position 7 is read with FunCode 243
                    ' and AddrCode 7.
                    FunCode = gg + 240
                    AddrCode = ii

                    '--------------------------------------------------------------------
                    '按FunCode和AddrCode读取逆变器参数
                    '--------------------------------------------------------------------
                    jj = 0
                    ' At least one read is made. Reading repeats while the result is above 65535
                    ' and fewer than nRetryCount attempts have been made. With nRetryCount 3 and
                    ' every read above 65535, three reads are made and the last result is passed
                    ' to GenValue.
                    Do
                        '调用ReadDriveFunc函数向逆变器查询参数
                        PrValue = ReadDriveFunc(DriveAddress, FunCode, AddrCode)
                        jj = jj + 1
                    Loop Until jj >= nRetryCount Or PrValue <= 65535


                    '读取参数成功后
                    '写入实时数据并保存在Drive(DriveAddress).Para(gg, ii).MemoryValue
                    Drive(DriveAddress).Para(gg, ii).MemoryValue = GenValue(gg, ii, PrValue)

                    ' The value goes into Drive first and column 2 shows that stored value, so the
                    ' list and the file written later by FileOk agree.
                    Me.ListView_Parameters.Items(StartAddress).SubItems(2).Text = Drive(DriveAddress).Para(gg, ii).MemoryValue


                    '------------------------------------------------------------------------
                    '判断参数是否是有效参数、RO参数背景颜色不变
                    If Drive(DriveAddress).Para(gg, ii).CanWrite <> 2 Then

                        '参数值与默认值不同，改变ListView背景颜色进行标记
                        If Drive(DriveAddress).Para(gg, ii).MemoryValue <> Drive(DriveAddress).Para(gg, ii).DefaultValue Then
                            ' Rows whose CanWrite is 2 skip both branches and are not set to
                            ' White, so the show-differences filter, which removes only White
                            ' rows, keeps them.
                            Me.ListView_Parameters.Items(StartAddress).BackColor = Color.MistyRose
                        Else
                            Me.ListView_Parameters.Items(StartAddress).BackColor = Color.White
                        End If

                    End If

                Next
                Me.ListView_Parameters.EndUpdate()
                Dialog_Progress.Close()

                'Enable Menu ToolStripMenuItem_ShowDifferent
                Me.ToolStripMenuItem_ShowDifferent.Enabled = True
                Me.OK_Button.Enabled = True
            End If

        Catch ex As Exception

            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs inside ShowDialog in OK_Button_Click, after the user confirms a file name.
    ''' </summary>
    Private Sub SaveFileDialog_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog.FileOk

        Dim fName As String = SaveFileDialog.FileName

        Try

            ' Append is False, so an existing file is overwritten; Encoding.Unicode writes UTF-16
            ' text.
            Using sw As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(fName, False, System.Text.Encoding.Unicode)
                ' The header has 12 columns, and each row below writes 12 fields in the same
                ' order.
                sw.WriteLine("Address code,Function code,Name,Current Value,Default Value,Magnification,Modify level,Data symbol,Display level,Min.,Max.,Parameter setting range")
                Dim textLine As String

                '写参数组菜单参数
                For i As Int16 = 0 To 17
                    ' Groups 0 to 17 are always visited, unlike the list build, which stops at the
                    ' first empty group. Within a group, rows end at the first empty ParaName
                    ' rather than an empty Desc.
                    Dim j As Int16 = 0
                    Do While Drive(DriveAddress).Para(i, j).ParaName <> ""
                        ' Only the last field is wrapped in quotes, so commas inside it stay in
                        ' one column; a comma in any other field would shift the columns.
                        textLine = Drive(DriveAddress).Para(i, j).Addr & "," & Drive(DriveAddress).Para(i, j).ParaName & "," & Drive(DriveAddress).Para(i, j).Desc & "," & Drive(DriveAddress).Para(i, j).MemoryValue & "," & Drive(DriveAddress).Para(i, j).DefaultValue & "," & Drive(DriveAddress).Para(i, j).Exponent & "," & Drive(DriveAddress).Para(i, j).CanWrite & "," & Drive(DriveAddress).Para(i, j).Signed & "," & Drive(DriveAddress).Para(i, j).Style & "," & Drive(DriveAddress).Para(i, j).Min & "," & Drive(DriveAddress).Para(i, j).Max & ",""" & Drive(DriveAddress).Para(i, j).Common & """"
                        sw.WriteLine(textLine)
                        j += 1
                    Loop
                Next i

                sw.Close()
            End Using
        Catch ex As Exception

            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checked removes every row coloured White, leaving differing rows and uncoloured rows.
    ''' Unchecked rebuilds the whole list from Drive.
    ''' </summary>
    Private Sub ToolStripMenuItem_ShowDifferent_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_ShowDifferent.CheckStateChanged

        Dim kk As Int16, lvNewItem As ListViewItem
        Static lvBackUpItem() As ListViewItem

        Try

            Select Case ToolStripMenuItem_ShowDifferent.CheckState
                Case CheckState.Checked
                    '将ListView中所有Item保存到lvBackUpItem
                    ReDim lvBackUpItem(ListView_Parameters.Items.Count)
                    For kk = 0 To ListView_Parameters.Items.Count - 1
                        lvBackUpItem(kk) = ListView_Parameters.Items(kk)
                    Next

                    '删除ListView中背景为White的Item
                    Me.ListView_Parameters.BeginUpdate()

                    ' Over a copy, so that removing a row does not skip the one after it
                    For Each objItem As ListViewItem In New ArrayList(Me.ListView_Parameters.Items)
                        Select Case objItem.BackColor 'Select case by item's BackColor

                            Case Color.White   '删除背景颜色为白色的Item
                                ' Looping over an ArrayList copy keeps the removal from disturbing
                                ' the enumeration of the live collection.
                                objItem.Remove()

                        End Select
                    Next
                    Me.ListView_Parameters.EndUpdate()

                Case CheckState.Unchecked
                    '还原ListView中所有Item
                    DriveAddress = Val(Mid$(ComboBox_DriveList.Text, 2, 3))
                    Me.ListView_Parameters.Items.Clear()    'Clear listview display
                    Me.ListView_Parameters.Groups.Clear()
                    Me.ListView_Parameters.GridLines = True
                    Me.ListView_Parameters.BeginUpdate()    'BeginUpdateListview to prevent flash

                    ParaCount = 0
                    gg = 0 'group
                    ii = 0 'parameter
                    Do While Drive(DriveAddress).Para(gg, ii).Desc <> ""

                        Me.ListView_Parameters.Groups.Add("Menu" & gg, KE300GroupName(gg))

                        Do While Drive(DriveAddress).Para(gg, ii).Desc <> ""
                            ' Unlike the first build, column 2 holds the stored MemoryValue and
                            ' the row colours are computed again, so the rebuilt list matches its
                            ' state after the upload.
                            lvNewItem = New ListViewItem(New String() {Drive(DriveAddress).Para(gg, ii).ParaName, Drive(DriveAddress).Para(gg, ii).Desc, Drive(DriveAddress).Para(gg, ii).MemoryValue, Drive(DriveAddress).Para(gg, ii).DefaultValue, Drive(DriveAddress).Para(gg, ii).Common})
                            lvNewItem.Group = Me.ListView_Parameters.Groups(gg)

                            ' ParaCount is recounted so it again equals the item count before the
                            ' next upload.
                            ParaCount += 1
                            lvNewItem.Tag = ParaCount 'Record the Parameter Address
                            lvNewItem.Name = "Pr" & gg & "." & ii

                            Select Case Drive(DriveAddress).Para(gg, ii).CanWrite
                                Case "0"
                                    lvNewItem.StateImageIndex = 0
                                Case "1"
                                    lvNewItem.StateImageIndex = 1
                                Case "2"
                                    lvNewItem.StateImageIndex = 2
                            End Select

                            '判断参数是否是有效参数、RO参数背景颜色不变
                            If Drive(DriveAddress).Para(gg, ii).CanWrite <> 2 Then

                                '参数值与默认值不同，改变ListView背景颜色进行标记
                                If Drive(DriveAddress).Para(gg, ii).MemoryValue <> Drive(DriveAddress).Para(gg, ii).DefaultValue Then
                                    lvNewItem.BackColor = Color.MistyRose
                                Else
                                    lvNewItem.BackColor = Color.White
                                End If
                            End If

                            Me.ListView_Parameters.Items.AddRange(New ListViewItem() {lvNewItem})
                            ii += 1
                        Loop
                        gg += 1
                        ii = 0
                    Loop
                    Me.ListView_Parameters.EndUpdate()

            End Select

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub
End Class
