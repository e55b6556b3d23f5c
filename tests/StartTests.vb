''' <summary>The start: frmMain_Load's scan, the status bar and the clock.</summary>
Public Class StartTests

    <Fact>
    Public Sub LoadFindsTheTesterPort()
        ' The tester is started on port 3 before the form is made, so the load's scan must find it
        ' there and raise no message box.
        Using h As New Harness()
            Assert.True(h.Form.cRS232.PortOpen)
            Assert.Equal(Harness.TesterPort, h.Form.ConnectedPort)
            Assert.Equal("COM：" & Harness.TesterPort, h.Form.StatusBar1.Panels(0).Text)
            Assert.Empty(h.Messages)
            Assert.Equal(8, h.Form.ListView1.Columns.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LoadWithoutTesterSaysTheConnectionFailed()
        ' The failure text comes from the message box that the harness's timer records and closes.
        Using h As New Harness(withTester:=False)
            Assert.False(h.Form.cRS232.PortOpen)
            Assert.Contains("Test equipment connection failed.", h.Messages)
            Assert.Equal("Connection failed. Please check the port.", h.Form.StatusBar1.Panels(0).Text)
        End Using
    End Sub

End Class
