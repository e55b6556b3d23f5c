Imports System.IO

''' <summary>Navigation, language, closing and the hidden controls.</summary>
Public Class NavigationTests

    <Fact>
    Public Sub ToolbarAndMenusShowTheirTabs()
        ' Without a tester the load only shows its connection failure, which the harness answers,
        ' so the tabs are all that changes here.
        Using h As New Harness(withTester:=False)
            Dim f As TempRecoder.frmMain = h.Form
            ' Gives the outer tab's name and, only while TabPage5 is the outer tab, its inner tab
            ' after a slash, e.g. "TabPage5/TabPage10", so the views on TabControl3 are told
            ' apart.
            Dim shown = Function() f.TabControl2.SelectedTab.Name & If(f.TabControl2.SelectedTab Is f.TabPage5, "/" & f.TabControl3.SelectedTab.Name, "")
            Dim seen As New List(Of String)
            For Each button As ToolBarButton In {f.tbtnSetUp, f.tbtnL, f.tbtnCalibration, f.tbtnTestData}
                h.ClickButton(f.TBarMain, button)
                seen.Add(shown())
            Next
            ' The inner tab is set first, so the storage button's entry is checked against a known
            ' inner page.
            f.TabControl3.SelectedTab = f.TabPage10
            h.ClickButton(f.TBarMain, f.tbtnStorage)
            seen.Add(shown())
            ' Each menu item is raised through its protected OnClick, which reaches items that are
            ' not on screen.
            For Each item As ToolStripMenuItem In {f.上下限设置ToolStripMenuItem, f.用户校准ToolStripMenuItem, f.硬度计设置ToolStripMenuItem, f.存储状态ToolStripMenuItem, f.删除ToolStripMenuItem, f.读页数据ToolStripMenuItem}
                h.Click(item)
                seen.Add(shown())
            Next
            ' Eleven entries: the four toolbar buttons, the storage button, then the six menu
            ' items in the order they were clicked.
            Assert.Equal({"TabPage4", "TabPage6", "TabPage7", "TabPage3", "TabPage5/TabPage10", "TabPage6", "TabPage7", "TabPage4", "TabPage5/TabPage8", "TabPage5/TabPage10", "TabPage5/TabPage9"}, seen)
        End Using
    End Sub

    ''' <summary>
    ''' The choice is written to Setting.ini and the program restarts; this runner refuses the
    ''' restart, so the next form made stands for the restarted program.
    ''' </summary>
    <Fact>
    Public Sub ALanguageChoiceIsKeptAndTheProgramComesBackInIt()
        ' The harness writes LanguageFlag=1 before the form is made, so the form starts with the
        ' tab text checked here.
        Using h As New Harness(withTester:=False, language:="1")
            Assert.Equal("测试数据", h.Form.TabPage3.Text)
            ' Click invokes OnClick by reflection, so the NotSupportedException from the refused
            ' restart arrives wrapped in TargetInvocationException.
            Dim restart = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() h.Click(h.Form.EnglishEToolStripMenuItem))
            Assert.IsType(Of NotSupportedException)(restart.InnerException)
            ' The flag is written before the restart fails, so the choice is kept.
            Assert.Equal("0", TempRecoder.SettingsFile.ReadSetting("LanguageFlag"))
        End Using
        ' Nothing leaves LanguageFlag as the block above wrote it, "0", so this form shows what
        ' the restarted program would.
        Using h As New Harness(withTester:=False, language:=Nothing)
            Assert.Equal("Test Data", h.Form.TabPage3.Text)
            Assert.Throws(Of Reflection.TargetInvocationException)(Sub() h.Click(h.Form.ChineseCToolStripMenuItem))
            Assert.Equal("1", TempRecoder.SettingsFile.ReadSetting("LanguageFlag"))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheFormAndReleasesThePrinter()
        Using h As New Harness(withTester:=False)
            h.Click(h.Form.退出ToolStripMenuItem2)
            Assert.True(h.Form.IsDisposed)
            ' FormField walks up the base types until it finds the field, private ones included;
            ' Nothing here means the printer object was let go on exit.
            Assert.Null(h.FormField("misGoldPrinter"))
        End Using
    End Sub

    <Fact>
    Public Sub PortSelectionOpensTheChosenPort()
        ' The load runs with no tester and fails; the tester starts afterwards, so only the port
        ' dialog can make the connection.
        Using h As New Harness(withTester:=False)
            h.StartTester()
            ' The dialog is neither a message box nor a file dialog, so the harness's timer hands
            ' it to this handler instead of closing it.
            h.OnDialog = Sub(dialog)
                             Dim choice As TempRecoder.Form2 = CType(dialog, TempRecoder.Form2)
                             choice.ComboBoxPort.SelectedItem = Harness.TesterPort
                             choice.ButtonOK.PerformClick()
                         End Sub
            h.Click(h.Form.端口选择SToolStripMenuItem)
            ' Dialogs records each dialog's title; a single entry shows that no other dialog
            ' opened.
            Assert.Equal({"COM"}, h.Dialogs)
            Assert.True(h.Form.cRS232.PortOpen)
            Assert.Equal(Harness.TesterPort, h.Form.ConnectedPort)
            Assert.Equal("COM：" & Harness.TesterPort, h.Form.StatusBar1.Panels(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheLinkOpensTheUrlOfInfmCsv()
        Dim opened As String = Path.Combine(Harness.PtyFolder, "opened")
        Dim script As String = Path.Combine(Harness.PtyFolder, "open.sh")
        Directory.CreateDirectory(Harness.PtyFolder)
        ' A marker left by an earlier run would let the test pass without the link doing anything.
        File.Delete(opened)
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch " & opened & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        ' infm.csv in the startup folder gets a url row naming the script, so opening that url
        ' runs the script and creates the marker.
        File.WriteAllText(Path.Combine(Application.StartupPath, "infm.csv"), "url," & script & vbLf)
        Using h As New Harness(withTester:=False)
            ' The link is raised through LinkLabel's protected OnLinkClicked with its first link,
            ' as a click would raise it.
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(h.Form.LinkLabel1, New Object() {New LinkLabelLinkClickedEventArgs(h.Form.LinkLabel1.Links(0))})
            ' The script runs in its own process, so the marker is awaited, with events pumped,
            ' for up to five seconds.
            Assert.True(Harness.WaitUntil(Function() File.Exists(opened), 5000))
        End Using
    End Sub

End Class
