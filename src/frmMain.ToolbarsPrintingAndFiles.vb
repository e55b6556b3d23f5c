Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LanguageFlag from Setting.ini: "1" Chinese, anything else English.
    ''' </summary>
    Private Sub ReadINI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LanguageFlag = SettingsFile.ReadSetting("LanguageFlag")
    End Sub

    ''' <summary>
    ''' The standard block value from Setting.ini, shown by StandValue.
    ''' </summary>
    Private Sub ReadINI_Stand(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim value As String = SettingsFile.ReadSetting("StandValue")
        If value <> "" Then StandValue.Value = value
    End Sub

    Private Sub ChineseCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChineseCToolStripMenuItem.Click
        SettingsFile.WriteSetting("LanguageFlag", "1")
        Application.Restart()
    End Sub

    Private Sub EnglishEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishEToolStripMenuItem.Click
        SettingsFile.WriteSetting("LanguageFlag", "0")
        Application.Restart()
    End Sub

    Private Sub 退出ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub TBarMain_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarMain.ButtonClick
        If e.Button Is tbtnTestData Then
            TabControl2.SelectedTab = TabPage3
        ElseIf e.Button Is tbtnSetUp Then
            硬度计设置ToolStripMenuItem_Click(Nothing, Nothing)
        ElseIf e.Button Is tbtnStorage Then
            TabControl2.SelectedTab = TabPage5
        ElseIf e.Button Is tbtnL Then
            上下限设置ToolStripMenuItem_Click(Nothing, Nothing)
        ElseIf e.Button Is tbtnCalibration Then
            用户校准ToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button Is LV1_New Then
            ButtonClear_Click(Nothing, Nothing)
        ElseIf e.Button Is LV1_Delete Then
            LV1_Delete_Click(Nothing, Nothing)
        ElseIf e.Button Is LV1_Export Then
            导出ToolStripMenuItem_Click(Nothing, Nothing)
        ElseIf e.Button Is LV1_Print Then
            Print(True)
        ElseIf e.Button Is LV1_PageSet Then
            misGoldPrinter.PageSetup()
        ElseIf e.Button Is LV1_Preview Then
            Print(False)
        End If
    End Sub

    Private Sub ToolBar3_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar3.ButtonClick
        If e.Button Is ToolBarButton1 Then
            ButtonClear2_Click(Nothing, Nothing)
        ElseIf e.Button Is ToolBarButton3 Then
            ' The page reader enables it again when the read ends.
            ToolBarButton3.Enabled = False
            BlockRead_Click(Nothing, Nothing)
        ElseIf e.Button Is ToolBarButton4 Then
            Timer4.Enabled = False
            Timer1.Enabled = True
            ToolBarButton3.Enabled = True
        ElseIf e.Button Is ToolBarButton5 Then
            ButtonBlockExport_Click(Nothing, Nothing)
        ElseIf e.Button Is ToolBarButton8 Then
            BlockPrint(True)
        ElseIf e.Button Is ToolBarButton9 Then
            misGoldPrinter.PageSetup()
        ElseIf e.Button Is ToolBarButton10 Then
            BlockPrint(False)
        End If
    End Sub

    ''' <summary>
    ''' One page of a stored block: the request is written before the reply is read.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ButtonPageRead_Click(Nothing, Nothing)
        ButtonPageView_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Test data: True prints, False shows the print preview.
    ''' </summary>
    Private Sub Print(ByVal isPrint As Boolean)
        PrintList(TabPage3.Text, ListView1, isPrint)
    End Sub

    ''' <summary>
    ''' Stored data: True prints, False shows the print preview.
    ''' </summary>
    Private Sub BlockPrint(ByVal isPrint As Boolean)
        PrintList(TabPage9.Text, ListView2, isPrint)
    End Sub

    Private Sub PrintList(ByVal title As String, ByVal listView As ListView, ByVal isPrint As Boolean)
        misGoldPrinter.Title = title
        misGoldPrinter.DataSource = ToStringArray(listView, True)
        If isPrint Then
            misGoldPrinter.Print()
        Else
            misGoldPrinter.Preview()
        End If
    End Sub

    ''' <summary>
    ''' Row i of a ToStringArray result as one CSV line of its first count fields.
    ''' </summary>
    Private Function CsvLine(ByVal s(,) As String, ByVal i As Integer, ByVal count As Integer) As String
        Dim fields(count - 1) As String
        For j As Integer = 0 To count - 1
            fields(j) = s(i, j)
        Next
        Return String.Join(",", fields)
    End Function

    ''' <summary>
    ''' Save Value: writes infm.csv beside the program in the layout Button5_Click reads: the
    ''' save date and the operation info. as title lines, so that the ref no., part and operator
    ''' stand at fields 7, 9 and 11 of the joined title lines, then the column titles and one line of
    ''' seven fields a row.
    ''' </summary>
    Private Sub 导出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出ToolStripMenuItem.Click
        Dim s(,) As String = ToStringArray(ListView1, True)
        Dim sw As New StreamWriter(Application.StartupPath & "\infm.csv", False, System.Text.Encoding.Default)
        If LanguageFlag = "1" Then
            sw.WriteLine("保存日期," & Now & ",,,,")
            sw.Write("操作信息,")
        Else
            sw.WriteLine("Save Date," & Now & ",,,,")
            sw.Write("Operation Info.,")
        End If
        sw.WriteLine(Label_bianhao.Text & "," & TextBox_bianhao.Text & "," & Label_bujian.Text & "," & TextBox_bujian.Text & "," & Label_caozuoyuan.Text & "," & TextBox_caozuoyuan.Text & ",")
        sw.WriteLine(CsvLine(s, 0, ListView1.Columns.Count))
        For i As Integer = 1 To s.GetUpperBound(0)
            sw.WriteLine(CsvLine(s, i, 7))
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' The twin of ButtonClear_Click for the stored data list.
    ''' </summary>
    Private Sub ButtonClear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListView2.Items.Count > 0 Then
            Dim value, sign As String
            If LanguageFlag = "1" Then
                value = "是否新建存储表格？"
                sign = "新建"
            Else
                value = "Sure to create a new storage form?"
                sign = "New"
            End If
            If MsgBox(value, MsgBoxStyle.OkCancel, sign) = MsgBoxResult.Ok Then
                ListView2.Items.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Save Storage: the column titles and one line a row of the stored data list, to the CSV file
    ''' chosen in SaveFileDialog1.
    ''' </summary>
    Private Sub ButtonBlockExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveFileDialog1.Filter = "CSV (*.csv)|*.csv"
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim s(,) As String = ToStringArray(ListView2, True)
        Dim sw As New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.Default)
        For i As Integer = 0 To s.GetUpperBound(0)
            sw.WriteLine(CsvLine(s, i, ListView2.Columns.Count))
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' Import Store Files: reads a file that Save Storage wrote, chosen in OpenFileDialog2, into the
    ''' stored data list; lines whose first field is not a number are titles.
    ''' </summary>
    Private Sub ButtonImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFileDialog2.Filter = "CSV (*.csv)|*.csv"
        If OpenFileDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim sr As New StreamReader(OpenFileDialog2.FileName, System.Text.Encoding.Default)
        Do While sr.Peek() > 0
            Dim strs() As String = sr.ReadLine().Split(","c)
            If IsNumeric(strs(0)) And strs.Length = ListView2.Columns.Count Then
                ListView2.Items.Add(New ListViewItem(strs))
            End If
        Loop
        sr.Close()
    End Sub

    ''' <summary>
    ''' Sorts the test data by the clicked column; each click reverses that column's order.
    ''' </summary>
    Private Sub listView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        Dim clickedCol As ColHeader = CType(ListView1.Columns(e.Column), ColHeader)
        clickedCol.ascending = Not clickedCol.ascending
        Dim sortList As New ArrayList()
        For Each item As ListViewItem In ListView1.Items
            sortList.Add(New SortWrapper(item, e.Column))
        Next
        sortList.Sort(New SortWrapper.SortComparer(clickedCol.ascending))
        ListView1.BeginUpdate()
        ListView1.Items.Clear()
        For Each wrapper As SortWrapper In sortList
            ListView1.Items.Add(wrapper.sortItem)
        Next
        ListView1.EndUpdate()
    End Sub

End Class
