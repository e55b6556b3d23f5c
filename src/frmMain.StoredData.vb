' Handles the device's stored hardness readings over the serial port, with messages in Chinese
' when LanguageFlag is "1" and in English otherwise. StorageStatShow_Click reads a status reply
' and shows the stored group count, the groups left and a memory percentage. BlockRead_Click
' starts a block transfer: it resets Page_count and Data_count and switches from Timer1 to Timer4.
' ButtonPageRead_Click sends a "Z" request built from the block number and Page_count - 1.
' ButtonPageView_Click parses the page reply into ListView2 and advances Page_count. On success,
' error or end of data it disables Timer4, restarts Timer1 and re-enables ToolBarButton3.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' One-based number of the page being transferred. BlockRead_Click sets it to 1,
    ''' ButtonPageView_Click adds 1 after each fully parsed page, and ButtonPageRead_Click requests
    ''' page Page_count - 1.
    ''' </summary>
    Private Page_count As Integer
    ''' <summary>
    ''' Total page count taken from offsets 12 to 14 of the latest page reply.
    ''' </summary>
    Private TotalPage As Integer
    ''' <summary>
    ''' Running count of listed readings across all pages of a transfer. BlockRead_Click resets it
    ''' to 0, and it also fills the reading-number column of ListView2.
    ''' </summary>
    Private Data_count As Integer
    ''' <summary>
    ''' Block number that is sent in each page request and checked against the stored block count in
    ''' the reply.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox_TotalPage As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TotalNum As System.Windows.Forms.TextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    ''' <summary>
    ''' Enabled by BlockRead_Click for the length of a transfer and disabled by every terminating
    ''' path of ButtonPageView_Click.
    ''' </summary>
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Re-enabled whenever a transfer ends or cannot start.
    ''' </summary>
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Compared with the reply's total page count to decide how many readings the current page
    ''' holds.
    ''' </summary>
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown

#End Region

    '*********************************************************************************
    ' 存储——组读--------------------------------------------------------------
    '*********************************************************************************

    Private Sub StorageStatShow_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Collects both reads of the reply. A 1-character reply reaches the Try, where Substring
        ' throws, so the Do loop body never repeats.
        Dim ReadString As String = ""
        Dim inum As Integer, cx As String = ""

        If Me.cRS232.PortOpen = False Then
            ButtonPortCheck.Image = My.Resources.connect_gray
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If

            Timer1.Enabled = True
            Exit Sub
        End If
        ' Timer1 is stopped while the port is read and restarted on every exit.
        Timer1.Enabled = False
        ButtonPortCheck.Image = My.Resources.connect_green

        Do
            ' The first read is kept only when it returned data. After a 300 ms wait a second read
            ' is appended unconditionally, so a reply that arrives late is still joined to the
            ' first part.
            cRS232.ReadData(inum, cx)
            If (inum > 0) Then
                ReadString = ReadString + cx
            End If
            Me.cRS232.TimeDelay(300)
            cRS232.ReadData(inum, cx)
            ReadString = ReadString + cx
            '检查通信读取状态
            If ReadString.Length < 1 Then
                ' An empty reply after both reads is reported as a failure and Timer1 is
                ' restarted.
                If LanguageFlag = "1" Then
                    MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                Else
                    MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                End If

                Timer1.Enabled = True
                Exit Sub
            Else
                ' The group count is the three characters from index 2. A reply under 5 characters
                ' or with non-digits there is a failed read.
                Try
                    ' CInt of a non-digit substring throws, and the Catch below turns that into
                    ' the same failure message.
                    TextBox_GroupCoun.Text = CInt(ReadString.Substring(2, 3))
                    ' Groups left assumes room for 999, e.g. a count of 123 shows 876.
                    TextBox_ResidualGroup.Text = 999 - (CInt(ReadString.Substring(2, 3)))
                    ' Division binds before subtraction: a count of 123 gives 100 - 0.3075 =
                    ' 99.6925.
                    TextBoxMemoryPer.Text = 100 - (CInt(ReadString.Substring(2, 3))) / 400
                Catch ex As Exception
                    If LanguageFlag = "1" Then
                        MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                    End If
                    Timer1.Enabled = True
                    Exit Sub
                End Try

            End If
        Loop While ReadString.Length <= 1
        ' Reached only after the three text boxes are filled.
        Timer1.Enabled = True
        If LanguageFlag = "1" Then
            MsgBox("读取成功", MsgBoxStyle.Information, "存储")
        Else
            MsgBox("Read successfully", MsgBoxStyle.Information, "Storage")
        End If

    End Sub
    '*********************************************************************************
    ' 存储——页读--------------------------------------------------------------
    '*********************************************************************************
    Private Sub ButtonPageRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim SendString As String
        Dim HundredNumbers, TenNumbers, SingleNumber As String
        Dim HundredPage, TenPage, SinglePage As String
        ' Timer1 is stopped before the port check. The closed-port path restarts it, but the send
        ' path leaves it off.
        Timer1.Enabled = False
        ' Only the last three decimal digits of this value are sent.
        Dim Block As Integer = Convert.ToInt16(NumericUpDown1.Text)
        ' BlockRead_Click sets Page_count to 1 when a transfer starts, so the first request asks
        ' for page 0.
        Dim PageNum As Integer = Page_count - 1
        ' With the port closed nothing is sent and Page_count is left unchanged.
        If Me.cRS232.PortOpen = False Then
            ButtonPortCheck.Image = My.Resources.connect_gray

            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If

            Timer1.Enabled = True
            Exit Sub
        End If

        ButtonPortCheck.Image = My.Resources.connect_green

        ' Each chain picks one decimal digit. For example, Block 1234 gives (1234 \ 100) Mod 10 =
        ' 2, so only "234" is encoded. A negative value has a negative remainder and falls to the
        ' Else branch, giving "0".
        If (Block \ 100) Mod 10 = 0 Then
            HundredNumbers = "0"
        ElseIf ((Block \ 100) Mod 10 = 1) Then
            HundredNumbers = "1"
        ElseIf ((Block \ 100) Mod 10 = 2) Then
            HundredNumbers = "2"
        ElseIf ((Block \ 100) Mod 10 = 3) Then
            HundredNumbers = "3"
        ElseIf ((Block \ 100) Mod 10 = 4) Then
            HundredNumbers = "4"
        ElseIf ((Block \ 100) Mod 10 = 5) Then
            HundredNumbers = "5"
        ElseIf ((Block \ 100) Mod 10 = 6) Then
            HundredNumbers = "6"
        ElseIf ((Block \ 100) Mod 10 = 7) Then
            HundredNumbers = "7"
        ElseIf ((Block \ 100) Mod 10 = 8) Then
            HundredNumbers = "8"
        ElseIf ((Block \ 100) Mod 10 = 9) Then
            HundredNumbers = "9"
        Else
            HundredNumbers = "0"
        End If

        ' Tens digit of the block number, chosen in the same way.
        If (Block \ 10) Mod 10 = 0 Then
            TenNumbers = "0"
        ElseIf (Block \ 10) Mod 10 = 1 Then
            TenNumbers = "1"
        ElseIf (Block \ 10) Mod 10 = 2 Then
            TenNumbers = "2"
        ElseIf (Block \ 10) Mod 10 = 3 Then
            TenNumbers = "3"
        ElseIf (Block \ 10) Mod 10 = 4 Then
            TenNumbers = "4"
        ElseIf (Block \ 10) Mod 10 = 5 Then
            TenNumbers = "5"
        ElseIf (Block \ 10) Mod 10 = 6 Then
            TenNumbers = "6"
        ElseIf (Block \ 10) Mod 10 = 7 Then
            TenNumbers = "7"
        ElseIf (Block \ 10) Mod 10 = 8 Then
            TenNumbers = "8"
        ElseIf (Block \ 10) Mod 10 = 9 Then
            TenNumbers = "9"
        Else
            TenNumbers = "0"
        End If

        ' Units digit. Together with the two chains above it always yields exactly three
        ' characters.
        If (Block Mod 10) = 0 Then
            SingleNumber = "0"
        ElseIf (Block Mod 10) = 1 Then
            SingleNumber = "1"
        ElseIf (Block Mod 10) = 2 Then
            SingleNumber = "2"
        ElseIf (Block Mod 10) = 3 Then
            SingleNumber = "3"
        ElseIf (Block Mod 10) = 4 Then
            SingleNumber = "4"
        ElseIf (Block Mod 10) = 5 Then
            SingleNumber = "5"
        ElseIf (Block Mod 10) = 6 Then
            SingleNumber = "6"
        ElseIf (Block Mod 10) = 7 Then
            SingleNumber = "7"
        ElseIf (Block Mod 10) = 8 Then
            SingleNumber = "8"
        ElseIf (Block Mod 10) = 9 Then
            SingleNumber = "9"
        Else
            SingleNumber = "0"
        End If

        ''##########################################

        If (PageNum \ 100) Mod 10 = 0 Then
            HundredPage = "0"
        ElseIf ((PageNum \ 100) Mod 10 = 1) Then
            HundredPage = "1"
        ElseIf ((PageNum \ 100) Mod 10 = 2) Then
            HundredPage = "2"
        ElseIf ((PageNum \ 100) Mod 10 = 3) Then
            HundredPage = "3"
        ElseIf ((PageNum \ 100) Mod 10 = 4) Then
            HundredPage = "4"
        ElseIf ((PageNum \ 100) Mod 10 = 5) Then
            HundredPage = "5"
        ElseIf ((PageNum \ 100) Mod 10 = 6) Then
            HundredPage = "6"
        ElseIf ((PageNum \ 100) Mod 10 = 7) Then
            HundredPage = "7"
        ElseIf ((PageNum \ 100) Mod 10 = 8) Then
            HundredPage = "8"
        ElseIf ((PageNum \ 100) Mod 10 = 9) Then
            HundredPage = "9"
        Else
            HundredPage = "0"
        End If

        ' The page number is split into digits by the same rule. The first request of a transfer,
        ' with PageNum 0, encodes "000".
        If (PageNum \ 10) Mod 10 = 0 Then
            TenPage = "0"
        ElseIf (PageNum \ 10) Mod 10 = 1 Then
            TenPage = "1"
        ElseIf (PageNum \ 10) Mod 10 = 2 Then
            TenPage = "2"
        ElseIf (PageNum \ 10) Mod 10 = 3 Then
            TenPage = "3"
        ElseIf (PageNum \ 10) Mod 10 = 4 Then
            TenPage = "4"
        ElseIf (PageNum \ 10) Mod 10 = 5 Then
            TenPage = "5"
        ElseIf (PageNum \ 10) Mod 10 = 6 Then
            TenPage = "6"
        ElseIf (PageNum \ 10) Mod 10 = 7 Then
            TenPage = "7"
        ElseIf (PageNum \ 10) Mod 10 = 8 Then
            TenPage = "8"
        ElseIf (PageNum \ 10) Mod 10 = 9 Then
            TenPage = "9"
        Else
            TenPage = "0"
        End If

        If (PageNum Mod 10) = 0 Then
            SinglePage = "0"
        ElseIf (PageNum Mod 10) = 1 Then
            SinglePage = "1"
        ElseIf (PageNum Mod 10) = 2 Then
            SinglePage = "2"
        ElseIf (PageNum Mod 10) = 3 Then
            SinglePage = "3"
        ElseIf (PageNum Mod 10) = 4 Then
            SinglePage = "4"
        ElseIf (PageNum Mod 10) = 5 Then
            SinglePage = "5"
        ElseIf (PageNum Mod 10) = 6 Then
            SinglePage = "6"
        ElseIf (PageNum Mod 10) = 7 Then
            SinglePage = "7"
        ElseIf (PageNum Mod 10) = 8 Then
            SinglePage = "8"
        ElseIf (PageNum Mod 10) = 9 Then
            SinglePage = "9"
        Else
            SinglePage = "0"
        End If
        ' Example: Block 7 with Page_count 3 gives PageNum 2, so the line sent is "Z007002"
        ' followed by a line feed.
        SendString = "Z" + HundredNumbers + TenNumbers + SingleNumber + HundredPage + TenPage + SinglePage + vbLf

        Me.cRS232.WriteData(SendString)

        ' This method sends only. The pause gives the device time to answer before
        ' ButtonPageView_Click reads the port.
        Me.cRS232.TimeDelay(300)

    End Sub
    '*********************************************************************************
    ' 存储——组显示--------------------------------------------------------------
    '*********************************************************************************
    Private Sub ButtonPageView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ReadString As String = ""
        ' Every offset below counts from the first character of the reply.
        Dim inum As Integer, cx As String = ""
        ' Codes and the reading value parsed from one 8-character record at a time.
        Dim m, e1, TF, D, CD As Single
        ' These strings are not reset between records, so a code with no matching Case keeps the
        ' text of the previous record.
        Dim MaterialString, CFString, TFString, CDString As Object

        Dim TotalNum As Integer = 0
        ' Stays 0 when NumericUpDown4 is above the total page count. No records are then parsed,
        ' but Page_count still advances.
        Dim LineNumber As Integer = 0
        MaterialString = ""
        CFString = ""
        TFString = ""
        CDString = ""
        ' Unlike the other handlers, a closed port here also stops Timer4, which ends a running
        ' transfer.
        If Me.cRS232.PortOpen = True Then
            ButtonPortCheck.Image = My.Resources.connect_green
            Do
                cRS232.ReadData(inum, cx)
                If (inum > 0) Then
                    ReadString = ReadString + cx
                End If

                Me.cRS232.TimeDelay(300)
                cRS232.ReadData(inum, cx)
                ReadString = ReadString + cx
                '检查通信读取状态
                If ReadString.Length < 1 Then
                    ' Every terminating path below does the same: it disables Timer4, restarts
                    ' Timer1, shows a message and re-enables ToolBarButton3.
                    Timer4.Enabled = False
                    Timer1.Enabled = True
                    If LanguageFlag = "1" Then
                        MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                    End If
                    ToolBarButton3.Enabled = True
                    Exit Sub
                End If
                ' Replies under 15 characters, shorter than the head laid out below, count as failed
                ' reads. Any reply that gets past here is longer than 1 character, so the Do loop
                ' body runs only once.
                If (ReadString.Length < 15) Then
                    Timer4.Enabled = False
                    Timer1.Enabled = True
                    If LanguageFlag = "1" Then
                        MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                    End If
                    ToolBarButton3.Enabled = True
                    Exit Sub
                End If
                Try
                    ' Offset 8 holds a flag digit where 0 means the block is empty. A non-digit
                    ' throws and is reported as a failed read.
                    CD = CSng(ReadString.Substring(8, 1))
                    If CD = 0 Then
                        Timer4.Enabled = False
                        Timer1.Enabled = True
                        If LanguageFlag = "1" Then
                            MsgBox("此组没有数据", MsgBoxStyle.Exclamation, "存储")
                        Else
                            MsgBox("No data in this block.", MsgBoxStyle.Exclamation, "Error")
                        End If

                        ToolBarButton3.Enabled = True
                        Exit Sub
                    End If

                    ' Offsets 2 to 4 hold the stored block count. For example, a count of 5 with
                    ' block 7 requested ends with "block does not exist".
                    If (CSng(ReadString.Substring(2, 3))) < Convert.ToSingle(NumericUpDown1.Text) Then
                        Timer4.Enabled = False
                        Timer1.Enabled = True
                        If LanguageFlag = "1" Then
                            MsgBox("此组不存在", MsgBoxStyle.Exclamation, "存储")
                        Else
                            MsgBox("This blok not exist.", MsgBoxStyle.Exclamation, "Error")
                        End If

                        ToolBarButton3.Enabled = True
                        Exit Sub
                    Else
                        ' Offsets 9 to 11 hold the number of readings in the block, and offsets 12
                        ' to 14 hold its page count.
                        TextBox_TotalNum.Text = CSng(ReadString.Substring(9, 3))
                        TextBox_TotalPage.Text = CSng(ReadString.Substring(12, 3))
                        If TextBox_TotalPage.Text <> "" Then
                            TotalPage = CSng(ReadString.Substring(12, 3))
                        End If
                        TotalNum = CSng(ReadString.Substring(9, 3))
                        ' Pages hold up to 9 readings. With 20 readings over 3 pages, pages 1 and
                        ' 2 give 9 lines and page 3 gives 20 Mod 9 = 2. A multiple of 9 on the
                        ' last page gives a full 9.
                        If (TotalNum Mod 9) > 0 And Convert.ToSingle(NumericUpDown4.Text) = CSng(ReadString.Substring(12, 3)) Then
                            LineNumber = (TotalNum Mod 9)
                        ElseIf (TotalNum Mod 9) = 0 And Convert.ToSingle(NumericUpDown4.Text) = CSng(ReadString.Substring(12, 3)) Then
                            LineNumber = 9
                        ElseIf Convert.ToSingle(NumericUpDown4.Text) < CSng(ReadString.Substring(12, 3)) Then
                            LineNumber = 9
                        End If


                    End If
                Catch ex As Exception
                    Timer4.Enabled = False
                    Timer1.Enabled = True
                    If LanguageFlag = "1" Then
                        MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                    End If
                    ToolBarButton3.Enabled = True
                    Exit Sub
                End Try
                ' Record i starts at offset 15 + i * 8. For i = 1 the hardness type is at 28, the
                ' material at 29 and the direction at 30.
                For i As Integer = 0 To LineNumber - 1
                    ' Data_count runs across all pages. Once it reaches the reading count, the
                    ' transfer ends as a success before the rest of this page is parsed.
                    If Data_count = TotalNum Then
                        Timer4.Enabled = False
                        Timer1.Enabled = True
                        If LanguageFlag = "1" Then
                            MsgBox("读取成功", MsgBoxStyle.Information, "存储")
                        Else
                            MsgBox("Read successfully", MsgBoxStyle.Information, "Storage")
                        End If

                        ToolBarButton3.Enabled = True
                        Exit Sub
                    End If
                    ' Within a record at base b, the type is at b+5, the material at b+6 and the
                    ' direction at b+7. The value field before them varies with the type.
                    Try
                        '材质
                        m = CSng(ReadString.Substring(21 + i * 8, 1))
                        If LanguageFlag = "1" Then
                            ' Material codes 0 to 9 all have a name in both languages.
                            Select Case m
                                Case 0
                                    MaterialString = "碳钢和铸钢"
                                Case 1
                                    MaterialString = "合金工具钢"
                                Case 2
                                    MaterialString = "不锈钢"
                                Case 3
                                    MaterialString = "灰铸铁"
                                Case 4
                                    MaterialString = "球墨铸铁"
                                Case 5
                                    MaterialString = "铸铝"
                                Case 6
                                    MaterialString = "黄铜"
                                Case 7
                                    MaterialString = "青铜"
                                Case 8
                                    MaterialString = "铜合金"
                                Case 9
                                    MaterialString = "锻钢"
                            End Select
                        Else
                            Select Case m
                                Case 0
                                    MaterialString = "Steel/Cast Steel"
                                Case 1
                                    MaterialString = "Alloy Tool Steel"
                                Case 2
                                    MaterialString = "Stainless Steel"
                                Case 3
                                    MaterialString = "Lamellar Iron"
                                Case 4
                                    MaterialString = "Nodular Iron"
                                Case 5
                                    MaterialString = "Cast Aluminum"
                                Case 6
                                    MaterialString = "Brass"
                                Case 7
                                    MaterialString = "Bronze"
                                Case 8
                                    MaterialString = "Wrought Copper"
                                Case 9
                                    MaterialString = "Forging Steel"
                            End Select
                        End If
                        '冲击方向
                        e1 = CSng(ReadString.Substring(22 + i * 8, 1))
                        ' Direction codes run from 0 to 5. A digit from 6 to 9 matches no Case and
                        ' keeps the previous CFString.
                        Select Case e1
                            Case 0
                                CFString = "↓"
                            Case 1
                                CFString = "↙"
                            Case 2
                                CFString = "←"
                            Case 3
                                CFString = "↖"
                            Case 4
                                CFString = "↑"
                            Case 5
                                CFString = "Auto"
                        End Select
                        '硬度类型
                        TF = CSng(ReadString.Substring(20 + i * 8, 1))
                        ' Hardness-type codes 0 to 9 each map to a scale label.
                        Select Case TF
                            Case 0
                                TFString = "HLD"
                            Case 1
                                TFString = "HV"
                            Case 2
                                TFString = "HB"
                            Case 3
                                TFString = "HRB"
                            Case 4
                                TFString = "HRC"
                            Case 5
                                TFString = "HS"
                            Case 6
                                TFString = "GG"
                            Case 7
                                TFString = "GGG"
                            Case 8
                                TFString = "σb"
                            Case 9
                                TFString = "HLA"
                        End Select

                        ' Type 8 reads 4 digits at b. Types 4 and 5 read 3 digits at b+2 and
                        ' divide by 10, so "452" becomes 45.2. Type 3 reads 4 digits at b+1 and
                        ' divides by 10. All other types read 3 digits at b+1 unscaled.
                        If TF = 8 Then
                            D = CSng(ReadString.Substring(15 + i * 8, 4))
                            CDString = D
                        ElseIf TF = 4 Or TF = 5 Then
                            D = CSng(ReadString.Substring(17 + i * 8, 3))
                            D = D / 10
                            CDString = D
                        ElseIf TF = 3 Then
                            D = CSng(ReadString.Substring(16 + i * 8, 4))
                            D = D / 10
                            CDString = D
                        Else
                            D = CSng(ReadString.Substring(16 + i * 8, 3))
                            CDString = D
                        End If
                        ' A zero reading value is taken as the end of stored data, so the transfer
                        ' finishes as a success.
                        If CDString = 0 Then
                            Timer4.Enabled = False
                            Timer1.Enabled = True

                            If LanguageFlag = "1" Then
                                MsgBox("读取成功", MsgBoxStyle.Information, "存储")
                            Else
                                MsgBox("Read successfully", MsgBoxStyle.Information, "Storage")
                            End If

                            ToolBarButton3.Enabled = True

                            Exit Sub
                        End If
                        ' GG and GGG readings, and readings with the Auto direction, are parsed
                        ' but neither listed nor counted in Data_count.
                        If TF <> 6 And TF <> 7 And e1 <> 5 Then
                            Data_count = Data_count + 1
                            ' Each row holds the block number, the page, the running reading
                            ' number, then material, direction, scale and value. The numbers
                            ' become strings through implicit conversion.
                            ListView2.Items.Add(New System.Windows.Forms.ListViewItem(New String() _
                            {Convert.ToInt16(NumericUpDown1.Text), Page_count, Data_count, MaterialString, CFString, TFString, CDString}))

                        End If

                    Catch ex As Exception
                        ' A short reply makes Substring throw for a record past its end, and that
                        ' lands here as a failed read.
                        Timer4.Enabled = False
                        Timer1.Enabled = True
                        If LanguageFlag = "1" Then
                            MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                        Else
                            MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                        End If


                        ToolBarButton3.Enabled = True
                        Exit Sub

                    End Try

                Next

            Loop While ReadString.Length <= 1

            ' Reached only when every record on the page was parsed without ending the transfer.
            ' Timer4 is left enabled, and the next request from ButtonPageRead_Click asks for the
            ' following page.
            Page_count = Page_count + 1
            Exit Sub
        Else
            ' The closed-port branch resets the timers and the button just like the other
            ' terminating paths.
            ButtonPortCheck.Image = My.Resources.connect_gray
            Timer1.Enabled = True
            Timer4.Enabled = False

            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If

            ToolBarButton3.Enabled = True
        End If
    End Sub
    '*********************************************************************************
    ' 存储——组页显示--------------------------------------------------------------
    '*********************************************************************************

    Private Sub BlockRead_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With the port open, the counters are reset so that the first request asks for page 0 and
        ' the numbering restarts at 1. ListView2 is not cleared here.
        If Me.cRS232.PortOpen = True Then
            Page_count = 1
            Data_count = 0
            Timer1.Enabled = False
            ' Timer1 is switched off while Timer4 runs, and ButtonPageView_Click turns them back
            ' when the transfer ends.
            Timer4.Enabled = True
        Else
            ' With the port closed no transfer starts, so the button is made usable again right
            ' away.
            ToolBarButton3.Enabled = True
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If

        End If

    End Sub



    '*********************************************************************************
    ' 导出存储数据菜单点击--------------------------------------------------------------
    '*********************************************************************************

    Private Sub 导出存储数据MToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The storage tabs are brought to the front before the export handler runs.
        Me.TabControl2.SelectedTab = Me.TabPage5
        Me.TabControl3.SelectedTab = Me.TabPage9
        ' Called with Nothing for both sender and e, so the export handler must not rely on either
        ' argument.
        Me.ButtonBlockExport_Click(Nothing, Nothing)

    End Sub
End Class
