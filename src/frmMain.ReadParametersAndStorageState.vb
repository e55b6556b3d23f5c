' Exchanges commands with a hardness tester over the serial link cRS232 and shows the results on
' the form. ButtonSetRead_Click sends "D", waits, reads the reply and decodes single-character
' fields into labels for material, probe, unit, direction and averaging. Button_GroupDelete_Click
' sends "A" plus a three-digit block number after confirmation. Button_GroupRead_Click starts
' Timer6, whose tick calls StorageStatRead_Click to send "Z000000" and then StorageStatView_Click
' to read the stored-block count. Timer1 is paused while the handlers use the port, the port
' handlers set ButtonPortCheck green or gray from cRS232.PortOpen, and LanguageFlag "1" selects
' Chinese message text over English.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextBox_ResidualGroup and TextBox_GroupCoun receive the remaining and stored block counts
    ''' that StorageStatView_Click derives from the storage reply.
    ''' </summary>
    Friend WithEvents TextBox_ResidualGroup As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_GroupCoun As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Block number for Button_GroupDelete_Click, read through its Text both to build the delete
    ''' command and to word the success message.
    ''' </summary>
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' TextBox_OldAve, TextBox_OldDirection, TextBox_OldUnit and TextBox_OldStuff receive the
    ''' averaging, direction, unit and material labels that ButtonSetRead_Click decodes from buffer
    ''' indices 11, 7, 6 and 5.
    ''' </summary>
    Friend WithEvents TextBox_OldAve As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OldDirection As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OldUnit As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OldStuff As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Set to 100 minus the stored count divided by 400.
    ''' </summary>
    Friend WithEvents TextBoxMemoryPer As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows the raw storage-state text as received, before any length check.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Drives the storage-state exchange: Button_GroupRead_Click enables it, each tick sends the
    ''' request and reads the answer, and StorageStatView_Click disables it on every way out.
    ''' </summary>
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Probe label decoded from buffer index 13.
    ''' </summary>
    Friend WithEvents TextBoxForProbe As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Sends the "D" request, collects the reply after fixed 300 ms waits, and fills the probe box
    ''' and the four "Old" boxes from single-character fields. Message boxes, not a return value,
    ''' report the outcome, and every exit path turns Timer1 back on.
    ''' </summary>
    Private Sub ButtonSetRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetRead.Click
        Dim strDataRX As String = ""
        Dim strRX As String = ""
        Dim strRXLength As Integer
        Dim averagingCode As Single
        Dim materialCode As Single
        Dim unitCode As Single
        Dim directionCode As Single
        Dim probeCode As Single

        If cRS232.PortOpen = True Then
            ButtonPortCheck.Image = My.Resources.connect_green
            Timer1.Enabled = False
            ' strDataRX starts as the command itself, "D" plus line feed, and the reply is
            ' appended to it, so every field index below counts these two characters first.
            strDataRX = "D" & vbLf

            cRS232.WriteData(strDataRX)
            ' There is no handshake: the first read simply comes 300 ms after the write, and a
            ' slower reply only gets the extra 300 ms wait inside the loop.
            cRS232.TimeDelay(300)

            Do
                cRS232.ReadData(strRXLength, strRX)
                If strRXLength > 0 Then
                    strDataRX = strDataRX & strRX
                End If

                ' A second read after another 300 ms picks up reply text that was not yet there on
                ' the first read; unlike the first, its text is appended without checking the
                ' reported length.
                cRS232.TimeDelay(300)
                cRS232.ReadData(strRXLength, strRX)
                strDataRX = strDataRX & strRX

                If strDataRX.Length < 1 Then
                    If LanguageFlag = "1" Then
                        MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                    End If
                    Timer1.Enabled = True
                    Exit Sub
                End If

                ' Length 14 is the smallest buffer that has index 13, the probe field: 2 command
                ' characters plus 12 reply characters. A shorter buffer is reported as the tester
                ' not being on its transfer interface, before any field is parsed.
                If strDataRX.Length < 14 Then
                    If LanguageFlag = "1" Then
                        MsgBox("没有进入Leeb hardness tester的传输界面", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Error of current interface for Leeb hardness tester", MsgBoxStyle.Exclamation, "Error")
                    End If
                    Timer1.Enabled = True
                    Exit Sub
                End If

                Try
                    ' Material is at index 5, unit at 6, direction at 7, averaging
                    ' at 11 (&HB) and probe at 13 (&HD). With the two command characters in front,
                    ' index 5 is the fourth character of the reply. Each field is one character passed
                    ' to CSng, so a non-digit there raises InvalidCastException, which is reported as
                    ' a failed read.
                    materialCode = CSng(strDataRX.Substring(&H5, 1))
                    If LanguageFlag = "1" Then
                        ' A code outside 0 to 9 leaves the text from the previous read in place. The
                        ' same holds for the unit, direction and averaging lists below.
                        Select Case materialCode
                            Case 0
                                TextBox_OldStuff.Text = "M1 碳钢和铸钢"
                            Case 1
                                TextBox_OldStuff.Text = "M2 合金工具钢"
                            Case 2
                                TextBox_OldStuff.Text = "M3 不锈钢"
                            Case 3
                                TextBox_OldStuff.Text = "M4 灰铸铁"
                            Case 4
                                TextBox_OldStuff.Text = "M5 球墨铸铁"
                            Case 5
                                TextBox_OldStuff.Text = "M6 铸铝"
                            Case 6
                                TextBox_OldStuff.Text = "M7 黄铜"
                            Case 7
                                TextBox_OldStuff.Text = "M8 青铜"
                            Case 8
                                TextBox_OldStuff.Text = "M9 铜合金"
                            Case 9
                                TextBox_OldStuff.Text = "M10 锻钢"
                        End Select
                    Else
                        Select Case materialCode
                            Case 0
                                TextBox_OldStuff.Text = "M1 Steel/Cast Steel"
                            Case 1
                                TextBox_OldStuff.Text = "M2 Alloy Tool Steel"
                            Case 2
                                TextBox_OldStuff.Text = "M3 Stainless Steel"
                            Case 3
                                TextBox_OldStuff.Text = "M4 Lamellar Iron"
                            Case 4
                                TextBox_OldStuff.Text = "M5 Nodular Iron"
                            Case 5
                                TextBox_OldStuff.Text = "M6 Cast Aluminum"
                            Case 6
                                TextBox_OldStuff.Text = "M7 Brass"
                            Case 7
                                TextBox_OldStuff.Text = "M8 Bronze"
                            Case 8
                                TextBox_OldStuff.Text = "M9 Wrought Copper"
                            Case 9
                                TextBox_OldStuff.Text = "M10 Forging Steel"
                        End Select
                    End If


                    ' Fields are parsed in the order material, probe, unit, direction, averaging.
                    ' If a later character fails to convert, the boxes already filled keep their
                    ' new text while the failure message is shown.
                    probeCode = CSng(strDataRX.Substring(&HD, 1))
                    ' Code 0 is E and 1 to 5 give DC, DL, D15, G and C; any other converted value
                    ' falls to Case Else and shows D, so this box is rewritten whenever the
                    ' character converts.
                    Select Case probeCode
                        Case 1
                            TextBoxForProbe.Text = "DC"
                        Case 2
                            TextBoxForProbe.Text = "DL"
                        Case 3
                            TextBoxForProbe.Text = "D15"
                        Case 4
                            TextBoxForProbe.Text = "G"
                        Case 5
                            TextBoxForProbe.Text = "C"
                        Case 0
                            TextBoxForProbe.Text = "E"
                        Case Else
                            TextBoxForProbe.Text = "D"
                    End Select

                    unitCode = CSng(strDataRX.Substring(&H6, 1))
                    ' Code 9 has no case here, so that digit also keeps the unit text from the
                    ' previous read.
                    Select Case unitCode
                        Case 0
                            ' For unit code 0 the label comes from DisplaySensor, a value this
                            ' method does not set, not from the probe code just parsed; a
                            ' DisplaySensor value other than the six listed gives HLD.
                            If DisplaySensor = "DL" Then
                                TextBox_OldUnit.Text = "LDL"
                            ElseIf DisplaySensor = "DC" Then
                                TextBox_OldUnit.Text = "LDC"
                            ElseIf DisplaySensor = "D15" Then
                                TextBox_OldUnit.Text = "D15"
                            ElseIf DisplaySensor = "G" Then
                                TextBox_OldUnit.Text = "HLG"
                            ElseIf DisplaySensor = "C" Then
                                TextBox_OldUnit.Text = "HLC"
                            ElseIf DisplaySensor = "E" Then
                                TextBox_OldUnit.Text = "HLE"
                            Else
                                TextBox_OldUnit.Text = "HLD"
                            End If
                        Case 1
                            TextBox_OldUnit.Text = "HV"
                        Case 2
                            TextBox_OldUnit.Text = "HB"
                        Case 3
                            TextBox_OldUnit.Text = "HRB"
                        Case 4
                            TextBox_OldUnit.Text = "HRC"
                        Case 5
                            TextBox_OldUnit.Text = "HS"
                        Case 6
                            TextBox_OldUnit.Text = "HB_GG"
                        Case 7
                            TextBox_OldUnit.Text = "HB_GGG"
                        Case 8
                            TextBox_OldUnit.Text = "σb"
                    End Select

                    directionCode = CSng(strDataRX.Substring(&H7, 1))
                    ' Codes 0 to 4 show arrows and 5 shows Auto; 6 to 9 have no case and keep the
                    ' earlier direction text.
                    Select Case directionCode
                        Case 0
                            TextBox_OldDirection.Text = "↓"
                        Case 1
                            TextBox_OldDirection.Text = "↙"
                        Case 2
                            TextBox_OldDirection.Text = "←"
                        Case 3
                            TextBox_OldDirection.Text = "↖"
                        Case 4
                            TextBox_OldDirection.Text = "↑"
                        Case 5
                            TextBox_OldDirection.Text = "Auto"
                    End Select

                    ' Codes 1 and 2 both show "--" in either language, and codes 8 and 9 have no
                    ' case, so they keep the earlier averaging text.
                    averagingCode = CSng(strDataRX.Substring(&HB, 1))
                    If LanguageFlag = "1" Then
                        Select Case averagingCode
                            Case 0
                                TextBox_OldAve.Text = "不平均"
                            Case 1
                                TextBox_OldAve.Text = "--"
                            Case 2
                                TextBox_OldAve.Text = "--"
                            Case 3
                                TextBox_OldAve.Text = "3次平均"
                            Case 4
                                TextBox_OldAve.Text = "4次平均"
                            Case 5
                                TextBox_OldAve.Text = "5次平均"
                            Case 6
                                TextBox_OldAve.Text = "6次平均"
                            Case 7
                                TextBox_OldAve.Text = "7次平均"
                        End Select
                    Else
                        Select Case averagingCode
                            Case 0
                                TextBox_OldAve.Text = "0 time"
                            Case 1
                                TextBox_OldAve.Text = "--"
                            Case 2
                                TextBox_OldAve.Text = "--"
                            Case 3
                                TextBox_OldAve.Text = "3 times"
                            Case 4
                                TextBox_OldAve.Text = "4 times"
                            Case 5
                                TextBox_OldAve.Text = "5 times"
                            Case 6
                                TextBox_OldAve.Text = "6 times"
                            Case 7
                                TextBox_OldAve.Text = "7 times"
                        End Select
                    End If
                Catch ex As Exception
                    ' Ends the whole method, so the success message after the loop is never shown
                    ' once any field has failed.
                    If LanguageFlag = "1" Then
                        MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                    End If
                    Timer1.Enabled = True
                    Exit Sub
                End Try

            Loop While strDataRX.Length <= 1
            ' The loop test is reached only after the parse succeeds, when the buffer holds 14 or
            ' more characters, so the condition is false, the body runs once and control arrives
            ' here.
            If LanguageFlag = "1" Then
                MsgBox(" 读取成功  ", MsgBoxStyle.Information, "参数")
            Else
                MsgBox(" Read successfully ", MsgBoxStyle.Information, "Parameter")
            End If
            Timer1.Enabled = True
        Else
            ButtonPortCheck.Image = My.Resources.connect_gray
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sends "A" followed by the three-digit block number from
    ''' NumericUpDown3.
    ''' </summary>
    Private Sub Button_GroupDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GroupDelete.Click
        ' Timer1 is turned off only on the port-open path; both branches turn it back on at their
        ' end.
        If cRS232.PortOpen = True Then
            Timer1.Enabled = False
            ButtonPortCheck.Image = My.Resources.connect_green
            Dim strDataSend As String
            Dim m, n, s As String
            ' Convert.ToInt16 throws on text that is not a whole number within Int16 range, and
            ' that exception is not caught in this method.
            Dim i As Integer = Convert.ToInt16(NumericUpDown3.Text)
            ' Each chain picks one decimal digit; \ binds tighter than Mod, so this is (i \ 100)
            ' Mod 10, the hundreds digit. Example i = 57 gives "0", "5", "7" and the command
            ' "A057" plus line feed; i = 1234 gives "234", as only the last three digits are sent.
            ' A negative remainder matches no branch and yields "0".
            If i \ 100 Mod 10 = 0 Then
                m = "0"
            ElseIf i \ 100 Mod 10 = 1 Then
                m = "1"
            ElseIf i \ 100 Mod 10 = 2 Then
                m = "2"
            ElseIf i \ 100 Mod 10 = 3 Then
                m = "3"
            ElseIf i \ 100 Mod 10 = 4 Then
                m = "4"
            ElseIf i \ 100 Mod 10 = 5 Then
                m = "5"
            ElseIf i \ 100 Mod 10 = 6 Then
                m = "6"
            ElseIf i \ 100 Mod 10 = 7 Then
                m = "7"
            ElseIf i \ 100 Mod 10 = 8 Then
                m = "8"
            ElseIf i \ 100 Mod 10 = 9 Then
                m = "9"
            Else
                m = "0"
            End If
            If i \ 10 Mod 10 = 0 Then
                n = "0"
            ElseIf i \ 10 Mod 10 = 1 Then
                n = "1"
            ElseIf i \ 10 Mod 10 = 2 Then
                n = "2"
            ElseIf i \ 10 Mod 10 = 3 Then
                n = "3"
            ElseIf i \ 10 Mod 10 = 4 Then
                n = "4"
            ElseIf i \ 10 Mod 10 = 5 Then
                n = "5"
            ElseIf i \ 10 Mod 10 = 6 Then
                n = "6"
            ElseIf i \ 10 Mod 10 = 7 Then
                n = "7"
            ElseIf i \ 10 Mod 10 = 8 Then
                n = "8"
            ElseIf i \ 10 Mod 10 = 9 Then
                n = "9"
            Else
                n = "0"
            End If
            If i Mod 10 = 0 Then
                s = "0"
            ElseIf i Mod 10 = 1 Then
                s = "1"
            ElseIf i Mod 10 = 2 Then
                s = "2"
            ElseIf i Mod 10 = 3 Then
                s = "3"
            ElseIf i Mod 10 = 4 Then
                s = "4"
            ElseIf i Mod 10 = 5 Then
                s = "5"
            ElseIf i Mod 10 = 6 Then
                s = "6"
            ElseIf i Mod 10 = 7 Then
                s = "7"
            ElseIf i Mod 10 = 8 Then
                s = "8"
            ElseIf i Mod 10 = 9 Then
                s = "9"
            Else
                s = "0"
            End If
            ' The command is built before the confirmation; on Cancel nothing is written, yet
            ' Timer1 is still re-enabled below.
            strDataSend = "A" & m & n & s & vbLf
            Dim responds As Microsoft.VisualBasic.MsgBoxResult
            Dim iStyle As Microsoft.VisualBasic.MsgBoxStyle
            Dim subTitle As String
            Dim ID As Integer
            Dim strnotsure As String
            If LanguageFlag = "1" Then
                strnotsure = "确定删除此存储组？"
            Else
                strnotsure = "Sure to delete this storage block?"
            End If

            iStyle = Microsoft.VisualBasic.MsgBoxStyle.OkCancel

            If LanguageFlag = "1" Then
                subTitle = "删除"
            Else
                subTitle = "Delete"
            End If

            responds = Microsoft.VisualBasic.MsgBox(strnotsure, iStyle, subTitle)
            If responds = MsgBoxResult.Ok Then '判断是否点击"确定"
                ' The block is deleted only once the question is answered with OK.
                cRS232.WriteData(strDataSend)
                cRS232.TimeDelay(300)
                ' ID is converted back from the control text, so the message shows the full number
                ' even where the command carried only its last three digits. No reply is read:
                ' success is reported once the write and the 300 ms wait have finished.
                ID = NumericUpDown3.Text
                If LanguageFlag = "1" Then
                    MsgBox("第" + ID.ToString + "组删除成功！", MsgBoxStyle.OkOnly, Me.Text)
                Else
                    MsgBox("No." + ID.ToString + "block is deleted successfully", MsgBoxStyle.OkOnly, Me.Text)
                End If
            End If
            Timer1.Enabled = True
        Else
            ButtonPortCheck.Image = My.Resources.connect_gray
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sends the storage-state request, "Z" plus six digits, and returns without reading;
    ''' StorageStatView_Click collects the reply. It has no Handles clause and is called from
    ''' Timer6_Tick with Nothing arguments.
    ''' </summary>
    Private Sub StorageStatRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Timer1 is turned off before the port check; on the sending path it stays off until
        ' StorageStatView_Click, which Timer6_Tick runs next, turns it on again.
        Timer1.Enabled = False
        Dim strDataRX As String
        Dim m, n, s As String
        Dim m0, n0, s0 As String
        Dim i As Integer = 0
        Dim old As Integer = 0
        ' When a tick finds the port closed, this shows the port message, then
        ' StorageStatView_Click, called straight after, shows it again and stops Timer6.
        If cRS232.PortOpen = False Then
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If
            ButtonPortCheck.Image = My.Resources.connect_gray
            Timer1.Enabled = True
            Exit Sub
        Else
            ButtonPortCheck.Image = My.Resources.connect_green
            ' i and old are both fixed at 0, so the six digits are always "000000". The command
            ' equals the one in StorageStatSend_Click.
            If i \ 100 Mod 10 = 0 Then
                m = "0"
            ElseIf i \ 100 Mod 10 = 1 Then
                m = "1"
            ElseIf i \ 100 Mod 10 = 2 Then
                m = "2"
            ElseIf i \ 100 Mod 10 = 3 Then
                m = "3"
            ElseIf i \ 100 Mod 10 = 4 Then
                m = "4"
            ElseIf i \ 100 Mod 10 = 5 Then
                m = "5"
            ElseIf i \ 100 Mod 10 = 6 Then
                m = "6"
            ElseIf i \ 100 Mod 10 = 7 Then
                m = "7"
            ElseIf i \ 100 Mod 10 = 8 Then
                m = "8"
            ElseIf i \ 100 Mod 10 = 9 Then
                m = "9"
            Else
                m = "0"
            End If
            If i \ 10 Mod 10 = 0 Then
                n = "0"
            ElseIf i \ 10 Mod 10 = 1 Then
                n = "1"
            ElseIf i \ 10 Mod 10 = 2 Then
                n = "2"
            ElseIf i \ 10 Mod 10 = 3 Then
                n = "3"
            ElseIf i \ 10 Mod 10 = 4 Then
                n = "4"
            ElseIf i \ 10 Mod 10 = 5 Then
                n = "5"
            ElseIf i \ 10 Mod 10 = 6 Then
                n = "6"
            ElseIf i \ 10 Mod 10 = 7 Then
                n = "7"
            ElseIf i \ 10 Mod 10 = 8 Then
                n = "8"
            ElseIf i \ 10 Mod 10 = 9 Then
                n = "9"
            Else
                n = "0"
            End If
            If i Mod 10 = 0 Then
                s = "0"
            ElseIf i Mod 10 = 1 Then
                s = "1"
            ElseIf i Mod 10 = 2 Then
                s = "2"
            ElseIf i Mod 10 = 3 Then
                s = "3"
            ElseIf i Mod 10 = 4 Then
                s = "4"
            ElseIf i Mod 10 = 5 Then
                s = "5"
            ElseIf i Mod 10 = 6 Then
                s = "6"
            ElseIf i Mod 10 = 7 Then
                s = "7"
            ElseIf i Mod 10 = 8 Then
                s = "8"
            ElseIf i Mod 10 = 9 Then
                s = "9"
            Else
                s = "0"
            End If

            If old \ 100 Mod 10 = 0 Then
                m0 = "0"
            ElseIf old \ 100 Mod 10 = 1 Then
                m0 = "1"
            ElseIf old \ 100 Mod 10 = 2 Then
                m0 = "2"
            ElseIf old \ 100 Mod 10 = 3 Then
                m0 = "3"
            ElseIf old \ 100 Mod 10 = 4 Then
                m0 = "4"
            ElseIf old \ 100 Mod 10 = 5 Then
                m0 = "5"
            ElseIf old \ 100 Mod 10 = 6 Then
                m0 = "6"
            ElseIf old \ 100 Mod 10 = 7 Then
                m0 = "7"
            ElseIf old \ 100 Mod 10 = 8 Then
                m0 = "8"
            ElseIf old \ 100 Mod 10 = 9 Then
                m0 = "9"
            Else
                m0 = "0"
            End If
            If old \ 10 Mod 10 = 0 Then
                n0 = "0"
            ElseIf old \ 10 Mod 10 = 1 Then
                n0 = "1"
            ElseIf old \ 10 Mod 10 = 2 Then
                n0 = "2"
            ElseIf old \ 10 Mod 10 = 3 Then
                n0 = "3"
            ElseIf old \ 10 Mod 10 = 4 Then
                n0 = "4"
            ElseIf old \ 10 Mod 10 = 5 Then
                n0 = "5"
            ElseIf old \ 10 Mod 10 = 6 Then
                n0 = "6"
            ElseIf old \ 10 Mod 10 = 7 Then
                n0 = "7"
            ElseIf old \ 10 Mod 10 = 8 Then
                n0 = "8"
            ElseIf old \ 10 Mod 10 = 9 Then
                n0 = "9"
            Else
                n0 = "0"
            End If
            If old Mod 10 = 0 Then
                s0 = "0"
            ElseIf old Mod 10 = 1 Then
                s0 = "1"
            ElseIf old Mod 10 = 2 Then
                s0 = "2"
            ElseIf old Mod 10 = 3 Then
                s0 = "3"
            ElseIf old Mod 10 = 4 Then
                s0 = "4"
            ElseIf old Mod 10 = 5 Then
                s0 = "5"
            ElseIf old Mod 10 = 6 Then
                s0 = "6"
            ElseIf old Mod 10 = 7 Then
                s0 = "7"
            ElseIf old Mod 10 = 8 Then
                s0 = "8"
            ElseIf old Mod 10 = 9 Then
                s0 = "9"
            Else
                s0 = "0"
            End If
            ' With both values 0 the line sent is "Z000000" plus line feed, eight characters; the
            ' 300 ms wait after the write gives the tester time to answer before the tick moves on
            ' to reading.
            strDataRX = "Z" & m & n & s & m0 & n0 & s0 & vbLf
            cRS232.WriteData(strDataRX)
            cRS232.TimeDelay(300)
        End If

    End Sub

    ''' <summary>
    ''' Reads the storage-state reply and shows the stored, remaining and memory figures. It writes
    ''' no request of its own, so it relies on StorageStatRead_Click having sent the Z command just
    ''' before. Each exit path turns Timer6 off and Timer1 on, so one tick completes one cycle.
    ''' </summary>
    Private Sub StorageStatView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strRX As String = ""
        Dim strRXLength As Integer
        Dim strData As String = ""
        If cRS232.PortOpen = True Then
            ButtonPortCheck.Image = My.Resources.connect_green
            Do
                ' Unlike ButtonSetRead_Click, the buffer starts empty, so index 2 here is the
                ' third character of the reply itself.
                cRS232.ReadData(strRXLength, strRX)
                If strRXLength > 0 Then
                    strData = strData & strRX
                End If

                cRS232.TimeDelay(300)
                cRS232.ReadData(strRXLength, strRX)
                strData = strData & strRX
                ' Written before any check, so the raw text stays visible behind a failure
                ' message.
                TextBox1.Text = strData

                If strData.Length < 1 Then
                    Timer6.Enabled = False
                    Timer1.Enabled = True
                    If LanguageFlag = "1" Then
                        MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                    End If
                    Exit Sub
                End If

                ' Ten characters are required although the count only needs indices 2 to 4; a
                ' shorter reply is reported as the tester not being on its transfer interface.
                If strData.Length < 10 Then
                    Timer6.Enabled = False
                    Timer1.Enabled = True
                    If LanguageFlag = "1" Then
                        MsgBox("没有进入Leeb hardness tester的传输界面", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Error of current interface for Leeb hardness tester", MsgBoxStyle.Exclamation, "Error")
                    End If
                    Exit Sub
                End If
                Try
                    ' The stored-block count is the three characters at
                    ' indices 2 to 4. Example "120": count 120, remaining 999 − 120 = 879, memory
                    ' 100 − 120/400 = 99.7. The "/" is floating-point division, so the percentage
                    ' keeps its fraction.
                    TextBox_GroupCoun.Text = CStr(CInt(strData.Substring(&H2, &H3)))
                    ' The Integer and Double results reach Text through implicit conversion to
                    ' String; the same three characters are parsed again for each of the three
                    ' boxes.
                    TextBox_ResidualGroup.Text = 999 - CInt(strData.Substring(&H2, &H3))
                    TextBoxMemoryPer.Text = 100 - (CInt(strData.Substring(&H2, &H3)) / 400)

                Catch ex As Exception
                    Timer1.Enabled = True
                    Timer6.Enabled = False
                    If LanguageFlag = "1" Then
                        MsgBox("读取失败", MsgBoxStyle.Exclamation, "错误")
                    Else
                        MsgBox("Failed to read.", MsgBoxStyle.Exclamation, "Error")
                    End If
                    Exit Sub
                End Try

            Loop While strData.Length <= 1
            ' As in ButtonSetRead_Click, reaching the loop test means the buffer holds 10 or more
            ' characters, so the body runs once before control arrives here.
            Timer1.Enabled = True
            Timer6.Enabled = False
            If LanguageFlag = "1" Then
                MsgBox("读取成功", MsgBoxStyle.Information, "存储")
            Else
                MsgBox("Read successfully", MsgBoxStyle.Information, "Storage")
            End If

        Else
            Timer1.Enabled = True
            Timer6.Enabled = False
            ButtonPortCheck.Image = My.Resources.connect_gray
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing is sent in the click itself: the exchange runs on Timer6's first tick, and
    ''' StorageStatView_Click stops the timer again.
    ''' </summary>
    Private Sub Button_GroupRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GroupRead.Click
        Timer6.Enabled = True
    End Sub

    ''' <summary>
    ''' The order matters: StorageStatRead_Click writes the request and waits 300 ms, then
    ''' StorageStatView_Click reads the answer; reversed, the read would come before this tick's
    ''' request was sent.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        StorageStatRead_Click(Nothing, Nothing)
        StorageStatView_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the same fixed request as StorageStatRead_Click, "Z000000" plus line feed, without
    ''' reading any reply; it has no Handles clause.
    ''' </summary>
    Private Sub StorageStatSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strDataSend As String = ""
        If cRS232.PortOpen = False Then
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
        Timer1.Enabled = False
        strDataSend = "Z" & "000" & "000" & vbLf
        cRS232.WriteData(strDataSend)
        cRS232.TimeDelay(300)
    End Sub
End Class
