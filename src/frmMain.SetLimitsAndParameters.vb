' Turns the operator's choices on the form into short text commands and writes each one to the
' serial link held in cRS232. Button_LimitSet_Click packs a hardness scale and an upper and lower
' limit into an M line. ButtonSetChange_Click packs material, unit, direction and averaging into
' an S line. Both handlers first test cRS232.PortOpen and set ButtonPortCheck's image to match,
' and Timer1 is switched off around each write. ComboBox_NewStuff_SelectedIndexChanged refills the
' unit list that the S line later reads, and LanguageFlag picks the language of every message and
' of the item texts matched.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "变量定义"
    ''' <summary>
    ''' Every command in this file is written through this object, and both button handlers check
    ''' its PortOpen before doing anything else, stopping with a message when it is False.
    ''' </summary>
    Public WithEvents cRS232 As cRS232
    ''' <summary>
    ''' Declared without a type, so it holds an Object; the unit handler compares it with the texts
    ''' DL, DC, D15, G, C and E to choose the first unit label.
    ''' </summary>
    Dim DisplaySensor
    ''' <summary>
    ''' The value "1" selects the Chinese message boxes and the Chinese item texts for material and
    ''' averaging; any other value selects English. It has to agree with the language of the items
    ''' loaded into those combo boxes, because a text that matches no branch is sent as "0".
    ''' </summary>
    Public LanguageFlag As String
#End Region

#Region "控件"
    ''' <summary>
    ''' numMin and numMax are read through Text, not Value, so the limit handler parses whatever
    ''' string the control shows.
    ''' </summary>
    Friend WithEvents numMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMax As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The limit handler sends the selected index, not the item text: indexes 0 to 6 become the
    ''' digit after M, and indexes 4 and 5 also scale both limits by ten.
    ''' </summary>
    Friend WithEvents cboHardness As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_NewStuff As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_NewAve As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_NewUnit As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_NewDirection As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Works as a status light here: each button press sets the green image when the port is open
    ''' and the gray one when it is closed.
    ''' </summary>
    Friend WithEvents ButtonPortCheck As System.Windows.Forms.Button
    ''' <summary>
    ''' Disabled while a command is written and TimeDelay(300) runs, so its Tick event cannot fire
    ''' in between; the handlers enable it again afterwards.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
#End Region

#Region "按钮"

    ''' <summary>
    ''' Checks the selected scale and the two limits, then sends them as one line: M, the scale
    ''' digit, four digits of the upper limit, four digits of the lower limit, then a line feed. A
    ''' closed port, a missing scale or a failed limit check only shows a message and sends nothing.
    ''' </summary>
    Private Sub Button_LimitSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_LimitSet.Click

        Dim Hardness_SetMode As String
        ' One string per decimal digit for each limit: thousands (_H), hundreds (_nH), tens and
        ' ones.
        Dim NewMax_H, NewMax_nH, NewMax_Ten, NewMax_One, NewMin_H, NewMin_nH, NewMin_Ten, NewMin_One, NewLimits As String

        ' On a closed port the handler ends after the message and leaves Timer1 alone.
        If Me.cRS232.PortOpen = False Then
            ButtonPortCheck.Image = My.Resources.connect_gray   '端口关闭，换显示图片
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If
        Else
            ButtonPortCheck.Image = My.Resources.connect_green  '端口开启，换显示图片

            '选择硬度单位
            If cboHardness.SelectedIndex = 0 Then
                ' Indexes 0 to 6 map to the digit of the same value, so index 3 sends "3". Index
                ' -1 means nothing is chosen and ends the handler, and any higher index falls back
                ' to "0".
                Hardness_SetMode = "0"
            ElseIf cboHardness.SelectedIndex = 1 Then
                Hardness_SetMode = "1"
            ElseIf cboHardness.SelectedIndex = 2 Then
                Hardness_SetMode = "2"
            ElseIf cboHardness.SelectedIndex = 3 Then
                Hardness_SetMode = "3"
            ElseIf cboHardness.SelectedIndex = 4 Then
                Hardness_SetMode = "4"
            ElseIf cboHardness.SelectedIndex = 5 Then
                Hardness_SetMode = "5"
            ElseIf cboHardness.SelectedIndex = 6 Then
                Hardness_SetMode = "6"
            ElseIf cboHardness.SelectedIndex = -1 Then
                If LanguageFlag = "1" Then
                    MsgBox("请先选择欲设置上下限的单位", MsgBoxStyle.Exclamation, "界限")
                Else
                    MsgBox("Please select the hardness scale first.", MsgBoxStyle.Exclamation, "Limit")
                End If
                Exit Sub
            Else
                Hardness_SetMode = "0"
            End If

            Dim H_Max As Integer
            Dim H_Min As Integer
            '上下限值处理
            Try
                ' A failed parse is swallowed, for example text with a decimal point or a value
                ' outside the Int16 range. H_Max and H_Min then keep what they held before this
                ' block: 0.
                H_Max = Convert.ToInt16(Me.numMax.Text)
                H_Min = Convert.ToInt16(Me.numMin.Text)
            Catch ex As Exception
            End Try
            ' These conversions are outside the Try above, so on scales 4 and 5 a text that is not
            ' a number raises an exception from the handler instead of becoming 0.
            If cboHardness.SelectedIndex = 4 Or cboHardness.SelectedIndex = 5 Then
                ' For indexes 4 and 5 the value is multiplied by 10 to carry one decimal place, so
                ' 45.5 becomes 455. It follows the plain values above, so the tenfold ones stand.
                H_Max = Convert.ToSingle(Me.numMax.Text) * 10
                H_Min = Convert.ToSingle(Me.numMin.Text) * 10
            End If

            '条件判断
            If H_Max > 999 And (cboHardness.SelectedIndex >= 0 And cboHardness.SelectedIndex <= 5) Then
                ' Scales 0 to 5 accept an upper limit of at most 999 (99.9 before scaling on 4 and
                ' 5), and scale 6 accepts at most 3000. Only the upper limit is tested against
                ' these ceilings; the lower limit is bounded only by having to stay below it.
                If LanguageFlag = "1" Then
                    MsgBox("超出可设置范围，请重新设置", MsgBoxStyle.Exclamation, "界限")
                Else
                    MsgBox("Beyond the scope to be set, please try again.", MsgBoxStyle.Exclamation, "Limit")
                End If
            ElseIf H_Max > 3000 And cboHardness.SelectedIndex = 6 Then
                If LanguageFlag = "1" Then
                    MsgBox("超出可设置范围，请重新设置", MsgBoxStyle.Exclamation, "界限")
                Else
                    MsgBox("Beyond the scope to be set, please try again.", MsgBoxStyle.Exclamation, "Limit")
                End If
            ElseIf H_Max <= H_Min Then
                ' Equal limits are refused as well, so upper 500 and lower 500 give this message
                ' and nothing is sent.
                If LanguageFlag = "1" Then
                    MsgBox("请使上限值大于下限值", MsgBoxStyle.Exclamation, "界限")
                Else
                    MsgBox("Please make sure to set the upper limit greater than the lower limit.", MsgBoxStyle.Exclamation, "Limit")
                End If
            Else

                '最大值、最小值各位数判断
                If H_Max \ 1000 Mod 10 = 0 Then
                    ' Each chain below picks one decimal digit. (value \ 1000) Mod 10 is the
                    ' thousands digit, because \ binds tighter than Mod: 2500 gives 2 and 850
                    ' gives 0. After the ceilings above, only scale 6 can have a thousands digit
                    ' other than 0.
                    NewMax_H = "0"
                ElseIf H_Max \ 1000 Mod 10 = 1 Then
                    NewMax_H = "1"
                ElseIf H_Max \ 1000 Mod 10 = 2 Then
                    NewMax_H = "2"
                ElseIf H_Max \ 1000 Mod 10 = 3 Then
                    NewMax_H = "3"
                ElseIf H_Max \ 1000 Mod 10 = 4 Then
                    NewMax_H = "4"
                ElseIf H_Max \ 1000 Mod 10 = 5 Then
                    NewMax_H = "5"
                ElseIf H_Max \ 1000 Mod 10 = 6 Then
                    NewMax_H = "6"
                ElseIf H_Max \ 1000 Mod 10 = 7 Then
                    NewMax_H = "7"
                ElseIf H_Max \ 1000 Mod 10 = 8 Then
                    NewMax_H = "8"
                ElseIf H_Max \ 1000 Mod 10 = 9 Then
                    NewMax_H = "9"
                Else
                    NewMax_H = "0"
                End If

                If H_Max \ 100 Mod 10 = 0 Then
                    ' Hundreds digit: 850 \ 100 is 8, and 8 Mod 10 is 8.
                    NewMax_nH = "0"
                ElseIf H_Max \ 100 Mod 10 = 1 Then
                    NewMax_nH = "1"
                ElseIf H_Max \ 100 Mod 10 = 2 Then
                    NewMax_nH = "2"
                ElseIf H_Max \ 100 Mod 10 = 3 Then
                    NewMax_nH = "3"
                ElseIf H_Max \ 100 Mod 10 = 4 Then
                    NewMax_nH = "4"
                ElseIf H_Max \ 100 Mod 10 = 5 Then
                    NewMax_nH = "5"
                ElseIf H_Max \ 100 Mod 10 = 6 Then
                    NewMax_nH = "6"
                ElseIf H_Max \ 100 Mod 10 = 7 Then
                    NewMax_nH = "7"
                ElseIf H_Max \ 100 Mod 10 = 8 Then
                    NewMax_nH = "8"
                ElseIf H_Max \ 100 Mod 10 = 9 Then
                    NewMax_nH = "9"
                Else
                    NewMax_nH = "9"
                End If

                If H_Max \ 10 Mod 10 = 0 Then
                    ' Tens digit: 850 \ 10 is 85, and 85 Mod 10 is 5.
                    NewMax_Ten = "0"
                ElseIf H_Max \ 10 Mod 10 = 1 Then
                    NewMax_Ten = "1"
                ElseIf H_Max \ 10 Mod 10 = 2 Then
                    NewMax_Ten = "2"
                ElseIf H_Max \ 10 Mod 10 = 3 Then
                    NewMax_Ten = "3"
                ElseIf H_Max \ 10 Mod 10 = 4 Then
                    NewMax_Ten = "4"
                ElseIf H_Max \ 10 Mod 10 = 5 Then
                    NewMax_Ten = "5"
                ElseIf H_Max \ 10 Mod 10 = 6 Then
                    NewMax_Ten = "6"
                ElseIf H_Max \ 10 Mod 10 = 7 Then
                    NewMax_Ten = "7"
                ElseIf H_Max \ 10 Mod 10 = 8 Then
                    NewMax_Ten = "8"
                ElseIf H_Max \ 10 Mod 10 = 9 Then
                    NewMax_Ten = "9"
                Else
                    NewMax_Ten = "9"
                End If

                If H_Max Mod 10 = 0 Then
                    ' Ones digit: 850 Mod 10 is 0, so an upper limit of 850 is sent as 0850.
                    NewMax_One = "0"
                ElseIf H_Max Mod 10 = 1 Then
                    NewMax_One = "1"
                ElseIf H_Max Mod 10 = 2 Then
                    NewMax_One = "2"
                ElseIf H_Max Mod 10 = 3 Then
                    NewMax_One = "3"
                ElseIf H_Max Mod 10 = 4 Then
                    NewMax_One = "4"
                ElseIf H_Max Mod 10 = 5 Then
                    NewMax_One = "5"
                ElseIf H_Max Mod 10 = 6 Then
                    NewMax_One = "6"
                ElseIf H_Max Mod 10 = 7 Then
                    NewMax_One = "7"
                ElseIf H_Max Mod 10 = 8 Then
                    NewMax_One = "8"
                ElseIf H_Max Mod 10 = 9 Then
                    NewMax_One = "9"
                Else
                    NewMax_One = "9"
                End If

                If H_Min \ 1000 Mod 10 = 0 Then
                    ' The lower limit is split the same way, so 200 gives the digits 0, 2, 0 and 0
                    ' and is sent as 0200.
                    NewMin_H = "0"
                ElseIf H_Min \ 1000 Mod 10 = 1 Then
                    NewMin_H = "1"
                ElseIf H_Min \ 1000 Mod 10 = 2 Then
                    NewMin_H = "2"
                ElseIf H_Min \ 1000 Mod 10 = 3 Then
                    NewMin_H = "3"
                ElseIf H_Min \ 1000 Mod 10 = 4 Then
                    NewMin_H = "4"
                ElseIf H_Min \ 1000 Mod 10 = 5 Then
                    NewMin_H = "5"
                ElseIf H_Min \ 1000 Mod 10 = 6 Then
                    NewMin_H = "6"
                ElseIf H_Min \ 1000 Mod 10 = 7 Then
                    NewMin_H = "7"
                ElseIf H_Min \ 1000 Mod 10 = 8 Then
                    NewMin_H = "8"
                ElseIf H_Min \ 1000 Mod 10 = 9 Then
                    NewMin_H = "9"
                Else
                    NewMin_H = "0"
                End If

                If H_Min \ 100 Mod 10 = 0 Then
                    NewMin_nH = "0"
                ElseIf H_Min \ 100 Mod 10 = 1 Then
                    NewMin_nH = "1"
                ElseIf H_Min \ 100 Mod 10 = 2 Then
                    NewMin_nH = "2"
                ElseIf H_Min \ 100 Mod 10 = 3 Then
                    NewMin_nH = "3"
                ElseIf H_Min \ 100 Mod 10 = 4 Then
                    NewMin_nH = "4"
                ElseIf H_Min \ 100 Mod 10 = 5 Then
                    NewMin_nH = "5"
                ElseIf H_Min \ 100 Mod 10 = 6 Then
                    NewMin_nH = "6"
                ElseIf H_Min \ 100 Mod 10 = 7 Then
                    NewMin_nH = "7"
                ElseIf H_Min \ 100 Mod 10 = 8 Then
                    NewMin_nH = "8"
                ElseIf H_Min \ 100 Mod 10 = 9 Then
                    NewMin_nH = "9"
                Else
                    NewMin_nH = "0"
                End If

                If H_Min \ 10 Mod 10 = 0 Then
                    NewMin_Ten = "0"
                ElseIf H_Min \ 10 Mod 10 = 1 Then
                    NewMin_Ten = "1"
                ElseIf H_Min \ 10 Mod 10 = 2 Then
                    NewMin_Ten = "2"
                ElseIf H_Min \ 10 Mod 10 = 3 Then
                    NewMin_Ten = "3"
                ElseIf H_Min \ 10 Mod 10 = 4 Then
                    NewMin_Ten = "4"
                ElseIf H_Min \ 10 Mod 10 = 5 Then
                    NewMin_Ten = "5"
                ElseIf H_Min \ 10 Mod 10 = 6 Then
                    NewMin_Ten = "6"
                ElseIf H_Min \ 10 Mod 10 = 7 Then
                    NewMin_Ten = "7"
                ElseIf H_Min \ 10 Mod 10 = 8 Then
                    NewMin_Ten = "8"
                ElseIf H_Min \ 10 Mod 10 = 9 Then
                    NewMin_Ten = "9"
                Else
                    NewMin_Ten = "0"
                End If

                If H_Min Mod 10 = 0 Then
                    NewMin_One = "0"
                ElseIf H_Min Mod 10 = 1 Then
                    NewMin_One = "1"
                ElseIf H_Min Mod 10 = 2 Then
                    NewMin_One = "2"
                ElseIf H_Min Mod 10 = 3 Then
                    NewMin_One = "3"
                ElseIf H_Min Mod 10 = 4 Then
                    NewMin_One = "4"
                ElseIf H_Min Mod 10 = 5 Then
                    NewMin_One = "5"
                ElseIf H_Min Mod 10 = 6 Then
                    NewMin_One = "6"
                ElseIf H_Min Mod 10 = 7 Then
                    NewMin_One = "7"
                ElseIf H_Min Mod 10 = 8 Then
                    NewMin_One = "8"
                ElseIf H_Min Mod 10 = 9 Then
                    NewMin_One = "9"
                Else
                    NewMin_One = "1"
                End If

                ' Timer1 is stopped only on this sending path, before the write, and restarted
                ' after the confirmation box is closed.
                Timer1.Enabled = False
                ' Worked example: scale index 2 with upper 850 and lower 200 gives "M2" + "0850" +
                ' "0200" and a line feed, so the line written is M208500200. Index 4 with 45.5 and
                ' 20 gives M404550200.
                NewLimits = "M" + Hardness_SetMode + NewMax_H + NewMax_nH + NewMax_Ten + NewMax_One + NewMin_H + NewMin_nH + NewMin_Ten + NewMin_One + vbLf
                Me.cRS232.WriteData(NewLimits)
                ' No reply is read here, so the success box depends only on the write and this
                ' pause.
                Me.cRS232.TimeDelay(300)

                If LanguageFlag = "1" Then
                    MsgBox("上下限报警修改成功", MsgBoxStyle.Information, "界限")
                Else
                    MsgBox("Limit alarm is modified successfully.", MsgBoxStyle.Information, "Limit")
                End If
                Timer1.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the measurement settings as S followed by four digits, in the order material, unit,
    ''' direction and averaging, then a line feed. Each box text is mapped to its digit first, and
    ''' the empty-selection check follows, so a missing choice is caught before anything is written.
    ''' </summary>
    Private Sub ButtonSetChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetChange.Click
        Dim newHD As String
        Dim NewMa As String
        Dim newHave As String
        Dim newHunit As String
        Dim newHdirect As String

        If Me.cRS232.PortOpen = True Then
            ButtonPortCheck.Image = My.Resources.connect_green  '端口开启，换显示图片
            ' From here on, every way out of the handler sets Timer1.Enabled back to True,
            ' including the validation exit.
            Timer1.Enabled = False

            '材料
            If LanguageFlag = "1" Then
                ' The material is matched by its shown text in the language LanguageFlag selects:
                ' M1 to M10 become 0 to 9, and any other text becomes 0.
                If ComboBox_NewStuff.SelectedItem = "M1 碳钢和铸钢" Then
                    NewMa = "0"
                ElseIf ComboBox_NewStuff.SelectedItem = "M2 合金工具钢" Then
                    NewMa = "1"
                ElseIf ComboBox_NewStuff.SelectedItem = "M3 不锈钢" Then
                    NewMa = "2"
                ElseIf ComboBox_NewStuff.SelectedItem = "M4 灰铸铁" Then
                    NewMa = "3"
                ElseIf ComboBox_NewStuff.SelectedItem = "M5 球墨铸铁" Then
                    NewMa = "4"
                ElseIf ComboBox_NewStuff.SelectedItem = "M6 铸铝" Then
                    NewMa = "5"
                ElseIf ComboBox_NewStuff.SelectedItem = "M7 黄铜" Then
                    NewMa = "6"
                ElseIf ComboBox_NewStuff.SelectedItem = "M8 青铜" Then
                    NewMa = "7"
                ElseIf ComboBox_NewStuff.SelectedItem = "M9 铜合金" Then
                    NewMa = "8"
                ElseIf ComboBox_NewStuff.SelectedItem = "M10 锻钢" Then
                    NewMa = "9"
                Else
                    NewMa = "0"
                End If
            Else
                ' The English texts map to the same digits as the Chinese ones, so both languages
                ' produce the same command.
                If ComboBox_NewStuff.SelectedItem = "M1 Steel/Cast Steel" Then
                    NewMa = "0"
                ElseIf ComboBox_NewStuff.SelectedItem = "M2 Alloy Tool Steel" Then
                    NewMa = "1"
                ElseIf ComboBox_NewStuff.SelectedItem = "M3 Stainless Steel" Then
                    NewMa = "2"
                ElseIf ComboBox_NewStuff.SelectedItem = "M4 Lamellar Iron" Then
                    NewMa = "3"
                ElseIf ComboBox_NewStuff.SelectedItem = "M5 Nodular Iron" Then
                    NewMa = "4"
                ElseIf ComboBox_NewStuff.SelectedItem = "M6 Cast Aluminum" Then
                    NewMa = "5"
                ElseIf ComboBox_NewStuff.SelectedItem = "M7 Brass" Then
                    NewMa = "6"
                ElseIf ComboBox_NewStuff.SelectedItem = "M8 Bronze" Then
                    NewMa = "7"
                ElseIf ComboBox_NewStuff.SelectedItem = "M9 Wrought Copper" Then
                    NewMa = "8"
                ElseIf ComboBox_NewStuff.SelectedItem = "M10 Forging Steel" Then
                    NewMa = "9"
                Else
                    NewMa = "0"
                End If
            End If


            '硬度单位
            If ComboBox_NewUnit.SelectedItem = "HLD" Then
                ' The first unit item comes from ComboBox_NewStuff_SelectedIndexChanged and may be a
                ' sensor label such as "LDL" or "HLG". That label matches no branch here and is
                ' sent as "0", the same as HLD.
                newHunit = "0"
            ElseIf ComboBox_NewUnit.SelectedItem = "HV" Then
                newHunit = "1"
            ElseIf ComboBox_NewUnit.SelectedItem = "HB" Then
                newHunit = "2"
            ElseIf ComboBox_NewUnit.SelectedItem = "HRB" Then
                newHunit = "3"
            ElseIf ComboBox_NewUnit.SelectedItem = "HRC" Then
                newHunit = "4"
            ElseIf ComboBox_NewUnit.SelectedItem = "HS" Then
                newHunit = "5"
            ElseIf ComboBox_NewUnit.SelectedItem = "HB_GG" Then
                newHunit = "6"
            ElseIf ComboBox_NewUnit.SelectedItem = "HB_GGG" Then
                newHunit = "7"
            ElseIf ComboBox_NewUnit.SelectedItem = "σb" Then
                newHunit = "8"
            Else
                ' The unit digit follows the item text, not its position in the list, which
                ' ComboBox_NewStuff_SelectedIndexChanged orders differently (HRC second, HV
                ' later). Any text not listed above is sent as 0.
                newHunit = "0"
            End If

            '硬度方向
            If ComboBox_NewDirection.SelectedItem = "↓" Then
                ' The five arrows map to 0 to 4 in the order listed, and any other item becomes 0,
                ' as in the other fields.
                newHdirect = "0"
            ElseIf ComboBox_NewDirection.SelectedItem = "↙" Then
                newHdirect = "1"
            ElseIf ComboBox_NewDirection.SelectedItem = "←" Then
                newHdirect = "2"
            ElseIf ComboBox_NewDirection.SelectedItem = "↖" Then
                newHdirect = "3"
            ElseIf ComboBox_NewDirection.SelectedItem = "↑" Then
                newHdirect = "4"
            Else : newHdirect = "0"
            End If

            '平均值
            If LanguageFlag = "1" Then
                ' The averaging digit is the count itself, 3 to 7, and no averaging is 0, so 1 and
                ' 2 are never sent.
                If ComboBox_NewAve.SelectedItem = "不平均" Then
                    newHave = "0"
                ElseIf ComboBox_NewAve.SelectedItem = "3次平均" Then
                    newHave = "3"
                ElseIf ComboBox_NewAve.SelectedItem = "4次平均" Then
                    newHave = "4"
                ElseIf ComboBox_NewAve.SelectedItem = "5次平均" Then
                    newHave = "5"
                ElseIf ComboBox_NewAve.SelectedItem = "6次平均" Then
                    newHave = "6"
                ElseIf ComboBox_NewAve.SelectedItem = "7次平均" Then
                    newHave = "7"
                Else : newHave = "0"
                End If
            Else
                If ComboBox_NewAve.SelectedItem = "0 time" Then
                    newHave = "0"
                ElseIf ComboBox_NewAve.SelectedItem = "3 times" Then
                    newHave = "3"
                ElseIf ComboBox_NewAve.SelectedItem = "4 times" Then
                    newHave = "4"
                ElseIf ComboBox_NewAve.SelectedItem = "5 times" Then
                    newHave = "5"
                ElseIf ComboBox_NewAve.SelectedItem = "6 times" Then
                    newHave = "6"
                ElseIf ComboBox_NewAve.SelectedItem = "7 times" Then
                    newHave = "7"
                Else : newHave = "0"
                End If
            End If


            ' This test runs after the mapping, so the fallback digits chosen above for an empty
            ' box are never sent. All four boxes need a selection.
            If ComboBox_NewUnit.SelectedIndex = -1 Or ComboBox_NewStuff.SelectedIndex = -1 Or ComboBox_NewDirection.SelectedIndex = -1 Or ComboBox_NewAve.SelectedIndex = -1 Then
                If LanguageFlag = "1" Then
                    MsgBox("请选择参数", MsgBoxStyle.Exclamation, "设置")
                Else
                    MsgBox("Please select the parameters.", MsgBoxStyle.Exclamation, "Tips")
                End If
                Timer1.Enabled = True
                Exit Sub
            End If

            ' Worked example in English: M3 Stainless Steel gives 2, HRC gives 4, ↓ gives 0 and 5
            ' times gives 5, so the line written is S2405 followed by a line feed.
            newHD = "S" + NewMa + newHunit + newHdirect + newHave + vbLf
            Me.cRS232.WriteData(newHD)
            Me.cRS232.TimeDelay(300)

            If LanguageFlag = "1" Then
                MsgBox("设置成功", MsgBoxStyle.Information, "设置")
            Else
                MsgBox("Set up successfully.", MsgBoxStyle.Information, "Information")
            End If
            Timer1.Enabled = True
        Else    '端口未开启
            ' This closed-port path also sets Timer1.Enabled to True, although the handler did not
            ' disable it on this path.
            ButtonPortCheck.Image = My.Resources.connect_gray   '端口未开启，换显示图片
            If LanguageFlag = "1" Then
                MsgBox("请先开启通信端口!", MsgBoxStyle.Exclamation, "端口未开启")
            Else
                MsgBox("Please open the communication port.", MsgBoxStyle.Exclamation, "Port Error")
            End If
            Timer1.Enabled = True
        End If
    End Sub

#End Region

#Region "ComboBox"

    '根据不同材料，调整不同单位
    Private Sub ComboBox_NewStuff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_NewStuff.SelectedIndexChanged
        ' The first unit item is a label taken from DisplaySensor. Most sensor codes are extended
        ' into the label (G becomes HLG, DL becomes LDL), D15 stays as it is, and any other value
        ' gives HLD.
        Dim Unit As String
        Unit = ""
        If DisplaySensor = "DL" Then
            Unit = "LDL"
        ElseIf DisplaySensor = "DC" Then
            Unit = "LDC"
        ElseIf DisplaySensor = "D15" Then
            Unit = "D15"
        ElseIf DisplaySensor = "G" Then
            Unit = "HLG"
        ElseIf DisplaySensor = "C" Then
            Unit = "HLC"
        ElseIf DisplaySensor = "E" Then
            Unit = "HLE"
        Else
            Unit = "HLD"
        End If

        ' Items.Clear also clears the unit selection, so after a material change the unit must be
        ' picked again before ButtonSetChange_Click will send.
        Select Case ComboBox_NewStuff.SelectedIndex

            ' Each list keeps the sensor label at position 0, and index 0 gets the longest list,
            ' seven items. An index outside 0 to 9, such as -1 when the material selection is
            ' cleared, matches no case and leaves the unit list unchanged.
            Case 0
                ComboBox_NewUnit.Items.Clear()
                ComboBox_NewUnit.Items.AddRange(New Object() {Unit, "HRC", "HRB", "HB", "HV", "HS", "σb"})
                Exit Sub
            Case 1
                ComboBox_NewUnit.Items.Clear()
                ComboBox_NewUnit.Items.AddRange(New Object() {Unit, "HRC", "HV", "σb"})
                Exit Sub
            Case 2
                ComboBox_NewUnit.Items.Clear()
                ComboBox_NewUnit.Items.AddRange(New Object() {Unit, "HRC", "HRB", "HB", "HV", "σb"})
                Exit Sub
            ' Index 6 offers HRB and HB but neither HRC nor HV.
            Case 6
                ComboBox_NewUnit.Items.Clear()
                ComboBox_NewUnit.Items.AddRange(New Object() {Unit, "HRB", "HB"})
                Exit Sub
            Case 3, 4, 5, 7, 8, 9
                ' These indexes get only the sensor label and HB.
                ComboBox_NewUnit.Items.Clear()
                ComboBox_NewUnit.Items.AddRange(New Object() {Unit, "HB"})
                Exit Sub
        End Select

    End Sub

#End Region

End Class
