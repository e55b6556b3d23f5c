Imports System.IO

''' <summary>The Test Data tab, the File menu and Ref No./Parts/Operator.</summary>
Public Class TestDataTests

    ''' <summary>
    ''' The text of the sub-item at index in each row, in list order.
    ''' </summary>
    Private Shared Function Column(ByVal list As ListView, ByVal index As Integer) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(item) item.SubItems(index).Text).ToArray()
    End Function

    <Fact>
    Public Sub NewAsksAndClearsTheListAndCancelKeepsTheRows()
        ' Button3 fills the list with seven rows without a tester, as the counts in these tests
        ' show.
        Using h As New Harness(withTester:=False)
            h.Click(h.Form.Button3)
            h.Answer = "Cancel"
            ' Cancel on the confirmation leaves all seven rows.
            h.Click(h.Form.新建ToolStripMenuItem)
            Assert.Equal(7, h.Form.ListView1.Items.Count)
            Assert.Contains("Sure to create a new test form?", h.Messages)
            h.Answer = "OK"
            ' The toolbar's New asks the same question; OK empties the list.
            h.ClickButton(h.Form.ToolBar1, h.Form.LV1_New)
            Assert.Empty(h.Form.ListView1.Items)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedRowAndRenumbersAndWithoutSelectionChangesNothing()
        Using h As New Harness(withTester:=False)
            h.Click(h.Form.Button3)
            ' Nothing is selected, so Delete leaves all seven rows.
            h.ClickButton(h.Form.ToolBar1, h.Form.LV1_Delete)
            Assert.Equal(7, h.Form.ListView1.Items.Count)
            h.Form.ListView1.Items(1).Selected = True
            h.ClickButton(h.Form.ToolBar1, h.Form.LV1_Delete)
            ' Rows are renumbered 1 to 6 after the removal instead of keeping a gap at 2.
            Assert.Equal({"1", "2", "3", "4", "5", "6"}, Column(h.Form.ListView1, 0))
            ' Sorted, the seven values are 573, 574, 574, 575, 576, 577, 577; the six left show
            ' that the removed second row held one of the two 574s.
            Assert.Equal({"574", "576", "573", "575", "577", "577"}, Column(h.Form.ListView1, 5))
        End Using
    End Sub

    <Theory>
    <InlineData("0")>
    <InlineData("1")>
    Public Sub SaveValueThenNewThenOpenGivesBackTheRowsAndTheThreeFields(ByVal language As String)
        ' Runs with each language flag, so saving and opening must work whichever texts the form
        ' shows.
        Using h As New Harness(withTester:=False, language:=language)
            h.Click(h.Form.Button3)
            h.Form.TextBox_bianhao.Text = "R-17"
            h.Form.TextBox_bujian.Text = "Shaft"
            h.Form.TextBox_caozuoyuan.Text = "Li"
            ' Column 5 is kept as the reference that the reopened rows must match.
            Dim saved As String() = Column(h.Form.ListView1, 5)
            h.Click(h.Form.导出ToolStripMenuItem)
            h.Click(h.Form.新建ToolStripMenuItem)
            ' The fields are cleared by hand, so they can match afterwards only if Open fills them
            ' back in.
            h.Form.TextBox_bianhao.Text = ""
            h.Form.TextBox_bujian.Text = ""
            h.Form.TextBox_caozuoyuan.Text = ""
            ' New's confirmation is dropped so only Open's messages are checked, and Open must
            ' raise none.
            h.Messages.Clear()
            h.Click(h.Form.OpenOToolStripMenuItem)
            Assert.Empty(h.Messages)
            Assert.Equal(saved, Column(h.Form.ListView1, 5))
            ' Rows come back numbered 1 to 7 in their saved order.
            Assert.Equal({"1", "2", "3", "4", "5", "6", "7"}, Column(h.Form.ListView1, 0))
            Assert.Equal("R-17", h.Form.TextBox_bianhao.Text)
            Assert.Equal("Shaft", h.Form.TextBox_bujian.Text)
            Assert.Equal("Li", h.Form.TextBox_caozuoyuan.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenOfAForeignFileSaysItWasNotSavedByTheProgram()
        Using h As New Harness(withTester:=False)
            ' A row that the program did not write is placed in infm.csv before Button5 is
            ' clicked.
            File.WriteAllText(Path.Combine(Application.StartupPath, "infm.csv"), "1,a,b,c,d,e,f" & vbLf)
            h.Click(h.Form.Button5)
            Assert.Contains("Failure to open, the selected file is not saved by Leeb hardness tester.", h.Messages)
            ' After the refusal the list holds one row.
            Assert.Equal(1, h.Form.ListView1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub OkChecksTheFieldsThenSendsThemAndLocksThemAndEditUnlocks()
        Using h As New Harness()
            ' The fields are checked in the order Ref No., Parts, Operator; each click reports the
            ' first one still empty.
            h.Click(h.Form.Button_Save)
            Assert.Contains("Please fill out the Ref No.", h.Messages)
            h.Form.TextBox_bianhao.Text = "R-17"
            h.Click(h.Form.Button_Save)
            Assert.Contains("Please fill out the Parts information.", h.Messages)
            h.Form.TextBox_bujian.Text = "Shaft"
            h.Click(h.Form.Button_Save)
            Assert.Contains("Please fill out the Operator information.", h.Messages)
            ' While a field is missing the entries stay editable.
            Assert.True(h.Form.TextBox_bianhao.Enabled)
            h.Form.TextBox_caozuoyuan.Text = "Li"
            h.Click(h.Form.Button_Save)
            ' Once all three are filled, the tester's state file shows each value it received.
            Dim state = h.State()
            Assert.Equal("R-17", state("ref"))
            Assert.Equal("Shaft", state("part"))
            Assert.Equal("Li", state("operator"))
            ' Or over the four Enabled flags is False only when every one of them is disabled.
            Assert.False(h.Form.TextBox_bianhao.Enabled Or h.Form.TextBox_bujian.Enabled Or h.Form.TextBox_caozuoyuan.Enabled Or h.Form.Button_Save.Enabled)
            h.Click(h.Form.Button_Edit)
            ' And is True only when all four are enabled again.
            Assert.True(h.Form.TextBox_bianhao.Enabled And h.Form.TextBox_bujian.Enabled And h.Form.TextBox_caozuoyuan.Enabled And h.Form.Button_Save.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnClickSortsByThatColumnAndASecondClickReversesIt()
        Using h As New Harness(withTester:=False)
            h.Click(h.Form.Button3)
            ' Raises the list's protected OnColumnClick for a column index, as a header click
            ' does.
            Dim raise = Sub(index As Integer) GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(h.Form.ListView1, New Object() {New ColumnClickEventArgs(index)})
            ' The first click on column 5 sorts from high to low, 577 first.
            raise(5)
            Assert.Equal({"577", "577", "576", "575", "574", "574", "573"}, Column(h.Form.ListView1, 5))
            ' A second click on the same column turns the order to low to high.
            raise(5)
            Assert.Equal({"573", "574", "574", "575", "576", "577", "577"}, Column(h.Form.ListView1, 5))
        End Using
    End Sub

    <Fact>
    Public Sub PrintPreviewAndPageSetupFromTheMenuAndTheToolbar()
        Using h As New Harness(withTester:=False)
            h.Click(h.Form.Button3)
            ' The PDF text must hold the title, "Probe" and the value 576 from the rows Button3
            ' loaded.
            Dim printed As String = Printing.PrintAndRead(Sub() h.Click(h.Form.PrintPToolStripMenuItem))
            Assert.Contains("Test Data", printed)
            Assert.Contains("Probe", printed)
            Assert.Contains("576", printed)
            Assert.Contains("Test Data", Printing.PrintAndRead(Sub() h.ClickButton(h.Form.ToolBar1, h.Form.LV1_Print)))
            h.Click(h.Form.PrintPreviewRToolStripMenuItem)
            h.ClickButton(h.Form.ToolBar1, h.Form.LV1_Preview)
            h.Click(h.Form.PageSetUpUToolStripMenuItem)
            h.ClickButton(h.Form.ToolBar1, h.Form.LV1_PageSet)
            ' Each dialog is closed by the harness and recorded by its title, or by its type name
            ' when it has none.
            Assert.Equal({"PrintPreviewDialog", "PrintPreviewDialog", "Page Setup", "Page Setup"}, h.Dialogs)
        End Using
    End Sub

    <Fact>
    Public Sub GetDataSourceBuildsTheSampleTable()
        ' Row 1 is the second row; its last three cells hold 6.2, 2 and 12.4, where 12.4 = 6.2 ×
        ' 2.
        Dim table As Data.DataTable = TempRecoder.PrintDataSource.GetDataSource(2)
        Assert.Equal(6, table.Columns.Count)
        Assert.Equal({"2行1列", "2行2列", "2行3列", "6.2", "2", "12.4"}, table.Rows(1).ItemArray.Select(Function(v) v.ToString()).ToArray())
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under de-DE the number reads "12,4", so the cell matches only if it follows the thread's
        ' culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Equal((12.4).ToString(), TempRecoder.PrintDataSource.GetDataSource(2).Rows(1)(5))
        Finally
            ' The culture is put back so later tests on this thread keep the one they started
            ' with.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' With a count of 0 the table has no rows but keeps its six columns.
        Dim empty As Data.DataTable = TempRecoder.PrintDataSource.GetDataSource(0)
        Assert.Equal(0, empty.Rows.Count)
        Assert.Equal(6, empty.Columns.Count)
    End Sub

End Class
