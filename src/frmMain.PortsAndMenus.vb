' Part of the main form that finds the tester's serial port, confirms it with a handshake, sends
' job details to the device, switches tabs from menus, starts printing and block export or import,
' and loads saved CSV records into the list. The port scan opens ports 1 to 50 in turn and calls
' Handshake_Click on each. The handshake writes "G" and sets PortFlagAgain, which the scan reads
' to choose ConnectedPort. Timer1 is stopped during the scan and the handshake, and a successful
' handshake restarts it. Save and Edit lock and unlock the three job text boxes in turn.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Port number chosen by the last successful scan; no other shown method assigns it.
    ''' </summary>
    Public ConnectedPort As Integer
    ''' <summary>
    ''' Running count of rows added to ListView1 here: seven per Button3 click and one per accepted
    ''' CSV data row.
    ''' </summary>
    Dim Value_num As Integer
    Public Event DataCome As DataComeEventHandler
    ''' <summary>
    ''' Set True only by a successful handshake in Handshake_Click; the port scan reads it to decide
    ''' whether the current port answered.
    ''' </summary>
    Public PortFlagAgain As Boolean
    Dim str_url As String
    ''' <summary>
    ''' When True, a successful scan also sets Timer1's interval to 500 ms.
    ''' </summary>
    Dim fTimer As Boolean      '定时器标记

    ''' <summary>
    ''' Print helper shared by both page-setup menu items; it is disposed and released when the form
    ''' closes.
    ''' </summary>
    Dim misGoldPrinter As GoldPrinter.MisGoldPrinter

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_bianhao As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_bujian As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_caozuoyuan As System.Windows.Forms.TextBox
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Timer3 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Signature of DataCome: the sender, the received bytes and the kind of event.
    ''' </summary>
    Public Delegate Sub DataComeEventHandler(ByVal Sender As Object, ByVal ba() As Byte, ByVal et As EventType)

    ''' <summary>
    ''' Kinds of DataCome event with explicit values, so renumbering changes any value that is
    ''' stored or compared as an integer.
    ''' </summary>
    Public Enum EventType As Integer
        Online = 1
        DataArrive = 2
        InitData = 9
        ComError = 10
        Offline = 20
    End Enum


    Private Sub ButtonPortCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPortCheck.Click
        Timer1.Enabled = False
        ' Cleared so that a handshake from an earlier scan does not count for a port of this one.
        PortFlagAgain = False
        ' Stays 0 unless a port passes the handshake, including when every try throws; -1 marks
        ' success.
        Dim error_code As Integer
        ' Exceptions from a port that cannot be opened are swallowed, and the scan moves on to the
        ' next number.
        For portcontact As Integer = 1 To 50
            Try
                cRS232.CommPort = portcontact
                ' Closes the port left open by the last try or scan, then opens this one; no
                ' prompt is raised if the port is already taken.
                cRS232.PortOpen = False  '关闭端口，不提示是否指定端口被占用
                cRS232.PortOpen = True
                ' Only a port whose PortFlag is set after opening gets the handshake.
                If cRS232.PortFlag Then
                    ' Runs the "G" handshake on this port; PortFlagAgain tells the result.
                    Handshake_Click(Nothing, Nothing)
                    If PortFlagAgain = True Then          '通过握手讯号判断
                        error_code = -1


                        ConnectedPort = portcontact
                        ' Leaves the loop with the answering port still open, so later ports are
                        ' not touched.
                        Exit For
                    Else
                        error_code = 0
                    End If

                End If
            Catch ex As Exception
            End Try
        Next
        ' On success the found port is applied again and opened. The status bar text is Chinese
        ' when LanguageFlag is "1" and English otherwise.
        If error_code = -1 Then
            cRS232.CommPort = ConnectedPort
            ButtonPortCheck.Image = My.Resources.connect_green
            If LanguageFlag = "1" Then
                StatusBar1.Panels.Item(0).Text = "端口是：" & cRS232.CommPort
            Else
                StatusBar1.Panels.Item(0).Text = "COM：" & cRS232.CommPort
            End If

            cRS232.PortOpen = True

            ' Handshake_Click has already enabled Timer1 on success. This branch only sets its
            ' interval, and only when fTimer is set.
            If fTimer Then

                Timer1.Interval = 500
                Timer1.Enabled = True
            End If
            ' Timer2 and Timer3 get 500 ms intervals here but are not enabled.
            Timer2.Interval = 500
            Timer3.Interval = 500
        Else
            PortFlagAgain = False
            ButtonPortCheck.Image = My.Resources.connect_gray
            If LanguageFlag = "1" Then
                StatusBar1.Panels.Item(0).Text = "连接失败，请检查端口配置"
            Else
                StatusBar1.Panels.Item(0).Text = "Connection failed, please check the port."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the number, part and operator fields in that order and shows a message only for the
    ''' first empty one. With the port open, it sends each field as its own line with a 300 ms pause
    ''' after every write. Both language branches do the same work and differ only in message text.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        If LanguageFlag = "1" Then
            If TextBox_bianhao.Text = "" Then
                MsgBox("请填写编号信息", MsgBoxStyle.Exclamation, "保存")
            Else
                If TextBox_bujian.Text = "" Then
                    MsgBox("请填写部件信息", MsgBoxStyle.Exclamation, "保存")
                Else
                    If TextBox_caozuoyuan.Text = "" Then
                        MsgBox("请填写操作员信息", MsgBoxStyle.Exclamation, "保存")
                    Else
                        If cRS232.PortOpen Then
                            ButtonPortCheck.Image = My.Resources.connect_green
                            ' Each command is one letter followed by the field text and a line
                            ' feed. For example, number "A12" goes out as "UA12" plus LF.
                            cRS232.WriteData("U" & TextBox_bianhao.Text & vbLf)
                            cRS232.TimeDelay(300)
                            cRS232.WriteData("F" & TextBox_bujian.Text & vbLf)
                            cRS232.TimeDelay(300)
                            cRS232.WriteData("Q" & TextBox_caozuoyuan.Text & vbLf)
                            cRS232.TimeDelay(300)
                        Else
                            ButtonPortCheck.Image = My.Resources.connect_gray
                            If LanguageFlag = "1" Then
                                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
                            Else
                                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
                            End If

                            PortFlagAgain = False
                        End If
                        ' The fields are locked and Edit is enabled whether or not the port was
                        ' open, so a closed port still ends in the saved state.
                        TextBox_bianhao.Enabled = False
                        TextBox_bujian.Enabled = False
                        TextBox_caozuoyuan.Enabled = False
                        Button_Edit.Enabled = True
                        Button_Save.Enabled = False
                    End If
                End If
            End If
        Else
            ' The English branch mirrors the Chinese one step for step.
            If TextBox_bianhao.Text = "" Then
                MsgBox("Please fill out the Ref No.", MsgBoxStyle.Exclamation, "Tips")
            Else
                If TextBox_bujian.Text = "" Then
                    MsgBox("Please fill out the Parts information.", MsgBoxStyle.Exclamation, "Tips")
                Else
                    If TextBox_caozuoyuan.Text = "" Then
                        MsgBox("Please fill out the Operator information.", MsgBoxStyle.Exclamation, "Tips")
                    Else
                        If cRS232.PortOpen Then
                            ButtonPortCheck.Image = My.Resources.connect_green
                            cRS232.WriteData("U" & TextBox_bianhao.Text & vbLf)
                            cRS232.TimeDelay(300)
                            cRS232.WriteData("F" & TextBox_bujian.Text & vbLf)
                            cRS232.TimeDelay(300)
                            cRS232.WriteData("Q" & TextBox_caozuoyuan.Text & vbLf)
                            cRS232.TimeDelay(300)
                        Else
                            ButtonPortCheck.Image = My.Resources.connect_gray
                            If LanguageFlag = "1" Then
                                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
                            Else
                                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
                            End If

                            PortFlagAgain = False
                        End If
                        TextBox_bianhao.Enabled = False
                        TextBox_bujian.Enabled = False
                        TextBox_caozuoyuan.Enabled = False
                        Button_Edit.Enabled = True
                        Button_Save.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverses the lock applied by Save so that the fields can be changed and saved again.
    ''' </summary>
    Private Sub Button_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Edit.Click
        TextBox_bianhao.Enabled = True
        TextBox_bujian.Enabled = True
        TextBox_caozuoyuan.Enabled = True
        Button_Edit.Enabled = False
        Button_Save.Enabled = True
    End Sub

    ''' <summary>
    ''' This and the following tab-menu handlers only change the selected pages of TabControl2 and,
    ''' for TabPage5, of TabControl3. They read and send nothing.
    ''' </summary>
    Private Sub 存储状态ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存储状态ToolStripMenuItem.Click
        TabControl2.SelectedTab = TabPage5
        TabControl3.SelectedTab = TabPage8
    End Sub

    Private Sub 删除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem.Click
        TabControl2.SelectedTab = TabPage5
        TabControl3.SelectedTab = TabPage10
    End Sub

    Private Sub 读页数据ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 读页数据ToolStripMenuItem.Click
        TabControl2.SelectedTab = TabPage5
        TabControl3.SelectedTab = TabPage9
    End Sub

    Private Sub 硬度计设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 硬度计设置ToolStripMenuItem.Click
        TabControl2.SelectedTab = TabPage4
    End Sub

    Private Sub 用户校准ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 用户校准ToolStripMenuItem.Click
        TabControl2.SelectedTab = TabPage7
    End Sub

    Private Sub 上下限设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上下限设置ToolStripMenuItem.Click
        TabControl2.SelectedTab = TabPage6
    End Sub

    ''' <summary>
    ''' The print and preview items call the same Print method and differ only in the Boolean they
    ''' pass. The block items below do the same with BlockPrint.
    ''' </summary>
    Private Sub PrintPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPToolStripMenuItem.Click
        Print(True)
    End Sub

    Private Sub PageSetUpUToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetUpUToolStripMenuItem.Click
        misGoldPrinter.PageSetup()
    End Sub

    Private Sub PrintPreviewRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewRToolStripMenuItem.Click
        Print(False)
    End Sub

    ''' <summary>
    ''' Shows TabPage9 before calling the export handler directly, with no sender or event
    ''' arguments.
    ''' </summary>
    Private Sub SaveStorageSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveStorageSToolStripMenuItem.Click
        TabControl2.SelectedTab = TabPage5
        TabControl3.SelectedTab = TabPage9
        Call ButtonBlockExport_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Clears first and then imports. Both handlers are called directly with Nothing arguments, in
    ''' that order.
    ''' </summary>
    Private Sub ImportBlockIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportBlockIToolStripMenuItem.Click
        TabControl2.SelectedTab = TabPage5
        TabControl3.SelectedTab = TabPage9
        Call Me.ButtonClear2_Click(Nothing, Nothing)
        Call ButtonImport_Click(Nothing, Nothing)
    End Sub

    Private Sub PrintPToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PrintPToolStripMenuItem1.Click
        BlockPrint(True)
    End Sub

    Private Sub PageSetupUToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PageSetupUToolStripMenuItem1.Click
        misGoldPrinter.PageSetup()
    End Sub

    Private Sub PrintPreviewRToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PrintPreviewRToolStripMenuItem1.Click
        BlockPrint(False)
    End Sub


    ''' <summary>
    ''' Copies the list into a rows × columns array. With includeColumnText, row 0 holds the column
    ''' titles and items start at row 1. For example, 3 items, 7 columns and a header give a 4×7
    ''' array. A column past an item's last subitem is left Nothing.
    ''' </summary>
    Function ToStringArray(ByVal listView As System.Windows.Forms.ListView, ByVal includeColumnText As Boolean) As String(,)
        Dim lvSize As Integer = listView.Items.Count
        Dim colSize As Integer = listView.Columns.Count
        ' The extra row makes room for the column titles in row 0.
        If includeColumnText Then lvSize += 1

        ' VB array bounds are upper indices, so this makes an lvSize × colSize array. With no
        ' items and no header, both bounds are -1 and the array is empty.
        Dim s(lvSize - 1, colSize - 1) As String
        Dim index, j As Integer
        If includeColumnText Then
            For j = 0 To colSize - 1
                s(0, j) = listView.Columns(j).Text
            Next
            index = 1
        End If


        Dim i As Integer = 0
        ' index counts output rows and i counts items; they differ by one when a header is
        ' written. The loop ends when the output is full, so each item is copied once.
        Do While index < lvSize
            For j = 0 To colSize - 1
                If j < listView.Items(i).SubItems.Count Then s(index, j) = listView.Items(i).SubItems(j).Text
            Next
            index += 1
            i += 1
        Loop

        Return s
    End Function
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Disposes the print helper when the form closes; it is not used after this.
        misGoldPrinter.Dispose()
        misGoldPrinter = Nothing
    End Sub
    ''' <summary>
    ''' Sends "G" plus LF, waits 300 ms, then reads twice and appends both reads to sValue, which
    ''' already holds the two sent characters. That makes the Loop Until test true after the first
    ''' pass, so the body runs once. Success needs sValue to reach 15 characters, which means at
    ''' least 13 received characters across the two reads.
    ''' </summary>
    Private Sub Handshake_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sValue As String = ""
        Dim iLen As Integer
        Dim sData As String = ""
        Timer1.Enabled = False      '关闭定时器
        If cRS232.PortOpen Then
            ButtonPortCheck.Image = My.Resources.connect_green
            sValue = "G" & vbLf                                                                   '再判断通讯
            cRS232.WriteData(sValue)
            cRS232.TimeDelay(300)                                 '延时0.3秒
            Do
                cRS232.ReadData(iLen, sData)    '第1次读取数据
                If iLen > 0 Then
                    ' The first read is appended only when it reports a length. The second is
                    ' appended whatever it returns.
                    sValue &= sData
                End If
                cRS232.ReadData(iLen, sData)    '第2次读取数据
                sValue &= sData
                If sValue.Length >= 15 Then
                    If LanguageFlag = "1" Then
                        MsgBox("Leeb hardness tester 连接成功", MsgBoxStyle.Information, "端口")
                    Else
                        MsgBox("Test Equipment Connection successfully.", MsgBoxStyle.Information, "Port")
                    End If
                    ' On success the flag is set and Timer1 restarts. If the port is open but the
                    ' reply is short, PortFlagAgain keeps its previous value and Timer1 stays off.
                    PortFlagAgain = True                             '设置端口可以，是否要再检查的标记
                    Timer1.Enabled = True      '打开定时器
                    Exit Sub
                End If
            Loop Until sValue.Length > 1
        Else
            ' With the port closed, the icon turns grey, a message is shown and the flag is
            ' cleared.
            ButtonPortCheck.Image = My.Resources.connect_gray
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If

            PortFlagAgain = False
        End If
    End Sub

    ''' <summary>
    ''' Joins the trimmed first-column text of the selected rows with no separator, so rows "1", "2"
    ''' and "3" show as "123". Any exception is swallowed.
    ''' </summary>
    Private Sub ShowSelectedNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim s As String = ""
            For Each livItem As ListViewItem In ListView1.SelectedItems
                s &= livItem.SubItems.Item(0).Text.Trim()
            Next
            MessageBox.Show(s)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 端口选择SToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 端口选择SToolStripMenuItem.Click
        ' Opens Form2 as a modal dialog owned by this form. This handler waits until the dialog
        ' closes.
        Dim m_sub_frm As New Form2    '声明次窗口名称
        m_sub_frm.ShowDialog(Me)          '调用子窗口 
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Reads the whole of c:\1.txt into TextBox1 using the system default encoding.
        Dim rr As New StreamReader("c:\1.txt", System.Text.Encoding.Default)
        TextBox1.Text = rr.ReadToEnd
        rr.Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Appends TextBox1's text and a newline to c:\1.txt, creating the file if it is missing.
        ' StreamWriter's default UTF-8 encoding is used here, while Button2 reads with the system
        ' default encoding.
        Dim rr As New StreamWriter("c:\1.txt", True)
        rr.Flush()
        rr.WriteLine(TextBox1.Text)
        rr.Flush()
        rr.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.ListView1.GridLines = True '显示网格线
        Me.ListView1.View = View.Details '显示细节  

        ' Adds seven fixed sample rows with seven columns each and counts them in Value_num.
        Me.ListView1.Items.Add(New ListViewItem(New String() {"1", "碳钢和铸钢", "↓", "HLD", "574", "574", "1"}))
        Me.ListView1.Items.Add(New ListViewItem(New String() {"2", "碳钢和铸钢", "↓", "HLD", "574", "574", "1"}))
        Me.ListView1.Items.Add(New ListViewItem(New String() {"3", "碳钢和铸钢", "↓", "HLD", "576", "576", "1"}))
        Me.ListView1.Items.Add(New ListViewItem(New String() {"4", "碳钢和铸钢", "↓", "HLD", "573", "573", "1"}))
        Me.ListView1.Items.Add(New ListViewItem(New String() {"5", "碳钢和铸钢", "↓", "HLD", "575", "575", "1"}))
        Me.ListView1.Items.Add(New ListViewItem(New String() {"6", "碳钢和铸钢", "↓", "HLD", "577", "577", "1"}))
        Me.ListView1.Items.Add(New ListViewItem(New String() {"7", "碳钢和铸钢", "↓", "HLD", "577", "577", "1"}))
        Value_num += 7
        ' Removing the handler before adding it keeps exactly one ColumnClick subscription,
        ' however often the button is clicked.
        RemoveHandler ListView1.ColumnClick, AddressOf listView1_ColumnClick
        AddHandler ListView1.ColumnClick, AddressOf listView1_ColumnClick
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Opens whatever str_url holds through the shell.
        Process.Start(str_url)

    End Sub

    ''' <summary>
    ''' Reads infm.csv from the application folder line by line. A line whose first field is numeric
    ''' becomes a seven-column list row. A line whose first field is one of the known titles fills
    ''' the three job text boxes. Any other line shows the file name and that field in two message
    ''' boxes. A line that throws, for example one with too few fields, is skipped silently.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click, OpenOToolStripMenuItem.Click
        Dim bValidated As Boolean = False
        Dim titleText As String = ""
        Dim textnewLine As String = ""
        Dim strs() As String
        Dim str2() As String
        Dim openFileName As String = Application.StartupPath & "\infm.csv"

        Dim sr As New StreamReader(openFileName, System.Text.Encoding.Default)
        ' Peek returns -1 at end of file, which ends the loop.
        Do While sr.Peek() > 0
            textnewLine = sr.ReadLine()
            strs = textnewLine.Split(New Char() {","c})
            Try
                If IsNumeric(strs(0)) And Not strs(0) = "" Then
                    ' Every field but field 4 must be non-empty. A line with fewer than seven
                    ' fields throws here and is skipped by the Catch below.
                    If Not strs(0) = "" And Not strs(1) = "" And Not strs(2) = "" And Not strs(3) = "" And Not strs(5) = "" And Not strs(6) = "" Then
                        ListView1.Items.Add(New ListViewItem(New String() {strs(0), strs(1), strs(2), strs(3), strs(4), strs(5), strs(6)}))
                        Value_num += 1
                    End If
                Else
                    If strs(0) = "序号" Or strs(0) = "No." Or strs(0) = "操作信息" Or strs(0) = "Operation Info." Or strs(0) = "保存日期" Or strs(0) = "Save Date" Then
                        bValidated = True
                        ' Title lines are joined with no separator, so field indexes 7, 9 and 11
                        ' count across the joined lines. The last field of one line and the first
                        ' of the next merge into a single field.
                        titleText &= textnewLine
                        str2 = titleText.Split(New Char() {","c})
                        ' If the joined text has fewer than 12 fields, the exception is swallowed.
                        ' bValidated and titleText are already updated by then.
                        TextBox_bianhao.Text = str2(7)
                        TextBox_bujian.Text = str2(9)
                        TextBox_caozuoyuan.Text = str2(11)
                    Else
                        MsgBox(openFileName, MsgBoxStyle.Exclamation, Me.Text)
                        MsgBox(strs(0), MsgBoxStyle.Exclamation, Me.Text)
                    End If
                End If
            Catch ex As Exception
            End Try
        Loop
        ' Only a title line sets bValidated. A file with data rows but no title line still loads
        ' those rows and then shows the failure message.
        If bValidated = False Then
            If LanguageFlag = "1" Then
                MsgBox("打开失败，所选文件不是Leeb hardness tester保存的文件", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox("Failure to open, the selected file is not saved by Leeb hardness tester.", MsgBoxStyle.Exclamation, Me.Text)
            End If
        End If
        sr.Close()
    End Sub
End Class
