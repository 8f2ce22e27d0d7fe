' Lets the user load a comma-separated parameter file, review and edit its values in a grouped
' list, save it again, and write it to an inverter picked from the main form's tree. Loading fills
' a two-dimensional Parameter array indexed by menu group and code and installs it as
' CurrentEditDrive.Para. Listing, editing, filtering, saving and downloading then all read that
' shared array rather than the ListView. A row is tinted MistyRose when its current value differs
' from its default and White when they match, and the filter relies on that colour. OK needs a
' loaded file and a target; DownloadToINV then confirms, writes a few fixed codes, then every
' writable entry, and the dialog closes only when that pass completes.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.FileIO

Public Class Dialog_Download
    ''' <summary>
    ''' Target inverter address parsed from the combo text. It is set on selection and again by OK,
    ''' then used to index Drive throughout the download.
    ''' </summary>
    Dim DriveAddress As Int16
#Region "Variables"
    ''' <summary>
    ''' gg and ii are the group and code cursors shared by both list-building loops; ParaCount
    ''' counts rows as they are added.
    ''' </summary>
    Dim gg, ii, ParaCount As Int16
    Dim NewDrive As New DriveType
    Dim NewParameter(,) As Parameter
#End Region

#Region "Load event"

    Private Sub Dialog_Download_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            'Retrieve all inverter addresses from Form_Main
            Dim item As TreeNode
            ListView_Parameters.Items.Clear()

            'Add all inverter addresses into ComboBox_DriveList
            ComboBox_DriveList.BeginUpdate()
            ComboBox_DriveList.Items.Clear()
            ' Only children of the first root node are offered. Their text is later cut with Mid
            ' to get the address, so these labels must carry the address at characters 2 to 4.
            For Each item In Form_Main.TreeView_DriveList.Nodes(0).Nodes
                If item.Level = 1 Then
                    ComboBox_DriveList.Items.Add(item.Text)
                End If
            Next
            ComboBox_DriveList.EndUpdate()

            ' Everything that works on loaded parameters stays disabled until
            ' OpenFileDialog_FileOk enables it.
            Button_SaveAs.Enabled = False
            OK_Button.Enabled = False
            ToolStripMenuItem_Edit.Enabled = False
            ToolStripMenuItem_ShowDifferent.Enabled = False
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub
#End Region

#Region "three common button click event"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            'determine whether item has been selected
            If ListView_Parameters.Items.Count = 0 Then
                MessageBox.Show("Please select a parameter file to download to inverter.", "None parameter file", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Button_OpenFile.Focus()
                Exit Sub
            End If
            If ComboBox_DriveList.Text = "" Then
                MessageBox.Show("Please select a target inverter to download.", "None Target Inverter", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                ComboBox_DriveList.Focus()
                Exit Sub
            End If

            ' Characters 2 to 4 of the label give the address: for "A012 ..." Mid yields "012" and
            ' Val gives 12. It is recomputed here so typed text that never raised
            ' SelectedIndexChanged is still used.
            DriveAddress = Val(Mid(ComboBox_DriveList.Text, 2, 3))
            ' Shared state set before the download; DownloadToINV itself indexes
            ' Drive(DriveAddress) again for each write.
            CurrentDownloadDrive = Drive(DriveAddress)

            'execute download; the dialog stays open where it was declined, cancelled or failed
            If Not DownloadToINV() Then Exit Sub
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub ComboBox_DriveList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_DriveList.SelectedIndexChanged
        Try
            ' Same parsing as in OK; when those characters are not numeric, Val returns 0.
            DriveAddress = Val(Mid(ComboBox_DriveList.Text, 2, 3))
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub
#End Region

#Region "Open a parameter file"

    Sub Button_OpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OpenFile.Click
        Try
            ' Clearing the name avoids preselecting the previous file. The loading itself happens
            ' in OpenFileDialog_FileOk, which fires only when the user accepts a file.
            OpenFileDialog.FileName = ""
            OpenFileDialog.InitialDirectory = Application.StartupPath & "\Parameter Files"
            OpenFileDialog.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub


    Sub OpenFileDialog_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog.FileOk
        Dim Model As String = "KE300"
        ' A fresh array on every load, with groups 0..255 and codes 0..100. Slots the file does
        ' not fill keep an unset Desc, which the list loops below treat as the end of a group.
        Dim Para(255, 100) As Parameter, Item As ListViewItem
        Try
            Dim ParaFile As String = OpenFileDialog.FileName
            Dim currentRow As String()
            ' TextFieldParser splits each line on commas, and the Using block closes the file even
            ' when a row throws.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(ParaFile)
                With MyReader
                    .TextFieldType = FileIO.FieldType.Delimited 'Set the type of file
                    .SetDelimiters(",")

                    Dim Group, code As Int16
                    Group = 0
                    code = 0

                    While Not .EndOfData
                        currentRow = MyReader.ReadFields()
                        ' A header row, in either language, is skipped by reading the next row in
                        ' its place.
                        If currentRow(0) = "地址码" Or currentRow(0) = "Address code" Then
                            currentRow = MyReader.ReadFields()
                        End If

                        '按功能码定位菜单组，写入数组
                        DropGroupIndex(currentRow(1), Group, code)
                        ' The slot is whatever Group and code hold after DropGroupIndex is given
                        ' column 1, so file order does not decide placement. A later row with the
                        ' same function code lands in the same slot and overwrites it.
                        With Para(Group, code)
                            ' Columns 0 to 11 follow the header that SaveFileDialog_FileOk writes.
                            ' A row with fewer than 12 fields throws here, before
                            ' CurrentEditDrive.Para is replaced.
                            .Addr = currentRow(0)
                            .ParaName = currentRow(1)  'Function code
                            .Desc = currentRow(2)  'Description
                            .MemoryValue = currentRow(3)  'Data
                            .DefaultValue = currentRow(4)  'Default value
                            .Exponent = currentRow(5)  'Red digit
                            .CanWrite = currentRow(6)
                            .Signed = currentRow(7)
                            .Style = currentRow(8)
                            .Min = currentRow(9)  'Minimum
                            .Max = currentRow(10)  'Maximum
                            .Common = currentRow(11)  'Comment
                            .Group = Group
                        End With
                    End While
                End With
            End Using
            ' From here on, every view and every write reads this shared array, which replaces the
            ' one from any earlier file.
            CurrentEditDrive.Para = Para

            ' If the filter was on, clearing the check fires CheckStateChanged, which rebuilds the
            ' list from the new array; the rebuild below then replaces that list.
            ToolStripMenuItem_ShowDifferent.Checked = False
            ListView_Parameters.Items.Clear()
            ListView_Parameters.Groups.Clear()
            ListView_Parameters.GridLines = True
            ListView_Parameters.BeginUpdate()
            ParaCount = 0
            gg = 0
            ii = 0
            ' Groups are walked from 0 and codes from 0 within each group. The walk ends at the
            ' first group whose code 0 has no description. A file filling groups 0 and 1 but
            ' leaving group 2 code 0 empty lists only two groups, even if group 3 has data.
            Do While CurrentEditDrive.Para(gg, ii).Desc <> ""
                ' One ListView group per menu group, keyed "Menu" plus its index, so Groups(gg)
                ' below finds it by position.
                ListView_Parameters.Groups.Add("Menu" & gg, KE300GroupName(gg))
                Do While CurrentEditDrive.Para(gg, ii).Desc <> ""
                    ' Columns are function code, description, current value, default and comment.
                    ' Column 2 is the one the edit handler refreshes.
                    Item = New ListViewItem(New String() {CurrentEditDrive.Para(gg, ii).ParaName, CurrentEditDrive.Para(gg, ii).Desc, CurrentEditDrive.Para(gg, ii).MemoryValue, CurrentEditDrive.Para(gg, ii).DefaultValue, CurrentEditDrive.Para(gg, ii).Common})
                    Item.Group = ListView_Parameters.Groups(gg)
                    ParaCount = ParaCount + 1
                    ' The row keeps its Parameter as Tag and is named by its function code.
                    Item.Tag = CurrentEditDrive.Para(gg, ii)
                    Item.Name = CurrentEditDrive.Para(gg, ii).ParaName
                    ' CanWrite 0, 1 or 2 picks the state image with the same index; any other
                    ' value leaves none.
                    Select Case CurrentEditDrive.Para(gg, ii).CanWrite
                        Case 0
                            Item.StateImageIndex = 0
                        Case 1
                            Item.StateImageIndex = 1
                        Case 2
                            Item.StateImageIndex = 2
                    End Select
                    ' Rows with CanWrite 2 get no tint, and the download also skips them.
                    ' Otherwise MistyRose marks a changed value and White an unchanged one; the
                    ' Show-different filter depends on that.
                    If CurrentEditDrive.Para(gg, ii).CanWrite <> 2 Then
                        If CurrentEditDrive.Para(gg, ii).MemoryValue <> CurrentEditDrive.Para(gg, ii).DefaultValue Then
                            Item.BackColor = Color.MistyRose
                        Else
                            Item.BackColor = Color.White
                        End If
                    End If

                    ListView_Parameters.Items.AddRange(New ListViewItem() {Item})
                    ii = ii + 1
                Loop
                gg = gg + 1
                ii = 0
            Loop
            ListView_Parameters.EndUpdate()

            OK_Button.Enabled = True
            Button_SaveAs.Enabled = True
            ToolStripMenuItem_Edit.Enabled = True
            ToolStripMenuItem_ShowDifferent.Enabled = True
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

#End Region

#Region "Edit parameters in ListView_Parameters"

    Private Sub ListView_Parameters_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_Parameters.DoubleClick
        ' Needs a selected row. The Enter key and the Edit menu both route here.
        If ListView_Parameters.Items.Count <= 0 OrElse ListView_Parameters.SelectedItems.Count <= 0 Then Exit Sub

        Dim g, c As Int16
        Try
            '定位参数所在菜单组，并写入数组
            DropGroupIndex(ListView_Parameters.SelectedItems(0).Text, g, c)
            ' The edit dialog is modal. On OK the value is read back from CurrentEditDrive.Para at
            ' the slot found from the row's function code, so the dialog has to have written its
            ' result there.
            Dialog_EditParaFile.ShowDialog()

            If Dialog_EditParaFile.DialogResult = Windows.Forms.DialogResult.OK Then
                'Legal data input, label modified parameters in listview
                ListView_Parameters.SelectedItems(0).SubItems(2).Text = CurrentEditDrive.Para(g, c).MemoryValue
                ' Recolours with the same rule as the list builder, so the row's tint keeps
                ' matching what the filter and the rebuild expect.
                If CurrentEditDrive.Para(g, c).CanWrite <> 2 Then
                    If CurrentEditDrive.Para(g, c).MemoryValue <> CurrentEditDrive.Para(g, c).DefaultValue Then
                        ListView_Parameters.SelectedItems(0).BackColor = Color.MistyRose
                    Else
                        ListView_Parameters.SelectedItems(0).BackColor = Color.White
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    Private Sub ListView_Parameters_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListView_Parameters.KeyPress
        Try
            ' Enter opens the editor for the selected row.
            If e.KeyChar = ChrW(Keys.Enter) Then
                ListView_Parameters_DoubleClick(ListView_Parameters, New System.EventArgs)
            End If

            ' Every key is marked handled, which stops the ListView's own processing of typed
            ' characters.
            e.Handled = True
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Edit the selected parameter.
    ''' </summary>
    Private Sub ToolStripMenuItem_Edit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem_Edit.Click
        Try
            ListView_Parameters_DoubleClick(ListView_Parameters, New System.EventArgs)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub


#End Region

#Region "Show modified parameters"

    ''' <summary>
    ''' Show all different  parameters
    ''' </summary>
    Private Sub ToolStripMenuItem_ShowDifferent_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles _
     ToolStripMenuItem_ShowDifferent.CheckStateChanged
        Dim i As Int16
        Dim Item As ListViewItem
        ' Static keeps the array between calls. ReDim takes an upper bound, so 40 rows give 41
        ' slots, with the last one left empty.
        Static lvBackUpItem() As ListViewItem
        Try
            Select Case ToolStripMenuItem_ShowDifferent.CheckState
                Case CheckState.Checked
                    ReDim lvBackUpItem(ListView_Parameters.Items.Count)
                    For i = 0 To ListView_Parameters.Items.Count - 1
                        lvBackUpItem(i) = ListView_Parameters.Items(i)
                    Next

                    'remove the same parameters from listview
                    ListView_Parameters.BeginUpdate()
                    ' Rows with a White background, whose value equals the default, are removed.
                    ' Edits made while filtered recolour rows in place.
                    ' Over a copy, so that removing a row does not skip the one after it
                    For Each Item In New ArrayList(ListView_Parameters.Items)
                        ' Select Case on a Color uses Color equality, so rows whose BackColor was
                        ' set to White are removed and MistyRose rows stay.
                        Select Case Item.BackColor
                            Case Color.White
                                Item.Remove()
                        End Select

                    Next
                    ListView_Parameters.EndUpdate()
                ' Unchecking rebuilds every row from CurrentEditDrive.Para, so values edited while
                ' the list was filtered appear with their current text and colour.
                Case CheckState.Unchecked
                    'refresh the listview
                    ListView_Parameters.Items.Clear()
                    ListView_Parameters.Groups.Clear()
                    ListView_Parameters.GridLines = True
                    ListView_Parameters.BeginUpdate()
                    gg = 0
                    ii = 0
                    Do While CurrentEditDrive.Para(gg, ii).Desc <> ""
                        ListView_Parameters.Groups.Add("Menu" & gg, KE300GroupName(gg))
                        Do While CurrentEditDrive.Para(gg, ii).Desc <> ""
                            Item = New ListViewItem(New String() {CurrentEditDrive.Para(gg, ii).ParaName, CurrentEditDrive.Para(gg, ii).Desc, CurrentEditDrive.Para(gg, ii).MemoryValue, CurrentEditDrive.Para(gg, ii).DefaultValue, CurrentEditDrive.Para(gg, ii).Common})
                            Item.Group = ListView_Parameters.Groups(gg)
                            ' ParaCount carries on from its previous value. Here Tag holds that
                            ' running number and Name a "Pr" group.code label, while the loader
                            ' stores the Parameter and its function code instead.
                            ParaCount = ParaCount + 1
                            Item.Tag = ParaCount
                            Item.Name = "Pr" & gg & "." & ii
                            Select Case CurrentEditDrive.Para(gg, ii).CanWrite
                                Case 0
                                    Item.StateImageIndex = 0
                                Case 1
                                    Item.StateImageIndex = 1
                                Case 2
                                    Item.StateImageIndex = 2
                            End Select
                            If CurrentEditDrive.Para(gg, ii).CanWrite <> 2 Then
                                If CurrentEditDrive.Para(gg, ii).MemoryValue <> CurrentEditDrive.Para(gg, ii).DefaultValue Then
                                    Item.BackColor = Color.MistyRose
                                Else
                                    Item.BackColor = Color.White
                                End If
                            End If

                            ListView_Parameters.Items.AddRange(New ListViewItem() {Item})
                            ii = ii + 1
                        Loop
                        gg = gg + 1
                        ii = 0
                    Loop
                    ListView_Parameters.EndUpdate()
            End Select

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

#End Region

#Region "Save current modified Parameters with a new and standard file name"

    Private Sub Button_SaveAs_Click(sender As System.Object, e As System.EventArgs) Handles Button_SaveAs.Click
        Try
            ' The wildcard name hints at the .KE300 extension; the file is written in
            ' SaveFileDialog_FileOk.
            SaveFileDialog.FileName = "*.KE300"
            SaveFileDialog.InitialDirectory = Application.StartupPath & "\Parameter Files"
            SaveFileDialog.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

    Private Sub SaveFileDialog_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog.FileOk
        Dim FileName As String = SaveFileDialog.FileName
        Dim G, i As Int16
        Try
            ' Passing False overwrites any existing file, and the text is written as UTF-16
            ' through Encoding.Unicode.
            Using MyParaFile As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(FileName, False, System.Text.Encoding.Unicode)
                '填充第一行固定文字
                MyParaFile.WriteLine("Address code,Function code,Name,Current Value,Default Value,Magnification,Modify level,Data symbol,Display level,Min.,Max.,Parameter setting range")
                ' Groups 0 to 17 are saved. Within each group, codes run from 0 up to the first
                ' empty function code. The header line is the one the loader skips.
                For G = 0 To 17 Step 1
                    i = 0
                    Do While CurrentEditDrive.Para(G, i).ParaName <> ""
                        ' Fields are written in the same 12-column order the loader reads. Only
                        ' the comment is wrapped in double quotes, so commas inside it stay one
                        ' field when the file is reloaded.
                        Dim AllParas As String = CurrentEditDrive.Para(G, i).Addr & "," & CurrentEditDrive.Para(G, i).ParaName & "," & CurrentEditDrive.Para(G, i).Desc & "," & CurrentEditDrive.Para(G, i).MemoryValue & "," & CurrentEditDrive.Para(G, i).DefaultValue & "," & CurrentEditDrive.Para(G, i).Exponent & "," & CurrentEditDrive.Para(G, i).CanWrite & "," & CurrentEditDrive.Para(G, i).Signed & "," & CurrentEditDrive.Para(G, i).Style & "," & CurrentEditDrive.Para(G, i).Min & "," & CurrentEditDrive.Para(G, i).Max & ",""" & CurrentEditDrive.Para(G, i).Common & """"
                        MyParaFile.WriteLine(AllParas)
                        i = i + 1
                    Loop
                Next

                ' Close flushes the text; End Using then disposes the writer.
                MyParaFile.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Sub

#End Region

#Region "Download selected parameters to the selected inverter"

    ''' <summary>
    ''' Asks for confirmation, writes the fixed codes, then writes every writable, non-reserved
    ''' entry in group and code order, with a progress dialog and cancel. True once the whole pass
    ''' has run.
    ''' </summary>
    Private Function DownloadToINV() As Boolean
        Dim G, i As Int16
        ' Holds each write result. Values above UShort.MaxValue (65535) count as failures and go
        ' to InfoTip; anything in the 16-bit range counts as success.
        Dim DError As Int32

        Try
            ' Returns False, the default, on an empty list or a No answer, and OK then leaves the
            ' dialog open.
            If ListView_Parameters.Items.Count <= 0 Then
                Exit Function
            Else
                If MessageBox.Show("The action will download all the value of function code in the list to the selected inverter, this will cover the inverter current Settings." & vbCrLf & "Advice: Stop the inverter first before doing this!" & vbCrLf & vbCrLf & "OK to proceed?", "Download parameters to inverter", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Function
            End If

            Dialog_Progress.ProgressBar.Minimum = 0    '设置进度条的最小值
            ' Ten extra steps cover the fixed writes, which set the bar between 0 and 8. The loop
            ' then adds one per entry, capped at Maximum; with 50 rows, Maximum is 60.
            Dialog_Progress.ProgressBar.Maximum = ListView_Parameters.Items.Count + 10  '设置进度条的最大值
            Dialog_Progress.Show(Me)
            ' DoEvents lets the modeless progress dialog paint before the blocking writes begin.
            System.Windows.Forms.Application.DoEvents()
            Dialog_Progress.Text = "Downloading parameters to invert..."

            'Write Reset to 0.0 
            Dialog_Progress.ProgressBar.Value = 0
            ' Group 0 code 10 goes first, then 3.07, 3.05 and 4.15 to 4.30, ahead of the full
            ' pass. A failure here only shows InfoTip and continues. These codes are written again
            ' in the loop when writable and not reserved.
            DError = WriteFuncToINV(Drive(DriveAddress), 0, 10, CurrentEditDrive.Para(0, 10).MemoryValue)
            If DError > UShort.MaxValue Then InfoTip(DError)

            'Write Function code 3.07 length unit to Drive
            Dialog_Progress.ProgressBar.Value = 1
            DError = WriteFuncToINV(Drive(DriveAddress), 3, 7, CurrentEditDrive.Para(3, 7).MemoryValue)
            If DError > UShort.MaxValue Then InfoTip(DError)

            '''Write Function code 3.05 Input power factor to Drive
            Dialog_Progress.ProgressBar.Value = 3
            DError = WriteFuncToINV(Drive(DriveAddress), 3, 5, CurrentEditDrive.Para(3, 5).MemoryValue)
            If DError > UShort.MaxValue Then InfoTip(DError)

            '''Write Function code 4.15 Selection of motor No.1 to Drive
            Dialog_Progress.ProgressBar.Value = 4
            DError = WriteFuncToINV(Drive(DriveAddress), 4, 15, CurrentEditDrive.Para(4, 15).MemoryValue)
            If DError > UShort.MaxValue Then InfoTip(DError)

            '''Write Function code 4.20 Selection of motor No.2 to Drive
            Dialog_Progress.ProgressBar.Value = 5
            DError = WriteFuncToINV(Drive(DriveAddress), 4, 20, CurrentEditDrive.Para(4, 20).MemoryValue)
            If DError > UShort.MaxValue Then InfoTip(DError)

            '''Write Function code 4.25 Selection of motor No.3 to Drive
            Dialog_Progress.ProgressBar.Value = 6
            DError = WriteFuncToINV(Drive(DriveAddress), 4, 25, CurrentEditDrive.Para(4, 25).MemoryValue)
            If DError > UShort.MaxValue Then InfoTip(DError)

            '''Write Function code 4.30 Selection of motor No.4 to Drive
            Dialog_Progress.ProgressBar.Value = 7
            DError = WriteFuncToINV(Drive(DriveAddress), 4, 30, CurrentEditDrive.Para(4, 30).MemoryValue)
            If DError > UShort.MaxValue Then InfoTip(DError)

            '''''Write all Function codes in INI.listview one by one
            Dialog_Progress.ProgressBar.Value = 8

            G = 0
            i = 0
            ' Uses the same group and code walk as the list builder, but over the array, so rows
            ' hidden by the filter are still downloaded.
            Do While CurrentEditDrive.Para(G, i).Desc <> ""
                Do While CurrentEditDrive.Para(G, i).Desc <> ""
                    Dialog_Progress.Text = "Downloading" & CurrentEditDrive.Para(G, i).ParaName & "to inverter..."
                    '取消按钮被按下
                    If Dialog_Progress.bCanceled = True Then
                        '在项目属性里设置了“应该关闭的窗体”，不用设置,否则窗体无法关闭
                        Dialog_Progress.Close()
                        ' Cancel is checked once per entry, before that entry's write. Returning
                        ' False keeps the download dialog open.
                        MessageBox.Show("This download action has been cancelled.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Function
                    End If
                    ' Reserved entries and entries with CanWrite 2 are not written but still
                    ' advance the bar.
                    If CurrentEditDrive.Para(G, i).Desc <> "Reserved" Then
                        If CurrentEditDrive.Para(G, i).CanWrite <> 2 Then
                            DError = WriteFuncToINV(Drive(DriveAddress), G, i, CurrentEditDrive.Para(G, i).MemoryValue)
                            If DError > UShort.MaxValue Then
                                InfoTip(DError)
                                ' A failed write asks whether to continue. No closes the progress
                                ' dialog and returns False; Yes moves on to the next entry.
                                If MessageBox.Show("Function Code " & CurrentEditDrive.Para(G, i).ParaName & ": " & CurrentEditDrive.Para(G, i).Desc & vbCrLf & "is failed to be written to inverter,OK to proceed?", "Writting failure", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                    Dialog_Progress.Close()
                                    Exit Function
                                End If
                            End If
                        End If
                    End If
                    If Dialog_Progress.ProgressBar.Value < Dialog_Progress.ProgressBar.Maximum Then
                        Dialog_Progress.ProgressBar.Value = Dialog_Progress.ProgressBar.Value + 1
                    End If
                    i = i + 1
                Loop
                G = G + 1
                i = 0
            Loop

            ' True only after the whole walk finishes; the caller then closes this dialog with OK.
            Dialog_Progress.Close()
            Return True

        Catch ex As Exception
            ' An exception leaves the result False, so the dialog stays open.
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteLog(ex)
        End Try
    End Function

#End Region

End Class
