''' <summary>Check Device, the Parameter tab, the Limits tab and the clock.</summary>
Public Class TesterSettingsTests

    ''' <summary>
    ''' With the default harness, Check Device must report success and show the tester's port in the
    ''' first status panel. It must also leave the serial control open, with the final state pair
    ''' being "last" set to "G".
    ''' </summary>
    <Fact>
    Public Sub CheckDeviceFindsTheTesterWithTheHandshake()
        Using h As New Harness()
            h.Click(h.Form.ButtonPortCheck)
            Assert.Contains("Test Equipment Connection successfully.", h.Messages)
            Assert.Equal("COM：" & Harness.TesterPort, h.Form.StatusBar1.Panels(0).Text)
            Assert.True(h.Form.cRS232.PortOpen)
            ' Each state pair is joined as "key=value" and only the final one is compared, so this
            ' checks that "last" was the final pair and that its value is G.
            Assert.Equal("last=G", h.State().Select(Function(p) p.Key & "=" & p.Value).Last())
        End Using
    End Sub

    <Fact>
    Public Sub CheckDeviceWithTheTesterStoppedSaysTheConnectionFailed()
        Using h As New Harness()
            ' When the tester is stopped, the failure appears only as text in the first status
            ' panel and no message is recorded.
            h.StopTester()
            h.Click(h.Form.ButtonPortCheck)
            Assert.Equal("Connection failed, please check the port.", h.Form.StatusBar1.Panels(0).Text)
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CheckDevicePassesOverAPortThatOpensButDoesNotAnswerAlsoWhenCheckedAgain()
        Using h As New Harness(withTester:=False)
            ' The harness starts without the tester so that a device giving no reply can be
            ' started before it. Check Device must pass over that device and settle on the
            ' tester's port. A second click must land there again rather than stopping at the
            ' silent one.
            h.StartDevice(2, Nothing)
            h.StartTester()
            h.Click(h.Form.ButtonPortCheck)
            Assert.Equal("COM：" & Harness.TesterPort, h.Form.StatusBar1.Panels(0).Text)
            h.Click(h.Form.ButtonPortCheck)
            Assert.Equal("COM：" & Harness.TesterPort, h.Form.StatusBar1.Panels(0).Text)
            Assert.Equal(Harness.TesterPort, h.Form.ConnectedPort)
        End Using
    End Sub

    <Fact>
    Public Sub ReadShowsTheSettingsAndModifySendsNewOnes()
        Using h As New Harness()
            h.Click(h.Form.ButtonSetRead)
            ' These are the defaults the harness starts with. Probe type D is read in the same
            ' reply.
            Assert.Equal({"M1 Steel/Cast Steel", "HLD", "↓", "0 time", "D"}, {h.Form.TextBox_OldStuff.Text, h.Form.TextBox_OldUnit.Text, h.Form.TextBox_OldDirection.Text, h.Form.TextBox_OldAve.Text, h.Form.TextBoxForProbe.Text})
            ' Worked example: index 2 is read back as "M3 Stainless Steel" and index 9 as "M10
            ' Forging Steel", so the shown material number is one above the combo index.
            h.Form.ComboBox_NewStuff.SelectedIndex = 2
            h.Form.ComboBox_NewUnit.SelectedItem = "HRC"
            h.Form.ComboBox_NewDirection.SelectedItem = "↑"
            h.Form.ComboBox_NewAve.SelectedItem = "5 times"
            h.Click(h.Form.ButtonSetChange)
            Assert.Contains("Set up successfully.", h.Messages)
            h.Click(h.Form.ButtonSetRead)
            Assert.Equal({"M3 Stainless Steel", "HRC", "↑", "5 times"}, {h.Form.TextBox_OldStuff.Text, h.Form.TextBox_OldUnit.Text, h.Form.TextBox_OldDirection.Text, h.Form.TextBox_OldAve.Text})
            h.Form.ComboBox_NewStuff.SelectedIndex = 9
            h.Form.ComboBox_NewUnit.SelectedItem = "HB"
            h.Form.ComboBox_NewDirection.SelectedItem = "↓"
            h.Form.ComboBox_NewAve.SelectedItem = "7 times"
            h.Click(h.Form.ButtonSetChange)
            ' The last command the tester recorded for index 9, HB, down and 7 times.
            Assert.Equal("S9207", h.State()("last"))
            h.Click(h.Form.ButtonSetRead)
            Assert.Equal({"M10 Forging Steel", "HB", "↓", "7 times"}, {h.Form.TextBox_OldStuff.Text, h.Form.TextBox_OldUnit.Text, h.Form.TextBox_OldDirection.Text, h.Form.TextBox_OldAve.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ReadOfAShortOrGarbledReplySaysSoAndTurnsTimer1BackOn()
        ' Each pair holds a device reply and the only message it must produce. The short reply
        ' gives the interface error, and the one with stray characters gives the read failure.
        For Each reply As String() In {({"DS:000,A", "Error of current interface for Leeb hardness tester"}), ({"DS:0X0,A:0P6", "Failed to read."})}
            Using h As New Harness(deviceReply:=reply(0))
                h.Click(h.Form.ButtonSetRead)
                Assert.Equal({reply(1)}, h.Messages)
                ' Timer1 must be enabled again after either failure, or the periodic work it
                ' drives would stay stopped.
                Assert.True(h.Form.Timer1.Enabled)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ChineseBrassAndBronzeHaveTheCodesOfTheEnglishOnes()
        ' With language "1" the combos hold Chinese items, so brass is picked by its suffix rather
        ' than by its English text.
        Using h As New Harness(language:="1")
            h.Form.ComboBox_NewStuff.SelectedItem = h.Form.ComboBox_NewStuff.Items.Cast(Of String)().First(Function(item) item.EndsWith("黄铜"))
            h.Form.ComboBox_NewUnit.SelectedItem = "HRB"
            h.Form.ComboBox_NewDirection.SelectedItem = "↓"
            h.Form.ComboBox_NewAve.SelectedItem = "不平均"
            h.Click(h.Form.ButtonSetChange)
            ' The same command as the English brass. The material code depends on the item's
            ' position, not on its text.
            Assert.Equal("S6300", h.State()("last"))
            h.Click(h.Form.ButtonSetRead)
            Assert.Equal("M7 黄铜", h.Form.TextBox_OldStuff.Text)
            ' Reading a stored block afterwards must show the Chinese material name in column 3 of
            ' the list.
            StorageTests.ReadBlock(h, 4)
            Assert.Equal("黄铜", h.Form.ListView2.Items(0).SubItems(3).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ModifyWithAParameterLeftEmptyAsksForIt()
        Using h As New Harness()
            h.Form.ComboBox_NewStuff.SelectedIndex = 0
            h.Form.ComboBox_NewDirection.SelectedIndex = 0
            h.Form.ComboBox_NewAve.SelectedIndex = 0
            ' The unit combo is the one left unselected.
            h.Click(h.Form.ButtonSetChange)
            Assert.Equal({"Please select the parameters."}, h.Messages)
            ' The unit in the tester state is still "0", so nothing was sent.
            Assert.Equal("0", h.State()("unit"))
        End Using
    End Sub

    <Fact>
    Public Sub EachMaterialOffersItsScales()
        Using h As New Harness(withTester:=False)
            Dim units = Function() h.Form.ComboBox_NewUnit.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
            h.Form.ComboBox_NewStuff.SelectedIndex = 0
            Assert.Equal({"HLD", "HRC", "HRB", "HB", "HV", "HS", "σb"}, units())
            h.Form.ComboBox_NewStuff.SelectedIndex = 2
            ' Passing through index 2 before 3 checks that the scale list is replaced on each
            ' change; an appended list would hold more than two items.
            h.Form.ComboBox_NewStuff.SelectedIndex = 3
            Assert.Equal({"HLD", "HB"}, units())
        End Using
    End Sub

    <Fact>
    Public Sub LimitsAreSentWithHrcInTenths()
        Using h As New Harness()
            h.Form.cboHardness.SelectedIndex = 1
            h.Form.numMax.Value = 650
            h.Form.numMin.Value = 300
            h.Click(h.Form.Button_LimitSet)
            ' For the scale at index 1, each limit is sent unchanged as four digits, upper first.
            Assert.Equal("06500300", h.State()("limit1"))
            h.Form.cboHardness.SelectedIndex = 4
            h.Form.numMax.Value = 60
            h.Form.numMin.Value = 20
            h.Click(h.Form.Button_LimitSet)
            ' For the scale at index 4, which the test name marks HRC, 60 and 20 are multiplied by
            ' ten to give 0600 and 0200. Each scale keeps its own state key.
            Assert.Equal("06000200", h.State()("limit4"))
            Assert.Equal({"Limit alarm is modified successfully.", "Limit alarm is modified successfully."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub LimitsRefuseNoScaleAnUpperLimitNotAboveTheLowerAndOneOutOfRange()
        Using h As New Harness()
            ' First click: no scale chosen. Second: upper equals lower, which is refused as not
            ' greater. Third: upper 1200 is out of range for this scale.
            h.Click(h.Form.Button_LimitSet)
            h.Form.cboHardness.SelectedIndex = 1
            h.Form.numMax.Value = 300
            h.Form.numMin.Value = 300
            h.Click(h.Form.Button_LimitSet)
            h.Form.numMax.Value = 1200
            h.Click(h.Form.Button_LimitSet)
            Assert.Equal({"Please select the hardness scale first.", "Please make sure to set the upper limit greater than the lower limit.", "Beyond the scope to be set, please try again."}, h.Messages)
            ' None of the three refused attempts may send anything for the scale.
            Assert.DoesNotContain("limit1", h.State().Keys)
        End Using
    End Sub

    <Fact>
    Public Sub TheStatusBarClockAdvances()
        Using h As New Harness(withTester:=False)
            ' Pumping lets the form's timer fill the date and time panels before they are read.
            Harness.Pump(1200)
            Dim first As String = h.Form.StatusBar1.Panels(2).Text
            Assert.StartsWith("Time:", first)
            Assert.StartsWith("Date:", h.Form.StatusBar1.Panels(1).Text)
            ' The time text must change within the wait, which shows that the clock keeps ticking
            ' rather than being set once.
            Assert.True(Harness.WaitUntil(Function() h.Form.StatusBar1.Panels(2).Text <> first, 3000))
        End Using
    End Sub

End Class
