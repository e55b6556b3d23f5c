' Prepares the main form at startup and handles three of its commands. Loading creates the
' serial-link and printer objects, takes an optional logo and a "url" entry from files beside the
' executable, and calls the two INI readers. It then labels every control in Chinese or English
' from LanguageFlag, builds the columns of the three list views, and probes COM ports 1 to 40. The
' first port that answers is kept in ConnectedPort with cRS232 left open, and Timer1 starts only
' then. Timer2 shows date and time, while the Delete and New handlers edit ListView1 and keep
' Value_num equal to its row count.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "错误处理"
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' scanResult starts at the Integer default of 0 and is set to -1 only inside the scan
        ' loop; intPort is that loop's counter and ends holding the found port when the loop exits
        ' early.
        Dim scanResult As Integer, intPort As Integer
        ' Both shared objects are created here, before any port setting or scan, so every later
        ' access to cRS232 in this method works on this new instance.
        cRS232 = New cRS232()
        misGoldPrinter = New GoldPrinter.MisGoldPrinter()
        ' The logo is optional: without logo.jpg, PictureBox1 keeps its designer image. A Bitmap
        ' built from a file path keeps that file locked while the bitmap is alive.
        Dim info_path As String = Application.StartupPath & "\logo.jpg"
        If File.Exists(info_path) = True Then
            PictureBox1.Image = New Bitmap(info_path)
        End If
        ' Each line of infm.csv is split on commas, and only a line whose first field is exactly
        ' "url" is used, its second field going to str_url. For example, the line "url,abc" gives
        ' str_url = "abc", and a later "url" line overrides an earlier one.
        info_path = Application.StartupPath & "\infm.csv"
        If File.Exists(info_path) = True Then  '打开文件
            Dim info As String = ""
            Dim strValue() As String
            ' Encoding.Default reads the file in the system's ANSI code page, so the file must be
            ' saved in that code page for non-ASCII text to read correctly.
            Dim fsR As New StreamReader(info_path, System.Text.Encoding.Default)
            ' Peek returns -1 at end of stream, so the loop ends there. Because the test is "> 0",
            ' it also stops before a line that begins with a character of code 0.
            While fsR.Peek > 0
                info = fsR.ReadLine()
                strValue = info.Split(","c)
                ' A "url" line with no comma splits into one element, so strValue(1) throws. The
                ' empty Catch drops just that line and the loop goes on reading.
                Try
                    If strValue(0) = "url" Then
                        str_url = strValue(1)
                    End If
                Catch ex As Exception
                End Try
            End While
            fsR.Close()

        End If
        ' 9600 baud, no parity, 8 data bits and 1 stop bit are set before the scan, so every
        ' probed port is opened with these settings.
        cRS232.BaudRate = cRS232.eBaudRates.BR_9600
        cRS232.Parity = cRS232.eDataParity.Parity_None
        cRS232.DataBit = cRS232.eDataBit.Bit_8
        cRS232.StopBit = cRS232.eDataStopBit.StopBit_1
        ' Both INI readers are called as plain methods with Nothing for sender and e. They run
        ' before LanguageFlag is tested below, so anything they set is already in effect for the
        ' labels.
        Call ReadINI_Click(Nothing, Nothing)
        Call ReadINI_Stand(Nothing, Nothing)


        ' Only the value "1" selects the Chinese texts; every other value of LanguageFlag takes
        ' the English branch.
        If LanguageFlag = "1" Then
            LV1_Preview.ToolTipText = "打印预览"
            LV1_PageSet.ToolTipText = "页面设置"
            LV1_Print.ToolTipText = "打印"
            ToolBarButton10.ToolTipText = "打印预览"
            ToolBarButton8.ToolTipText = "打印"
            ToolBarButton9.ToolTipText = "页面设置"
            PrintPToolStripMenuItem1.Text = "打印存储(&P)"
            PageSetupUToolStripMenuItem1.Text = "页面设置(&U)"
            PrintPreviewRToolStripMenuItem1.Text = "打印预览(&E)"
            SaveStorageSToolStripMenuItem.Text = "保存存储(&S)"
            ImportBlockIToolStripMenuItem.Text = "导入存储组数据(&I)"
            PageSetUpUToolStripMenuItem.Text = "页面设置(&U)"
            PrintPreviewRToolStripMenuItem.Text = "打印预览(&R)"
            PrintPToolStripMenuItem.Text = "打印(&P)"
            OpenOToolStripMenuItem.Text = "打开(&O)"
            ChangeStand.Text = "改变试块值"
            TabPage3.Text = "测试数据"
            文件ToolStripMenuItem.Text = "文件(&F)"
            Label_TotalPage.Text = "总页数"
            新建ToolStripMenuItem.Text = "新建(&N)"
            导出ToolStripMenuItem.Text = "保存打值(&V)"
            退出ToolStripMenuItem2.Text = "退出(&X)"
            存储ToolStripMenuItem.Text = "存储(&M)"
            存储状态ToolStripMenuItem.Text = "存储状态(&O)"
            删除ToolStripMenuItem.Text = "删除组(&D)"
            读页数据ToolStripMenuItem.Text = "读存储(&R)"
            选项ToolStripMenuItem.Text = "设置(&U)"
            上下限设置ToolStripMenuItem.Text = "上下限操作(&L)"
            用户校准ToolStripMenuItem.Text = "用户校准(&C)"
            硬度计设置ToolStripMenuItem.Text = "参数设置(&P)"
            帮助ToolStripMenuItem.Text = "帮助(&H)"
            用户指南ToolStripMenuItem.Text = "用户指南(&U)"
            联系我们ToolStripMenuItem.Text = "联系我们(&E)"
            关于ToolStripMenuItem.Text = "关于(&A)"
            LabelStuffSelect.Text = "冲击方向："
            btnCancel.Text = "取消"
            LabelStand.Text = "试块值："
            btnOK.Text = "校准"
            ToolTip1.SetToolTip(btnOK, "请进入硬度计 ""数据传输""界面")
            GroupBox3.Text = "请选择平均次数"
            Button5times.Text = "5次平均"
            Button4times.Text = "4次平均"
            Button3times.Text = "3次平均"
            Button1.Text = "用户校准值恢复出厂设置"
            ToolTip1.SetToolTip(Button1, "用户校准")
            lblHardnes_2.Text = "单位:"
            Label8.Text = "上限报警:"
            Label7.Text = "下限报警:"
            Button_LimitRead.Text = "读取"
            Button_LimitSet.Text = "修改"
            Label_TotalNum.Text = "数据个数"
            Button_GroupDelete.Text = "删除"
            ToolTip1.SetToolTip(NumericUpDown3, "最大 999")
            Label_GroupDelete.Text = "组号"
            Label_GroupNum.Text = "组号"
            Label_ResidualGroup.Text = "未使用组数是"
            Label_GroupCoun.Text = "已使用组数是"
            Button_GroupRead.Text = "读取"
            ButtonPortCheck.Text = "检验端口"
            LV1_New.ToolTipText = "新建"
            LV1_Delete.ToolTipText = "删除一行"
            LV1_Export.ToolTipText = "保存"
            MeanTime0.ToolTipText = "不平均"
            MeanTime3.ToolTipText = "3次平均"
            MeanTime4.ToolTipText = "4次平均"
            MeanTime5.ToolTipText = "5次平均"
            MeanTime6.ToolTipText = "6次平均"
            MeanTime7.ToolTipText = "7次平均"
            TabPage4.Text = "参数"
            ButtonSetRead.Text = "读取"
            GroupBox6.Text = "当前参数"
            LabelSetAve.Text = "平均数"
            ButtonSetChange.Text = "修改"
            LabelSetDirection.Text = "冲击方向"
            LabelSetStuff.Text = "材料"
            GroupBox5.Text = "设置参数"
            ' The list is cleared before filling, so it holds exactly ten materials, M1 to M10 in
            ' order. The English branch fills the same ten in the same order, so a selected index
            ' names the same material in either language.
            ComboBox_NewStuff.Items.Clear()
            ComboBox_NewStuff.Items.AddRange(New Object() {"M1 碳钢和铸钢", "M2 合金工具钢", "M3 不锈钢", "M4 灰铸铁", "M5 球墨铸铁", "M6 铸铝", "M7 黄铜", "M8 青铜", "M9 铜合金", "M10 锻钢"})
            ComboBox_NewAve.Items.Clear()
            ' The six averaging choices appear in the same order in both languages, starting with
            ' the no-average entry, so an index means the same choice whichever text is shown.
            ComboBox_NewAve.Items.AddRange(New Object() {"不平均", "3次平均", "4次平均", "5次平均", "6次平均", "7次平均"})
            LabelSetUnit.Text = "单位"
            TabPage5.Text = "存储"
            TabPage8.Text = "存储状态"
            LabelMemorySpace.Text = "可用空间"
            TabPage9.Text = "存储数据"
            ToolBarButton1.ToolTipText = "新建"
            ToolBarButton3.ToolTipText = "查看"
            ToolBarButton4.ToolTipText = "停止"
            ToolBarButton5.ToolTipText = "保存"
            TabPage10.Text = "删除组"
            WantDelBlock.Text = "删除组"
            TabPage6.Text = "上下限"
            TabPage7.Text = "校准"
            Label_ave.Text = "平均值"
            TBAve_New.ToolTipText = "新建"
            ToolBarButton2.ToolTipText = "删除一行"
            Label_Down90.Text = "垂直向下"
            tbtnTestData.ToolTipText = "测试数据"
            tbtnSetUp.ToolTipText = "设置"
            tbtnStorage.ToolTipText = "存储"
            tbtnL.ToolTipText = "上下限"
            tbtnCalibration.ToolTipText = "用户校准"
            tbtnContactUs.ToolTipText = "联系我们"
            tbtnGuide.ToolTipText = "用户指南"
            tbtnAbout.ToolTipText = "关于"
            Label_bianhao.Text = "编号"
            Label_bujian.Text = "部件"
            Label_caozuoyuan.Text = "操作员"
            Button_Edit.Text = "编辑"
            Button_Save.Text = "确认"
            LanguageToolStripMenuItem.Text = "语言(&L)"
            ' Text here is the form's own title bar caption.
            Text = "Leeb hardness tester 上位机"
            LabelForProbe.Text = "探头"
        Else
            LV1_Preview.ToolTipText = "Print Preview"
            LV1_PageSet.ToolTipText = "Page Setup"
            LV1_Print.ToolTipText = "Print"
            ToolBarButton10.ToolTipText = "Print Preview"
            ToolBarButton8.ToolTipText = "Print"
            ToolBarButton9.ToolTipText = "Page Setup"
            PrintPToolStripMenuItem1.Text = "Print(&P)"
            PageSetupUToolStripMenuItem1.Text = "Page Setup(&U)"
            PrintPreviewRToolStripMenuItem1.Text = "Print Preview(&E)"
            SaveStorageSToolStripMenuItem.Text = "Save Storage(&S)"
            ImportBlockIToolStripMenuItem.Text = "Import Store Files(&I)"
            PageSetUpUToolStripMenuItem.Text = "Page Setup(&U)"
            PrintPreviewRToolStripMenuItem.Text = "Print Preview(&R)"
            PrintPToolStripMenuItem.Text = "Print(&P)"
            OpenOToolStripMenuItem.Text = "Open(&O)"
            ChangeStand.Text = "Change"
            TabPage3.Text = "Test Data"
            文件ToolStripMenuItem.Text = "File(&F)"
            Label_TotalPage.Text = "Number of total page"
            新建ToolStripMenuItem.Text = "New(&N)"
            导出ToolStripMenuItem.Text = "Save Value(&V)"
            退出ToolStripMenuItem2.Text = "Exit(&X)"
            存储ToolStripMenuItem.Text = "Storage(&M)"
            存储状态ToolStripMenuItem.Text = "Storage State(&O)"
            删除ToolStripMenuItem.Text = "Delete(&D)"
            读页数据ToolStripMenuItem.Text = "Read Stored(&R)"
            选项ToolStripMenuItem.Text = "Set Up(&U)"
            上下限设置ToolStripMenuItem.Text = "Limits of Operation(&L)"
            用户校准ToolStripMenuItem.Text = "User calibration(&C)"
            硬度计设置ToolStripMenuItem.Text = "Parameter Setting(&P)"
            帮助ToolStripMenuItem.Text = "Help(&H)"
            用户指南ToolStripMenuItem.Text = "User's Guide(&U)"
            联系我们ToolStripMenuItem.Text = "Contact Us(&E)"
            关于ToolStripMenuItem.Text = "About(&A)"
            LabelStuffSelect.Text = "Impact Direction："
            btnCancel.Text = "Cancel"
            LabelStand.Text = "Standard value："
            btnOK.Text = "Calibration"
            ToolTip1.SetToolTip(btnOK, "Sclerometer interface in the ""Data transfer""")
            GroupBox3.Text = "Please select mean time of average"
            Button5times.Text = "5 times"
            Button4times.Text = "4 times"
            Button3times.Text = "3 times"
            Button1.Text = "Restore the factory setting"
            ToolTip1.SetToolTip(Button1, "User Calibration")
            lblHardnes_2.Text = "Hardness Scale:"
            Label8.Text = "Upper limit:"
            Label7.Text = "Lower limit:"
            Button_LimitRead.Text = "Read"
            Button_LimitSet.Text = "Modify"
            Label_TotalNum.Text = "Number of total data"
            Button_GroupDelete.Text = "Delete"
            ToolTip1.SetToolTip(NumericUpDown3, "Max 999")
            Label_GroupDelete.Text = "Block No."
            Label_GroupNum.Text = "Block No."
            Label_ResidualGroup.Text = "Total number of not used block is"
            Label_GroupCoun.Text = "Total number of used block is"
            Button_GroupRead.Text = "Read"
            LV1_New.ToolTipText = "New"
            LV1_Delete.ToolTipText = "Delete"
            LV1_Export.ToolTipText = "Save"
            ButtonPortCheck.Text = "Check Device"
            MeanTime0.ToolTipText = "0 Time"
            MeanTime3.ToolTipText = "3 Times"
            MeanTime4.ToolTipText = "4 Times"
            MeanTime5.ToolTipText = "5 Times"
            MeanTime6.ToolTipText = "6 Times"
            MeanTime7.ToolTipText = "7 Times"
            TabPage4.Text = "Parameter"
            ButtonSetRead.Text = "Read"
            GroupBox6.Text = "Currently"
            LabelSetAve.Text = "Mean Time"
            ButtonSetChange.Text = "Modify"
            LabelSetDirection.Text = "Impact Direction"
            LabelSetStuff.Text = "Material"
            GroupBox5.Text = "Preinstall"
            ComboBox_NewStuff.Items.Clear()
            ComboBox_NewStuff.Items.AddRange(New Object() {"M1 Steel/Cast Steel", "M2 Alloy Tool Steel", "M3 Stainless Steel", "M4 Lamellar Iron", "M5 Nodular Iron", "M6 Cast Aluminum", "M7 Brass", "M8 Bronze", "M9 Wrought Copper", "M10 Forging Steel"})
            ComboBox_NewAve.Items.Clear()
            ComboBox_NewAve.Items.AddRange(New Object() {"0 time", "3 times", "4 times", "5 times", "6 times", "7 times"})
            LabelSetUnit.Text = "Hardness Scale"
            TabPage5.Text = "Storage"
            TabPage8.Text = "Storage state"
            LabelMemorySpace.Text = "Available storage space"
            TabPage9.Text = "Stored data"
            ToolBarButton1.ToolTipText = "New"
            ToolBarButton3.ToolTipText = "Read"
            ToolBarButton4.ToolTipText = "Stop"
            ToolBarButton5.ToolTipText = "Save"
            TabPage10.Text = "Delete block"
            WantDelBlock.Text = "Delete block"
            TabPage6.Text = "Limits"
            TabPage7.Text = "Calibration"
            Label_ave.Text = "Mean value"
            TBAve_New.ToolTipText = "New"
            ToolBarButton2.ToolTipText = "Delete"
            Label_Down90.Text = "Downward"
            tbtnTestData.ToolTipText = "Test Value"
            tbtnSetUp.ToolTipText = "Set Up"
            tbtnStorage.ToolTipText = "Storage"
            tbtnL.ToolTipText = "Limits"
            tbtnCalibration.ToolTipText = "User Calibration"
            tbtnContactUs.ToolTipText = "Contact Us"
            tbtnGuide.ToolTipText = "User's Guide "
            tbtnAbout.ToolTipText = "About"
            Label_bianhao.Text = "Ref No."
            Label_bujian.Text = "Parts"
            Label_caozuoyuan.Text = "Operator"
            Button_Edit.Text = "Edit"
            Button_Save.Text = "OK"
            LanguageToolStripMenuItem.Text = "Language(&L)"
            Text = "Leeb hardness tester PC system"
            LabelForProbe.Text = "Probe"
        End If

        ' At start only Button_Save is enabled, and Button_Edit stays disabled.
        Button_Save.Enabled = True
        Button_Edit.Enabled = False
        ' fTimer is set True here and tested after a successful scan, so in this method Timer1
        ' always starts when a port is found.
        fTimer = True
        If LanguageFlag = "1" Then
            ' ListView1 gets eight columns, ListView2 seven and ListView3 five. The first
            ' ListView1 column holds the row number that LV1_Delete_Click rewrites through
            ' sub-item 0, so column order fixes the sub-item indices.
            ListView1.Columns.Add(New ColHeader("序号", 40, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("材料", 75, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("冲击方向", 90, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("单 位", 75, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("上下限报警", 40, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader(" 值 ", 75, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader(" ", 75, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("探头", 75, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("组号", 70, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("页号", 65, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("序号", 50, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("材料", 80, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("冲击方向", 65, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("单 位", 50, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader(" 值 ", 50, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader("序号", 40, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader("材料", 75, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader("冲击方向", 100, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader("单 位", 85, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader(" 值 ", 75, HorizontalAlignment.Center, True))

        Else

            ' The English headers keep the same column count, order and widths as the Chinese
            ' ones, so code that indexes sub-items works the same in both languages.
            ListView1.Columns.Add(New ColHeader("No.", 40, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("Material", 75, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("Impact Direction", 90, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("Hardness Scale", 75, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("Limit Alarm", 40, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader(" Value ", 75, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader(" ", 75, HorizontalAlignment.Center, True))
            ListView1.Columns.Add(New ColHeader("Probe", 75, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("Group No.", 70, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("Page No.", 65, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("No.", 50, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("Material", 80, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("Impact Direction", 65, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("Hardness Scale", 50, HorizontalAlignment.Center, True))
            ListView2.Columns.Add(New ColHeader("Value", 50, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader("No.", 40, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader("Material", 75, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader("Impact Direction", 100, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader("Hardness Scale", 85, HorizontalAlignment.Center, True))
            ListView3.Columns.Add(New ColHeader(" Value ", 75, HorizontalAlignment.Center, True))
        End If

        ' PortFlag is cleared first, so a True seen inside the loop can only come from a port
        ' opened during this scan.
        cRS232.PortFlag = False
        ' Ports are tried in ascending order, and the lowest-numbered one that sets PortFlag wins.
        ' A port that throws on open is swallowed by the empty Catch, and the next number is
        ' tried.
        For intPort = 1 To 40
            Try
                cRS232.CommPort = intPort
                ' The assignment flips the open state: with the port closed, this requests an open
                ' on the CommPort just set.
                cRS232.PortOpen = Not cRS232.PortOpen
                If cRS232.PortFlag = True Then
                    ' On a hit the loop exits at once, so the ports above the found one are never
                    ' touched.
                    scanResult = -1

                    ConnectedPort = intPort
                    Exit For

                End If

            Catch ex As Exception

            End Try
        Next intPort
        ' scanResult starts at 0 and becomes -1 only on a hit, so 0 here means no port in 1 to 40
        ' answered.
        If scanResult = -1 Then


            ' A green connect icon marks success; the failure branch sets the gray one instead.
            ButtonPortCheck.Image = My.Resources.connect_green

            ' ConnectedPort keeps the found port number; CommPort is set back to it before the final open.
            cRS232.CommPort = ConnectedPort


            If LanguageFlag = "1" Then
                ' Status panel 0 shows the found port number; a hit on port 3, for example, shows
                ' "COM：3" in English.
                StatusBar1.Panels(0).Text = "端口是：" & ConnectedPort
            Else
                StatusBar1.Panels(0).Text = "COM：" & ConnectedPort

            End If
            ' The port is opened explicitly on ConnectedPort once the scan has ended, and cRS232
            ' stays open for the rest of the session.
            cRS232.PortOpen = True
            ' fTimer was set True just above, so Timer1 is enabled here with a 500 ms interval
            ' whenever a port was found.
            If fTimer Then
                Timer1.Interval = 500
                Timer1.Enabled = True
            End If
            ' Timer2 and Timer3 get a 500 ms interval but are not enabled in this method. On
            ' failure they keep their designer intervals.
            Timer2.Interval = 500
            Timer3.Interval = 500

            ' ListView3 gets grid lines only when a device was found.
            ListView3.GridLines = True

        Else

            ' On failure Timer1 is never enabled by this method, and the message box blocks the
            ' rest of loading until it is dismissed.
            ButtonPortCheck.Image = My.Resources.connect_gray

            If LanguageFlag = "1" Then
                Call MsgBox(" 检测设备连接失败", MsgBoxStyle.Exclamation, "端口")
                StatusBar1.Panels(0).Text = "连接失败，请检查端口配置"
            Else
                Call MsgBox("Test equipment connection failed.", MsgBoxStyle.Exclamation, "Error")
                StatusBar1.Panels(0).Text = "Connection failed. Please check the port."
            End If

        End If
    End Sub

    '状态栏显示：日期，时间

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Every tick writes the current date and time in the current culture's short date and long
        ' time formats. The status bar needs at least three panels, since index 2 is written.
        If LanguageFlag = "1" Then
            StatusBar1.Panels(1).Text = "日期:" & Now.ToShortDateString
            StatusBar1.Panels(2).Text = "时间:" & Now.ToLongTimeString
        Else
            StatusBar1.Panels(1).Text = "Date:" & Now.ToShortDateString
            StatusBar1.Panels(2).Text = "Time:" & Now.ToLongTimeString
        End If


    End Sub

    '删除行

    Private Sub LV1_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' i counts from 1 to the new row count while the rows are renumbered.
        Dim i As Integer
        ' SelectedItems(0) throws when no row is selected; the Catch then skips the decrement, so
        ' the counter stays unchanged.
        Try
            ' Value_num is the row count of ListView1.
            If Value_num > 0 Then
                ' The first selected row is removed. Value_num drops by one only after the removal
                ' succeeds, so the count stays equal to the row count.
                ListView1.Items.Remove(ListView1.SelectedItems(0))
                Value_num = Value_num - 1
                ' Renumbers every row from 1. With rows 1 to 4 and row 2 deleted, Value_num
                ' becomes 3 and the remaining rows show 1, 2, 3 in list order.
                For i = 1 To Value_num
                    ' The Integer i is converted to String implicitly when assigned to Text.
                    ListView1.Items.Item(i - 1).SubItems.Item(0).Text = i
                Next
            End If
        Catch Ex As Exception

        End Try
    End Sub

    '清空一栏

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建ToolStripMenuItem.Click
        ' With Value_num at 0 there is nothing to clear, so no prompt appears and Timer1 is left
        ' as it is.
        If Value_num > 0 Then
            Dim value, sign As String
            Dim result As MsgBoxResult
            If LanguageFlag = "1" Then
                value = "是否新建测试表格？"

            Else
                value = "Sure to create a new test form?"

            End If
            ' The box offers OK and Cancel, and only an OK result leads to the clear below.
            Dim button As MsgBoxStyle = MsgBoxStyle.OkCancel
            If LanguageFlag = "1" Then
                sign = "新建"

            Else
                sign = "New"
            End If

            ' The prompt text and caption follow LanguageFlag the same way as the labels: "1"
            ' shows Chinese, any other value shows English.
            result = MsgBox(value, button, sign)
            ' Only OK clears; Cancel or closing the box keeps the rows and the row count.
            If result = MsgBoxResult.Ok Then
                ' Timer1 is stopped while the list and the row count are reset and then restarted,
                ' so after a confirmed clear Timer1 is enabled even if it was off before.
                Timer1.Enabled = False
                ListView1.Items.Clear()
                Value_num = 0
                Timer1.Enabled = True
            End If
        End If

    End Sub


#End Region

End Class
