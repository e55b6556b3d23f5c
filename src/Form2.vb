''' <summary>
''' Port selection: opens the chosen port 1 to 50 on the owner's cRS232, closing the one open, and
''' shows the result in the owner's status bar and connect icon as ButtonPortCheck_Click does.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBoxPort As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.ComboBoxPort = New System.Windows.Forms.ComboBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ComboBoxPort
        '
        Me.ComboBoxPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPort.Location = New System.Drawing.Point(12, 12)
        Me.ComboBoxPort.Name = "ComboBoxPort"
        Me.ComboBoxPort.Size = New System.Drawing.Size(120, 20)
        For port As Integer = 1 To 50
            Me.ComboBoxPort.Items.Add(port)
        Next
        Me.ComboBoxPort.SelectedIndex = 0
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(140, 10)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.Text = "OK"
        '
        'Form2
        '
        Me.AcceptButton = Me.ButtonOK
        Me.ClientSize = New System.Drawing.Size(227, 45)
        Me.Controls.Add(Me.ComboBoxPort)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "COM"
        Me.ResumeLayout(False)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim main As frmMain = CType(Me.Owner, frmMain)
        Dim port As Integer = CInt(ComboBoxPort.SelectedItem)
        Try
            ' The port is closed first because setting PortOpen to True does nothing while a port
            ' is already open, so the new CommPort would never be used.
            main.cRS232.PortOpen = False
            main.cRS232.CommPort = port
            main.cRS232.PortOpen = True
            ' This is reached only if Open did not throw, so on failure ConnectedPort keeps its
            ' earlier value and the port stays closed.
            main.ConnectedPort = port
            main.ButtonPortCheck.Image = My.Resources.connect_green
            If main.LanguageFlag = "1" Then
                main.StatusBar1.Panels.Item(0).Text = "端口是：" & port
            Else
                main.StatusBar1.Panels.Item(0).Text = "COM：" & port
            End If
        Catch ex As Exception
            main.ButtonPortCheck.Image = My.Resources.connect_gray
            If main.LanguageFlag = "1" Then
                main.StatusBar1.Panels.Item(0).Text = "连接失败，请检查端口配置"
            Else
                main.StatusBar1.Panels.Item(0).Text = "Connection failed, please check the port."
            End If
        End Try
        ' The dialog closes after success and after failure alike.
        Me.Close()
    End Sub

End Class
