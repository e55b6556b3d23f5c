Imports System.IO
Imports System.Reflection

''' <summary>
''' Makes frmMain as the program does, against the tester's stand-in on a pty, and answers the
''' message boxes and dialogs that the jobs open: each message box is recorded and closed with the
''' button named by Answer; a file dialog gets FileToChoose; any other dialog is recorded and closed.
''' </summary>
Public Class Harness
    Implements IDisposable

    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    Public Const PtyFolder As String = "/tmp/leeb-tests"
    Public Const TesterPort As Integer = 3

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Dialogs As New List(Of String)
    Public Answer As String = "OK"
    Public FileToChoose As String
    ''' <summary>Runs on a dialog other than a message box or a file dialog instead of closing it.</summary>
    Public OnDialog As Action(Of Form)
    Public ReadOnly StateFile As String = Path.Combine(PtyFolder, "state.txt")
    Public Form As TempRecoder.frmMain

    Private standIn As Process
    Private ReadOnly devices As New Dictionary(Of String, Process)
    Private WithEvents watcher As Timer

    ''' <summary>
    ''' Starts the stand-in with data (the sample data when Nothing) unless withTester is False, or
    ''' in its place a device that answers deviceReply to every command, then the program's form in
    ''' the given language (Nothing keeps the one in Setting.ini).
    ''' </summary>
    Public Sub New(Optional ByVal withTester As Boolean = True, Optional ByVal data As String = Nothing, Optional ByVal language As String = "0", Optional ByVal deviceReply As String = Nothing)
        Directory.CreateDirectory(PtyFolder)
        TempRecoder.SettingsFile.WriteSetting("PortName", PtyFolder & "/ttyS{0}")
        If language IsNot Nothing Then TempRecoder.SettingsFile.WriteSetting("LanguageFlag", language)
        If deviceReply IsNot Nothing Then
            StartDevice(TesterPort, deviceReply)
        ElseIf withTester Then
            StartTester(data)
        End If
        watcher = New Timer With {.Interval = 50}
        watcher.Start()
        Form = New TempRecoder.frmMain()
        Form.Show()
        Pump(300)
    End Sub

    Public Sub StartTester(Optional ByVal data As String = Nothing)
        Dim dataFile As String = Path.Combine(Root, "stubs", "tester", "sample-data.txt")
        If data IsNot Nothing Then
            dataFile = Path.Combine(PtyFolder, "data.txt")
            File.WriteAllText(dataFile, data)
        End If
        File.Delete(StateFile)
        Dim link As String = PtyFolder & "/ttyS" & TesterPort
        standIn = Process.Start(New ProcessStartInfo("bash", String.Format("""{0}"" ""{1}"" ""{2}"" ""{3}""", Path.Combine(Root, "stubs", "tester", "start-tester.sh"), link, dataFile, StateFile)) With {.UseShellExecute = False})
        WaitUntil(Function() File.Exists(link) AndAlso File.Exists(StateFile), 20000)
    End Sub

    Public Sub StopTester()
        If standIn Is Nothing Then Exit Sub
        If Not standIn.HasExited Then standIn.Kill()
        standIn.WaitForExit()
        standIn = Nothing
        WaitUntil(Function() Not File.Exists(PtyFolder & "/ttyS" & TesterPort), 5000)
    End Sub

    ''' <summary>
    ''' A device on a pty at port n that answers every command line with reply, a reply that the
    ''' stand-in never gives, or that never answers when reply is Nothing.
    ''' </summary>
    Public Sub StartDevice(ByVal port As Integer, ByVal reply As String)
        Dim link As String = PtyFolder & "/ttyS" & port
        Dim answer As String = If(reply Is Nothing, "cat > /dev/null", "while read -r line; do echo $DEVICE_REPLY; done")
        Dim info As New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0} ""SYSTEM:{1}""", link, answer)) With {.UseShellExecute = False}
        info.EnvironmentVariables("DEVICE_REPLY") = reply
        devices(link) = Process.Start(info)
        WaitUntil(Function() File.Exists(link), 5000)
    End Sub

    ''' <summary>The stand-in's state file as key=value pairs.</summary>
    Public Function State() As Dictionary(Of String, String)
        Pump(300)
        Dim result As New Dictionary(Of String, String)
        For Each line As String In File.ReadAllLines(StateFile)
            Dim i As Integer = line.IndexOf("="c)
            If i > 0 Then result(line.Substring(0, i)) = line.Substring(i + 1)
        Next
        Return result
    End Function

    Public Shared Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Shared Function WaitUntil(ByVal condition As Func(Of Boolean), ByVal ms As Integer) As Boolean
        Dim until As Date = Now.AddMilliseconds(ms)
        Do Until condition()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim type As Type = target.GetType()
        Do
            Dim info As FieldInfo = type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            If info IsNot Nothing Then Return info.GetValue(target)
            type = type.BaseType
        Loop
    End Function

    ''' <summary>A private member of frmMain, as a job reaches it.</summary>
    Public Function FormField(ByVal name As String) As Object
        Return Field(Form, name)
    End Function

    ''' <summary>Raises Click as the user does, hidden controls and menu items included.</summary>
    Public Sub Click(ByVal target As Object)
        target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(EventArgs)}, Nothing).Invoke(target, New Object() {EventArgs.Empty})
        Pump(100)
    End Sub

    Public Sub ClickButton(ByVal bar As ToolBar, ByVal button As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, New Object() {New ToolBarButtonClickEventArgs(button)})
        Pump(100)
    End Sub

    Private Sub watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watcher.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f Is Form OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Field(f, "msgbox_text")))
                Dim buttons As Button() = f.Controls.OfType(Of Button)().ToArray()
                Dim chosen As Button = buttons.FirstOrDefault(Function(b) b.Text = Answer)
                If chosen Is Nothing Then chosen = buttons(0)
                chosen.PerformClick()
                Continue For
            End If
            Dim fileDialog As FileDialog = New FileDialog() {Form.SaveFileDialog1, Form.OpenFileDialog2}.FirstOrDefault(Function(d) Field(d, "form") Is f)
            If fileDialog IsNot Nothing Then
                Dialogs.Add(f.Text)
                CType(Field(fileDialog, "fileNameComboBox"), ComboBox).Text = FileToChoose
                CType(Field(fileDialog, "openSaveButton"), Button).PerformClick()
            ElseIf OnDialog IsNot Nothing Then
                Dialogs.Add(f.Text)
                OnDialog(f)
            Else
                Dialogs.Add(If(f.Text = "", f.GetType().Name, f.Text))
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form.cRS232.PortOpen Then Form.cRS232.PortOpen = False
        If Not Form.IsDisposed Then Form.Close()
        Form.Dispose()
        watcher.Stop()
        StopTester()
        For Each device As KeyValuePair(Of String, Process) In devices
            device.Value.Kill()
            device.Value.WaitForExit()
            File.Delete(device.Key)
        Next
        Pump(100)
    End Sub

End Class
