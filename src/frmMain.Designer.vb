<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label_curr = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新建ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetUpUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.退出ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.端口PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.端口选择SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.存储ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.存储状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.读页数据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportBlockIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveStorageSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintPToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupUToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewRToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.选项ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上下限设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.用户校准ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.硬度计设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChineseCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.用户指南ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.联系我们ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelStuffSelect = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.LabelStand = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtAveResult = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cboHardness = New System.Windows.Forms.ComboBox()
        Me.lblHardnes_2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_LimitRead = New System.Windows.Forms.Button()
        Me.Button_LimitSet = New System.Windows.Forms.Button()
        Me.numMax = New System.Windows.Forms.NumericUpDown()
        Me.numMin = New System.Windows.Forms.NumericUpDown()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox_TotalPage = New System.Windows.Forms.TextBox()
        Me.Label_TotalPage = New System.Windows.Forms.Label()
        Me.TextBox_TotalNum = New System.Windows.Forms.TextBox()
        Me.Label_TotalNum = New System.Windows.Forms.Label()
        Me.Button_GroupDelete = New System.Windows.Forms.Button()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Label_GroupDelete = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label_GroupNum = New System.Windows.Forms.Label()
        Me.Label_ResidualGroup = New System.Windows.Forms.Label()
        Me.Label_GroupCoun = New System.Windows.Forms.Label()
        Me.TextBox_ResidualGroup = New System.Windows.Forms.TextBox()
        Me.TextBox_GroupCoun = New System.Windows.Forms.TextBox()
        Me.Button_GroupRead = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonPortCheck = New System.Windows.Forms.Button()
        Me.StandValue = New System.Windows.Forms.NumericUpDown()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.LV1_New = New System.Windows.Forms.ToolBarButton()
        Me.LV1_Delete = New System.Windows.Forms.ToolBarButton()
        Me.LV1_Export = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.MeanTime0 = New System.Windows.Forms.ToolBarButton()
        Me.MeanTime3 = New System.Windows.Forms.ToolBarButton()
        Me.MeanTime4 = New System.Windows.Forms.ToolBarButton()
        Me.MeanTime5 = New System.Windows.Forms.ToolBarButton()
        Me.MeanTime6 = New System.Windows.Forms.ToolBarButton()
        Me.MeanTime7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.LV1_Print = New System.Windows.Forms.ToolBarButton()
        Me.LV1_PageSet = New System.Windows.Forms.ToolBarButton()
        Me.LV1_Preview = New System.Windows.Forms.ToolBarButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ComboBoxForProbe = New System.Windows.Forms.ComboBox()
        Me.LabelForProbe = New System.Windows.Forms.Label()
        Me.ButtonSetRead = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBox_OldAve = New System.Windows.Forms.TextBox()
        Me.TextBox_OldDirection = New System.Windows.Forms.TextBox()
        Me.TextBox_OldUnit = New System.Windows.Forms.TextBox()
        Me.TextBox_OldStuff = New System.Windows.Forms.TextBox()
        Me.LabelSetAve = New System.Windows.Forms.Label()
        Me.ButtonSetChange = New System.Windows.Forms.Button()
        Me.LabelSetDirection = New System.Windows.Forms.Label()
        Me.LabelSetStuff = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_NewStuff = New System.Windows.Forms.ComboBox()
        Me.ComboBox_NewAve = New System.Windows.Forms.ComboBox()
        Me.ComboBox_NewUnit = New System.Windows.Forms.ComboBox()
        Me.ComboBox_NewDirection = New System.Windows.Forms.ComboBox()
        Me.LabelSetUnit = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.LabelPer = New System.Windows.Forms.Label()
        Me.TextBoxMemoryPer = New System.Windows.Forms.TextBox()
        Me.LabelMemorySpace = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.ToolBar3 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.WantDelBlock = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ChangeStand = New System.Windows.Forms.Button()
        Me.Label_ave = New System.Windows.Forms.Label()
        Me.Button3times = New System.Windows.Forms.Button()
        Me.Button4times = New System.Windows.Forms.Button()
        Me.Button5times = New System.Windows.Forms.Button()
        Me.ToolBar2 = New System.Windows.Forms.ToolBar()
        Me.TBAve_New = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.Label_Down90 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TBarMain = New System.Windows.Forms.ToolBar()
        Me.tbtnTestData = New System.Windows.Forms.ToolBarButton()
        Me.tbtnSetUp = New System.Windows.Forms.ToolBarButton()
        Me.tbtnStorage = New System.Windows.Forms.ToolBarButton()
        Me.tbtnL = New System.Windows.Forms.ToolBarButton()
        Me.tbtnCalibration = New System.Windows.Forms.ToolBarButton()
        Me.tbtnContactUs = New System.Windows.Forms.ToolBarButton()
        Me.tbtnGuide = New System.Windows.Forms.ToolBarButton()
        Me.tbtnAbout = New System.Windows.Forms.ToolBarButton()
        Me.Label_bianhao = New System.Windows.Forms.Label()
        Me.Label_bujian = New System.Windows.Forms.Label()
        Me.Label_caozuoyuan = New System.Windows.Forms.Label()
        Me.TextBox_bianhao = New System.Windows.Forms.TextBox()
        Me.TextBox_bujian = New System.Windows.Forms.TextBox()
        Me.TextBox_caozuoyuan = New System.Windows.Forms.TextBox()
        Me.Button_Edit = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBoxForProbe = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_curr
        '
        Me.Label_curr.AutoSize = True
        Me.Label_curr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label_curr.Location = New System.Drawing.Point(21, 701)
        Me.Label_curr.Name = "Label_curr"
        Me.Label_curr.Size = New System.Drawing.Size(0, 20)
        Me.Label_curr.TabIndex = 93
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.文件ToolStripMenuItem, Me.端口PToolStripMenuItem, Me.存储ToolStripMenuItem, Me.选项ToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.帮助ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(728, 24)
        Me.MenuStrip1.TabIndex = 102
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '文件ToolStripMenuItem
        '
        Me.文件ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新建ToolStripMenuItem, Me.OpenOToolStripMenuItem, Me.导出ToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintPToolStripMenuItem, Me.PageSetUpUToolStripMenuItem, Me.PrintPreviewRToolStripMenuItem, Me.ToolStripSeparator1, Me.退出ToolStripMenuItem2})
        Me.文件ToolStripMenuItem.Name = "文件ToolStripMenuItem"
        Me.文件ToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.文件ToolStripMenuItem.Text = "File(&F)"
        '
        '新建ToolStripMenuItem
        '
        Me.新建ToolStripMenuItem.Name = "新建ToolStripMenuItem"
        Me.新建ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.新建ToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.新建ToolStripMenuItem.Text = "New(&N)"
        '
        'OpenOToolStripMenuItem
        '
        Me.OpenOToolStripMenuItem.Name = "OpenOToolStripMenuItem"
        Me.OpenOToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.OpenOToolStripMenuItem.Text = "Open(&O)"
        '
        '导出ToolStripMenuItem
        '
        Me.导出ToolStripMenuItem.Name = "导出ToolStripMenuItem"
        Me.导出ToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.导出ToolStripMenuItem.Text = "Save(&V)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(166, 6)
        '
        'PrintPToolStripMenuItem
        '
        Me.PrintPToolStripMenuItem.Name = "PrintPToolStripMenuItem"
        Me.PrintPToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.PrintPToolStripMenuItem.Text = "Print(&P)"
        '
        'PageSetUpUToolStripMenuItem
        '
        Me.PageSetUpUToolStripMenuItem.Name = "PageSetUpUToolStripMenuItem"
        Me.PageSetUpUToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.PageSetUpUToolStripMenuItem.Text = "Page Setup(&U)"
        '
        'PrintPreviewRToolStripMenuItem
        '
        Me.PrintPreviewRToolStripMenuItem.Name = "PrintPreviewRToolStripMenuItem"
        Me.PrintPreviewRToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.PrintPreviewRToolStripMenuItem.Text = "Print Preview(&R)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        '退出ToolStripMenuItem2
        '
        Me.退出ToolStripMenuItem2.Name = "退出ToolStripMenuItem2"
        Me.退出ToolStripMenuItem2.Size = New System.Drawing.Size(169, 22)
        Me.退出ToolStripMenuItem2.Text = "Exit(&X)"
        '
        '端口PToolStripMenuItem
        '
        Me.端口PToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.端口选择SToolStripMenuItem})
        Me.端口PToolStripMenuItem.Name = "端口PToolStripMenuItem"
        Me.端口PToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.端口PToolStripMenuItem.Text = "端口(&P)"
        Me.端口PToolStripMenuItem.Visible = False
        '
        '端口选择SToolStripMenuItem
        '
        Me.端口选择SToolStripMenuItem.Name = "端口选择SToolStripMenuItem"
        Me.端口选择SToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.端口选择SToolStripMenuItem.Text = "端口选择(&S)"
        '
        '存储ToolStripMenuItem
        '
        Me.存储ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.存储状态ToolStripMenuItem, Me.删除ToolStripMenuItem, Me.读页数据ToolStripMenuItem, Me.ToolStripSeparator2, Me.ImportBlockIToolStripMenuItem, Me.SaveStorageSToolStripMenuItem, Me.ToolStripSeparator3, Me.PrintPToolStripMenuItem1, Me.PageSetupUToolStripMenuItem1, Me.PrintPreviewRToolStripMenuItem1})
        Me.存储ToolStripMenuItem.Name = "存储ToolStripMenuItem"
        Me.存储ToolStripMenuItem.Size = New System.Drawing.Size(85, 20)
        Me.存储ToolStripMenuItem.Text = "Storage(&M)"
        '
        '存储状态ToolStripMenuItem
        '
        Me.存储状态ToolStripMenuItem.Name = "存储状态ToolStripMenuItem"
        Me.存储状态ToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.存储状态ToolStripMenuItem.Text = "Storage State(&O)"
        '
        '删除ToolStripMenuItem
        '
        Me.删除ToolStripMenuItem.Name = "删除ToolStripMenuItem"
        Me.删除ToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.删除ToolStripMenuItem.Text = "Delete Block(&D)"
        '
        '读页数据ToolStripMenuItem
        '
        Me.读页数据ToolStripMenuItem.Name = "读页数据ToolStripMenuItem"
        Me.读页数据ToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.读页数据ToolStripMenuItem.Text = "Read Block(&R)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(190, 6)
        '
        'ImportBlockIToolStripMenuItem
        '
        Me.ImportBlockIToolStripMenuItem.Name = "ImportBlockIToolStripMenuItem"
        Me.ImportBlockIToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ImportBlockIToolStripMenuItem.Text = "Import Store Files(&I)"
        '
        'SaveStorageSToolStripMenuItem
        '
        Me.SaveStorageSToolStripMenuItem.Name = "SaveStorageSToolStripMenuItem"
        Me.SaveStorageSToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.SaveStorageSToolStripMenuItem.Text = "Save Storage(&S)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(190, 6)
        '
        'PrintPToolStripMenuItem1
        '
        Me.PrintPToolStripMenuItem1.Name = "PrintPToolStripMenuItem1"
        Me.PrintPToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.PrintPToolStripMenuItem1.Text = "Print(&P)"
        '
        'PageSetupUToolStripMenuItem1
        '
        Me.PageSetupUToolStripMenuItem1.Name = "PageSetupUToolStripMenuItem1"
        Me.PageSetupUToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.PageSetupUToolStripMenuItem1.Text = "Page Setup(&U)"
        '
        'PrintPreviewRToolStripMenuItem1
        '
        Me.PrintPreviewRToolStripMenuItem1.Name = "PrintPreviewRToolStripMenuItem1"
        Me.PrintPreviewRToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.PrintPreviewRToolStripMenuItem1.Text = "Print Preview(&E)"
        '
        '选项ToolStripMenuItem
        '
        Me.选项ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.上下限设置ToolStripMenuItem, Me.用户校准ToolStripMenuItem, Me.硬度计设置ToolStripMenuItem})
        Me.选项ToolStripMenuItem.Name = "选项ToolStripMenuItem"
        Me.选项ToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.选项ToolStripMenuItem.Text = "Settings(&T)"
        '
        '上下限设置ToolStripMenuItem
        '
        Me.上下限设置ToolStripMenuItem.Name = "上下限设置ToolStripMenuItem"
        Me.上下限设置ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.上下限设置ToolStripMenuItem.Text = "Limits of Operation(&L)"
        '
        '用户校准ToolStripMenuItem
        '
        Me.用户校准ToolStripMenuItem.Name = "用户校准ToolStripMenuItem"
        Me.用户校准ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.用户校准ToolStripMenuItem.Text = "User calibration(&C)"
        '
        '硬度计设置ToolStripMenuItem
        '
        Me.硬度计设置ToolStripMenuItem.Name = "硬度计设置ToolStripMenuItem"
        Me.硬度计设置ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.硬度计设置ToolStripMenuItem.Text = "Parameter Setting(&P)"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChineseCToolStripMenuItem, Me.EnglishEToolStripMenuItem})
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(91, 20)
        Me.LanguageToolStripMenuItem.Text = "Language(&L)"
        '
        'ChineseCToolStripMenuItem
        '
        Me.ChineseCToolStripMenuItem.Name = "ChineseCToolStripMenuItem"
        Me.ChineseCToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ChineseCToolStripMenuItem.Text = "简体中文(&C)"
        '
        'EnglishEToolStripMenuItem
        '
        Me.EnglishEToolStripMenuItem.Name = "EnglishEToolStripMenuItem"
        Me.EnglishEToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.EnglishEToolStripMenuItem.Text = "English(&E)"
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.用户指南ToolStripMenuItem, Me.联系我们ToolStripMenuItem, Me.关于ToolStripMenuItem})
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.帮助ToolStripMenuItem.Text = "Help(&H)"
        Me.帮助ToolStripMenuItem.Visible = False
        '
        '用户指南ToolStripMenuItem
        '
        Me.用户指南ToolStripMenuItem.Name = "用户指南ToolStripMenuItem"
        Me.用户指南ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.用户指南ToolStripMenuItem.Text = "User's Guide(&U)"
        Me.用户指南ToolStripMenuItem.Visible = False
        '
        '联系我们ToolStripMenuItem
        '
        Me.联系我们ToolStripMenuItem.Name = "联系我们ToolStripMenuItem"
        Me.联系我们ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.联系我们ToolStripMenuItem.Text = "Mail To Us(&E)"
        '
        '关于ToolStripMenuItem
        '
        Me.关于ToolStripMenuItem.Name = "关于ToolStripMenuItem"
        Me.关于ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.关于ToolStripMenuItem.Text = "About(&A)"
        '
        'LabelStuffSelect
        '
        Me.LabelStuffSelect.AutoSize = True
        Me.LabelStuffSelect.Location = New System.Drawing.Point(38, 20)
        Me.LabelStuffSelect.Name = "LabelStuffSelect"
        Me.LabelStuffSelect.Size = New System.Drawing.Size(113, 12)
        Me.LabelStuffSelect.TabIndex = 128
        Me.LabelStuffSelect.Text = "Impact Direction："
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(374, 350)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(99, 23)
        Me.btnCancel.TabIndex = 109
        Me.btnCancel.Text = "Cancel"
        '
        'LabelStand
        '
        Me.LabelStand.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelStand.Location = New System.Drawing.Point(32, 67)
        Me.LabelStand.Name = "LabelStand"
        Me.LabelStand.Size = New System.Drawing.Size(114, 27)
        Me.LabelStand.TabIndex = 104
        Me.LabelStand.Text = "Standard value："
        Me.LabelStand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(18, 350)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 108
        Me.btnOK.Text = "Calibration"
        Me.ToolTip1.SetToolTip(Me.btnOK, "Sclerometer interface in the ""Data transfer""")
        '
        'txtAveResult
        '
        Me.txtAveResult.Location = New System.Drawing.Point(350, 135)
        Me.txtAveResult.Name = "txtAveResult"
        Me.txtAveResult.ReadOnly = True
        Me.txtAveResult.Size = New System.Drawing.Size(120, 21)
        Me.txtAveResult.TabIndex = 120
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(157, 350)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(188, 23)
        Me.Button1.TabIndex = 118
        Me.Button1.Text = "Restore the factory setting"
        Me.ToolTip1.SetToolTip(Me.Button1, "User Calibration")
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(3, 44)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(495, 352)
        Me.ListView1.TabIndex = 102
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.up
        Me.PictureBox3.Location = New System.Drawing.Point(74, 106)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(36, 33)
        Me.PictureBox3.TabIndex = 35
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.down
        Me.PictureBox2.Location = New System.Drawing.Point(74, 190)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(36, 33)
        Me.PictureBox2.TabIndex = 34
        Me.PictureBox2.TabStop = False
        '
        'cboHardness
        '
        Me.cboHardness.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHardness.Items.AddRange(New Object() {"HLD", "HV", "HB", "HRB", "HRC", "HS", "σb"})
        Me.cboHardness.Location = New System.Drawing.Point(276, 41)
        Me.cboHardness.Name = "cboHardness"
        Me.cboHardness.Size = New System.Drawing.Size(96, 20)
        Me.cboHardness.TabIndex = 33
        '
        'lblHardnes_2
        '
        Me.lblHardnes_2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblHardnes_2.Location = New System.Drawing.Point(149, 44)
        Me.lblHardnes_2.Name = "lblHardnes_2"
        Me.lblHardnes_2.Size = New System.Drawing.Size(111, 23)
        Me.lblHardnes_2.TabIndex = 32
        Me.lblHardnes_2.Text = "Hardness Scale:"
        '
        'Label8
        '
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(165, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 25)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Upper limit:"
        '
        'Label7
        '
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(165, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 24)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Lower limit:"
        '
        'Button_LimitRead
        '
        Me.Button_LimitRead.Location = New System.Drawing.Point(112, 291)
        Me.Button_LimitRead.Name = "Button_LimitRead"
        Me.Button_LimitRead.Size = New System.Drawing.Size(75, 23)
        Me.Button_LimitRead.TabIndex = 27
        Me.Button_LimitRead.Text = "Read"
        Me.Button_LimitRead.UseVisualStyleBackColor = True
        Me.Button_LimitRead.Visible = False
        '
        'Button_LimitSet
        '
        Me.Button_LimitSet.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_LimitSet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button_LimitSet.Location = New System.Drawing.Point(276, 291)
        Me.Button_LimitSet.Name = "Button_LimitSet"
        Me.Button_LimitSet.Size = New System.Drawing.Size(75, 23)
        Me.Button_LimitSet.TabIndex = 25
        Me.Button_LimitSet.Text = "Modify"
        '
        'numMax
        '
        Me.numMax.Location = New System.Drawing.Point(276, 112)
        Me.numMax.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.numMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMax.Name = "numMax"
        Me.numMax.Size = New System.Drawing.Size(96, 21)
        Me.numMax.TabIndex = 21
        Me.numMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numMin
        '
        Me.numMin.Location = New System.Drawing.Point(276, 196)
        Me.numMin.Maximum = New Decimal(New Integer() {3500, 0, 0, 0})
        Me.numMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMin.Name = "numMin"
        Me.numMin.Size = New System.Drawing.Size(96, 21)
        Me.numMin.TabIndex = 23
        Me.numMin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "New.ico")
        Me.ImageList1.Images.SetKeyName(1, "Export.ico")
        Me.ImageList1.Images.SetKeyName(2, "delete.ico")
        Me.ImageList1.Images.SetKeyName(3, "up.ico")
        Me.ImageList1.Images.SetKeyName(4, "down.ico")
        Me.ImageList1.Images.SetKeyName(5, "CheckBook.ico")
        Me.ImageList1.Images.SetKeyName(6, "Book2.ico")
        Me.ImageList1.Images.SetKeyName(7, "HELP2.ico")
        Me.ImageList1.Images.SetKeyName(8, "sql.ico")
        Me.ImageList1.Images.SetKeyName(9, "Clipboard.ico")
        Me.ImageList1.Images.SetKeyName(10, "Emailico.ico")
        Me.ImageList1.Images.SetKeyName(11, "automgr1.ico")
        Me.ImageList1.Images.SetKeyName(12, "Key3.ico")
        Me.ImageList1.Images.SetKeyName(13, "CHIP4.ico")
        Me.ImageList1.Images.SetKeyName(14, "LeapFTP.ico")
        Me.ImageList1.Images.SetKeyName(15, "Editm.ico")
        Me.ImageList1.Images.SetKeyName(16, "bebox.ico")
        Me.ImageList1.Images.SetKeyName(17, "Email.ico")
        Me.ImageList1.Images.SetKeyName(18, "Note.ico")
        Me.ImageList1.Images.SetKeyName(19, "explorer10.ICO")
        Me.ImageList1.Images.SetKeyName(20, "num3.ico")
        Me.ImageList1.Images.SetKeyName(21, "num4.ico")
        Me.ImageList1.Images.SetKeyName(22, "num5.ico")
        Me.ImageList1.Images.SetKeyName(23, "num6.ico")
        Me.ImageList1.Images.SetKeyName(24, "num7.ico")
        Me.ImageList1.Images.SetKeyName(25, "num0.ico")
        Me.ImageList1.Images.SetKeyName(26, "num3_1.ico")
        Me.ImageList1.Images.SetKeyName(27, "num4_1.ico")
        Me.ImageList1.Images.SetKeyName(28, "num5_1.ico")
        Me.ImageList1.Images.SetKeyName(29, "num6_1.ico")
        Me.ImageList1.Images.SetKeyName(30, "num7_1.ico")
        Me.ImageList1.Images.SetKeyName(31, "049.GIF")
        Me.ImageList1.Images.SetKeyName(32, "085.GIF")
        Me.ImageList1.Images.SetKeyName(33, "094.GIF")
        '
        'TextBox_TotalPage
        '
        Me.TextBox_TotalPage.Location = New System.Drawing.Point(325, 30)
        Me.TextBox_TotalPage.Name = "TextBox_TotalPage"
        Me.TextBox_TotalPage.ReadOnly = True
        Me.TextBox_TotalPage.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_TotalPage.TabIndex = 124
        '
        'Label_TotalPage
        '
        Me.Label_TotalPage.AutoSize = True
        Me.Label_TotalPage.Location = New System.Drawing.Point(308, 10)
        Me.Label_TotalPage.Name = "Label_TotalPage"
        Me.Label_TotalPage.Size = New System.Drawing.Size(125, 12)
        Me.Label_TotalPage.TabIndex = 123
        Me.Label_TotalPage.Text = "Number of total page"
        '
        'TextBox_TotalNum
        '
        Me.TextBox_TotalNum.Location = New System.Drawing.Point(171, 30)
        Me.TextBox_TotalNum.Name = "TextBox_TotalNum"
        Me.TextBox_TotalNum.ReadOnly = True
        Me.TextBox_TotalNum.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_TotalNum.TabIndex = 122
        '
        'Label_TotalNum
        '
        Me.Label_TotalNum.AutoSize = True
        Me.Label_TotalNum.Location = New System.Drawing.Point(155, 10)
        Me.Label_TotalNum.Name = "Label_TotalNum"
        Me.Label_TotalNum.Size = New System.Drawing.Size(125, 12)
        Me.Label_TotalNum.TabIndex = 121
        Me.Label_TotalNum.Text = "Number of total data"
        '
        'Button_GroupDelete
        '
        Me.Button_GroupDelete.Image = My.Resources.Resources.Note
        Me.Button_GroupDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_GroupDelete.Location = New System.Drawing.Point(190, 170)
        Me.Button_GroupDelete.Name = "Button_GroupDelete"
        Me.Button_GroupDelete.Size = New System.Drawing.Size(78, 39)
        Me.Button_GroupDelete.TabIndex = 114
        Me.Button_GroupDelete.Text = "Delete"
        Me.Button_GroupDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_GroupDelete.UseVisualStyleBackColor = True
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(261, 73)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(93, 21)
        Me.NumericUpDown3.TabIndex = 113
        Me.ToolTip1.SetToolTip(Me.NumericUpDown3, "Max 999")
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_GroupDelete
        '
        Me.Label_GroupDelete.AutoSize = True
        Me.Label_GroupDelete.Location = New System.Drawing.Point(108, 75)
        Me.Label_GroupDelete.Name = "Label_GroupDelete"
        Me.Label_GroupDelete.Size = New System.Drawing.Size(59, 12)
        Me.Label_GroupDelete.TabIndex = 112
        Me.Label_GroupDelete.Text = "Block No."
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(23, 30)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(79, 21)
        Me.NumericUpDown1.TabIndex = 8
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_GroupNum
        '
        Me.Label_GroupNum.AutoSize = True
        Me.Label_GroupNum.Location = New System.Drawing.Point(39, 10)
        Me.Label_GroupNum.Name = "Label_GroupNum"
        Me.Label_GroupNum.Size = New System.Drawing.Size(59, 12)
        Me.Label_GroupNum.TabIndex = 7
        Me.Label_GroupNum.Text = "Block No."
        '
        'Label_ResidualGroup
        '
        Me.Label_ResidualGroup.AutoSize = True
        Me.Label_ResidualGroup.Location = New System.Drawing.Point(48, 150)
        Me.Label_ResidualGroup.Name = "Label_ResidualGroup"
        Me.Label_ResidualGroup.Size = New System.Drawing.Size(203, 12)
        Me.Label_ResidualGroup.TabIndex = 6
        Me.Label_ResidualGroup.Text = "Total number of not used block is"
        '
        'Label_GroupCoun
        '
        Me.Label_GroupCoun.AutoSize = True
        Me.Label_GroupCoun.Location = New System.Drawing.Point(48, 79)
        Me.Label_GroupCoun.Name = "Label_GroupCoun"
        Me.Label_GroupCoun.Size = New System.Drawing.Size(179, 12)
        Me.Label_GroupCoun.TabIndex = 4
        Me.Label_GroupCoun.Text = "Total number of used block is"
        '
        'TextBox_ResidualGroup
        '
        Me.TextBox_ResidualGroup.Location = New System.Drawing.Point(257, 147)
        Me.TextBox_ResidualGroup.Name = "TextBox_ResidualGroup"
        Me.TextBox_ResidualGroup.Size = New System.Drawing.Size(107, 21)
        Me.TextBox_ResidualGroup.TabIndex = 3
        Me.TextBox_ResidualGroup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_GroupCoun
        '
        Me.TextBox_GroupCoun.Location = New System.Drawing.Point(257, 76)
        Me.TextBox_GroupCoun.Name = "TextBox_GroupCoun"
        Me.TextBox_GroupCoun.Size = New System.Drawing.Size(107, 21)
        Me.TextBox_GroupCoun.TabIndex = 1
        Me.TextBox_GroupCoun.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_GroupRead
        '
        Me.Button_GroupRead.Image = My.Resources.Resources.Email
        Me.Button_GroupRead.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_GroupRead.Location = New System.Drawing.Point(271, 287)
        Me.Button_GroupRead.Name = "Button_GroupRead"
        Me.Button_GroupRead.Size = New System.Drawing.Size(81, 36)
        Me.Button_GroupRead.TabIndex = 0
        Me.Button_GroupRead.Text = "Read"
        Me.Button_GroupRead.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_GroupRead.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(31, 414)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(114, 39)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 135
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'ButtonPortCheck
        '
        Me.ButtonPortCheck.Image = My.Resources.Resources.connect_green
        Me.ButtonPortCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonPortCheck.Location = New System.Drawing.Point(31, 308)
        Me.ButtonPortCheck.Name = "ButtonPortCheck"
        Me.ButtonPortCheck.Size = New System.Drawing.Size(123, 39)
        Me.ButtonPortCheck.TabIndex = 161
        Me.ButtonPortCheck.Text = "Check Device"
        Me.ButtonPortCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ButtonPortCheck, "Sclerometer interface in the ""Data transfer""")
        Me.ButtonPortCheck.UseVisualStyleBackColor = True
        '
        'StandValue
        '
        Me.StandValue.Location = New System.Drawing.Point(170, 71)
        Me.StandValue.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.StandValue.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.StandValue.Name = "StandValue"
        Me.StandValue.Size = New System.Drawing.Size(96, 21)
        Me.StandValue.TabIndex = 110
        Me.ToolTip1.SetToolTip(Me.StandValue, "HLD")
        Me.StandValue.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 513)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(728, 22)
        Me.StatusBar1.TabIndex = 137
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Icon = CType(resources.GetObject("StatusBarPanel1.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 305
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Icon = CType(resources.GetObject("StatusBarPanel2.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 305
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "StatusBarPanel3"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.ImageList = Me.ImageList1
        Me.TabControl2.Location = New System.Drawing.Point(192, 77)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(509, 424)
        Me.TabControl2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl2.TabIndex = 147
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ToolBar1)
        Me.TabPage3.Controls.Add(Me.ListView1)
        Me.TabPage3.ImageIndex = 5
        Me.TabPage3.Location = New System.Drawing.Point(4, 31)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(501, 389)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Test Data"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.LV1_New, Me.LV1_Delete, Me.LV1_Export, Me.ToolBarButton6, Me.MeanTime0, Me.MeanTime3, Me.MeanTime4, Me.MeanTime5, Me.MeanTime6, Me.MeanTime7, Me.ToolBarButton7, Me.LV1_Print, Me.LV1_PageSet, Me.LV1_Preview})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(60, 22)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolBar1.Location = New System.Drawing.Point(3, 3)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(495, 36)
        Me.ToolBar1.TabIndex = 150
        Me.ToolBar1.Wrappable = False
        '
        'LV1_New
        '
        Me.LV1_New.ImageIndex = 0
        Me.LV1_New.Name = "LV1_New"
        Me.LV1_New.ToolTipText = "New"
        '
        'LV1_Delete
        '
        Me.LV1_Delete.ImageIndex = 2
        Me.LV1_Delete.Name = "LV1_Delete"
        Me.LV1_Delete.ToolTipText = "Delete"
        '
        'LV1_Export
        '
        Me.LV1_Export.ImageIndex = 1
        Me.LV1_Export.Name = "LV1_Export"
        Me.LV1_Export.ToolTipText = "Save"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'MeanTime0
        '
        Me.MeanTime0.ImageIndex = 25
        Me.MeanTime0.Name = "MeanTime0"
        Me.MeanTime0.ToolTipText = "0 Time"
        '
        'MeanTime3
        '
        Me.MeanTime3.ImageIndex = 20
        Me.MeanTime3.Name = "MeanTime3"
        Me.MeanTime3.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.MeanTime3.ToolTipText = "3 Times"
        '
        'MeanTime4
        '
        Me.MeanTime4.ImageIndex = 21
        Me.MeanTime4.Name = "MeanTime4"
        Me.MeanTime4.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.MeanTime4.ToolTipText = "4 Times"
        '
        'MeanTime5
        '
        Me.MeanTime5.ImageIndex = 22
        Me.MeanTime5.Name = "MeanTime5"
        Me.MeanTime5.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.MeanTime5.ToolTipText = "5 Times"
        '
        'MeanTime6
        '
        Me.MeanTime6.ImageIndex = 23
        Me.MeanTime6.Name = "MeanTime6"
        Me.MeanTime6.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.MeanTime6.ToolTipText = "6 Times"
        '
        'MeanTime7
        '
        Me.MeanTime7.ImageIndex = 24
        Me.MeanTime7.Name = "MeanTime7"
        Me.MeanTime7.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.MeanTime7.ToolTipText = "7 Times"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'LV1_Print
        '
        Me.LV1_Print.ImageIndex = 32
        Me.LV1_Print.Name = "LV1_Print"
        Me.LV1_Print.ToolTipText = "Print"
        '
        'LV1_PageSet
        '
        Me.LV1_PageSet.ImageIndex = 31
        Me.LV1_PageSet.Name = "LV1_PageSet"
        Me.LV1_PageSet.ToolTipText = "Page Setup"
        '
        'LV1_Preview
        '
        Me.LV1_Preview.ImageIndex = 33
        Me.LV1_Preview.Name = "LV1_Preview"
        Me.LV1_Preview.ToolTipText = "Print Preview"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBoxForProbe)
        Me.TabPage4.Controls.Add(Me.ComboBoxForProbe)
        Me.TabPage4.Controls.Add(Me.LabelForProbe)
        Me.TabPage4.Controls.Add(Me.ButtonSetRead)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.LabelSetAve)
        Me.TabPage4.Controls.Add(Me.ButtonSetChange)
        Me.TabPage4.Controls.Add(Me.LabelSetDirection)
        Me.TabPage4.Controls.Add(Me.LabelSetStuff)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.LabelSetUnit)
        Me.TabPage4.ImageIndex = 6
        Me.TabPage4.Location = New System.Drawing.Point(4, 31)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(501, 389)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Parameter"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ComboBoxForProbe
        '
        Me.ComboBoxForProbe.FormattingEnabled = True
        Me.ComboBoxForProbe.Items.AddRange(New Object() {"D", "DC", "DL", "D15", "G", "C", "E"})
        Me.ComboBoxForProbe.Location = New System.Drawing.Point(30, 37)
        Me.ComboBoxForProbe.Name = "ComboBoxForProbe"
        Me.ComboBoxForProbe.Size = New System.Drawing.Size(147, 20)
        Me.ComboBoxForProbe.TabIndex = 15
        Me.ComboBoxForProbe.Visible = False
        '
        'LabelForProbe
        '
        Me.LabelForProbe.AutoSize = True
        Me.LabelForProbe.Location = New System.Drawing.Point(160, 22)
        Me.LabelForProbe.Name = "LabelForProbe"
        Me.LabelForProbe.Size = New System.Drawing.Size(29, 12)
        Me.LabelForProbe.TabIndex = 13
        Me.LabelForProbe.Text = "探头"
        '
        'ButtonSetRead
        '
        Me.ButtonSetRead.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonSetRead.Location = New System.Drawing.Point(172, 299)
        Me.ButtonSetRead.Name = "ButtonSetRead"
        Me.ButtonSetRead.Size = New System.Drawing.Size(63, 29)
        Me.ButtonSetRead.TabIndex = 12
        Me.ButtonSetRead.Text = "Read"
        Me.ButtonSetRead.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox6.Controls.Add(Me.TextBox_OldAve)
        Me.GroupBox6.Controls.Add(Me.TextBox_OldDirection)
        Me.GroupBox6.Controls.Add(Me.TextBox_OldUnit)
        Me.GroupBox6.Controls.Add(Me.TextBox_OldStuff)
        Me.GroupBox6.Location = New System.Drawing.Point(135, 60)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(143, 218)
        Me.GroupBox6.TabIndex = 11
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Currently"
        '
        'TextBox_OldAve
        '
        Me.TextBox_OldAve.Location = New System.Drawing.Point(13, 176)
        Me.TextBox_OldAve.Name = "TextBox_OldAve"
        Me.TextBox_OldAve.ReadOnly = True
        Me.TextBox_OldAve.Size = New System.Drawing.Size(121, 21)
        Me.TextBox_OldAve.TabIndex = 13
        '
        'TextBox_OldDirection
        '
        Me.TextBox_OldDirection.Location = New System.Drawing.Point(15, 130)
        Me.TextBox_OldDirection.Name = "TextBox_OldDirection"
        Me.TextBox_OldDirection.ReadOnly = True
        Me.TextBox_OldDirection.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_OldDirection.TabIndex = 13
        '
        'TextBox_OldUnit
        '
        Me.TextBox_OldUnit.Location = New System.Drawing.Point(15, 79)
        Me.TextBox_OldUnit.Name = "TextBox_OldUnit"
        Me.TextBox_OldUnit.ReadOnly = True
        Me.TextBox_OldUnit.Size = New System.Drawing.Size(119, 21)
        Me.TextBox_OldUnit.TabIndex = 13
        '
        'TextBox_OldStuff
        '
        Me.TextBox_OldStuff.Location = New System.Drawing.Point(15, 29)
        Me.TextBox_OldStuff.Name = "TextBox_OldStuff"
        Me.TextBox_OldStuff.ReadOnly = True
        Me.TextBox_OldStuff.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_OldStuff.TabIndex = 13
        '
        'LabelSetAve
        '
        Me.LabelSetAve.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelSetAve.AutoSize = True
        Me.LabelSetAve.Location = New System.Drawing.Point(28, 235)
        Me.LabelSetAve.Name = "LabelSetAve"
        Me.LabelSetAve.Size = New System.Drawing.Size(59, 12)
        Me.LabelSetAve.TabIndex = 6
        Me.LabelSetAve.Text = "Mean Time"
        '
        'ButtonSetChange
        '
        Me.ButtonSetChange.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonSetChange.Location = New System.Drawing.Point(351, 299)
        Me.ButtonSetChange.Name = "ButtonSetChange"
        Me.ButtonSetChange.Size = New System.Drawing.Size(63, 29)
        Me.ButtonSetChange.TabIndex = 8
        Me.ButtonSetChange.Text = "Modify"
        Me.ButtonSetChange.UseVisualStyleBackColor = True
        '
        'LabelSetDirection
        '
        Me.LabelSetDirection.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelSetDirection.AutoSize = True
        Me.LabelSetDirection.Location = New System.Drawing.Point(28, 190)
        Me.LabelSetDirection.Name = "LabelSetDirection"
        Me.LabelSetDirection.Size = New System.Drawing.Size(101, 12)
        Me.LabelSetDirection.TabIndex = 4
        Me.LabelSetDirection.Text = "Impact Direction"
        '
        'LabelSetStuff
        '
        Me.LabelSetStuff.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelSetStuff.AutoSize = True
        Me.LabelSetStuff.Location = New System.Drawing.Point(28, 90)
        Me.LabelSetStuff.Name = "LabelSetStuff"
        Me.LabelSetStuff.Size = New System.Drawing.Size(53, 12)
        Me.LabelSetStuff.TabIndex = 0
        Me.LabelSetStuff.Text = "Material"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox5.Controls.Add(Me.ComboBox_NewStuff)
        Me.GroupBox5.Controls.Add(Me.ComboBox_NewAve)
        Me.GroupBox5.Controls.Add(Me.ComboBox_NewUnit)
        Me.GroupBox5.Controls.Add(Me.ComboBox_NewDirection)
        Me.GroupBox5.Location = New System.Drawing.Point(314, 60)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(143, 218)
        Me.GroupBox5.TabIndex = 10
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Preinstall"
        '
        'ComboBox_NewStuff
        '
        Me.ComboBox_NewStuff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NewStuff.FormattingEnabled = True
        Me.ComboBox_NewStuff.Items.AddRange(New Object() {"M1 Steel/Cast Steel", "M2 Alloy Tool Steel", "M3 Stainless Steel", "M4 Lamellar Iron", "M5 Nodular Iron", "M6 Cast Aluminum", "M7 Brass", "M8 Bronze", "M9 Wrought Copper"})
        Me.ComboBox_NewStuff.Location = New System.Drawing.Point(7, 30)
        Me.ComboBox_NewStuff.Name = "ComboBox_NewStuff"
        Me.ComboBox_NewStuff.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_NewStuff.TabIndex = 1
        '
        'ComboBox_NewAve
        '
        Me.ComboBox_NewAve.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NewAve.FormattingEnabled = True
        Me.ComboBox_NewAve.Items.AddRange(New Object() {"0 time", "3 times", "4 times", "5 times", "6 times", "7 times"})
        Me.ComboBox_NewAve.Location = New System.Drawing.Point(7, 176)
        Me.ComboBox_NewAve.Name = "ComboBox_NewAve"
        Me.ComboBox_NewAve.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox_NewAve.TabIndex = 7
        '
        'ComboBox_NewUnit
        '
        Me.ComboBox_NewUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NewUnit.FormattingEnabled = True
        Me.ComboBox_NewUnit.Items.AddRange(New Object() {"HLD", "HV", "HB", "HRB", "HRC", "HS", "σb"})
        Me.ComboBox_NewUnit.Location = New System.Drawing.Point(7, 79)
        Me.ComboBox_NewUnit.Name = "ComboBox_NewUnit"
        Me.ComboBox_NewUnit.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox_NewUnit.TabIndex = 3
        '
        'ComboBox_NewDirection
        '
        Me.ComboBox_NewDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NewDirection.FormattingEnabled = True
        Me.ComboBox_NewDirection.Items.AddRange(New Object() {"↓", "↙", "←", "↖", "↑"})
        Me.ComboBox_NewDirection.Location = New System.Drawing.Point(8, 130)
        Me.ComboBox_NewDirection.Name = "ComboBox_NewDirection"
        Me.ComboBox_NewDirection.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox_NewDirection.TabIndex = 5
        '
        'LabelSetUnit
        '
        Me.LabelSetUnit.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelSetUnit.AutoSize = True
        Me.LabelSetUnit.Location = New System.Drawing.Point(28, 139)
        Me.LabelSetUnit.Name = "LabelSetUnit"
        Me.LabelSetUnit.Size = New System.Drawing.Size(89, 12)
        Me.LabelSetUnit.TabIndex = 2
        Me.LabelSetUnit.Text = "Hardness Scale"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TabControl3)
        Me.TabPage5.ImageIndex = 8
        Me.TabPage5.Location = New System.Drawing.Point(4, 31)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(501, 389)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Storage"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.ImageList = Me.ImageList1
        Me.TabControl3.Location = New System.Drawing.Point(6, 3)
        Me.TabControl3.Multiline = True
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(489, 390)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.LabelPer)
        Me.TabPage8.Controls.Add(Me.TextBoxMemoryPer)
        Me.TabPage8.Controls.Add(Me.LabelMemorySpace)
        Me.TabPage8.Controls.Add(Me.Label_GroupCoun)
        Me.TabPage8.Controls.Add(Me.Label_ResidualGroup)
        Me.TabPage8.Controls.Add(Me.TextBox_ResidualGroup)
        Me.TabPage8.Controls.Add(Me.Button_GroupRead)
        Me.TabPage8.Controls.Add(Me.TextBox_GroupCoun)
        Me.TabPage8.ImageIndex = 13
        Me.TabPage8.Location = New System.Drawing.Point(4, 31)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(481, 355)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "Storage state"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'LabelPer
        '
        Me.LabelPer.AutoSize = True
        Me.LabelPer.Location = New System.Drawing.Point(324, 227)
        Me.LabelPer.Name = "LabelPer"
        Me.LabelPer.Size = New System.Drawing.Size(11, 12)
        Me.LabelPer.TabIndex = 9
        Me.LabelPer.Text = "%"
        '
        'TextBoxMemoryPer
        '
        Me.TextBoxMemoryPer.Location = New System.Drawing.Point(257, 218)
        Me.TextBoxMemoryPer.Name = "TextBoxMemoryPer"
        Me.TextBoxMemoryPer.Size = New System.Drawing.Size(61, 21)
        Me.TextBoxMemoryPer.TabIndex = 8
        Me.TextBoxMemoryPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelMemorySpace
        '
        Me.LabelMemorySpace.AutoSize = True
        Me.LabelMemorySpace.Location = New System.Drawing.Point(51, 221)
        Me.LabelMemorySpace.Name = "LabelMemorySpace"
        Me.LabelMemorySpace.Size = New System.Drawing.Size(143, 12)
        Me.LabelMemorySpace.TabIndex = 7
        Me.LabelMemorySpace.Text = "Available storage space"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.ToolBar3)
        Me.TabPage9.Controls.Add(Me.ListView2)
        Me.TabPage9.Controls.Add(Me.TextBox_TotalPage)
        Me.TabPage9.Controls.Add(Me.Label_GroupNum)
        Me.TabPage9.Controls.Add(Me.NumericUpDown1)
        Me.TabPage9.Controls.Add(Me.Label_TotalPage)
        Me.TabPage9.Controls.Add(Me.TextBox_TotalNum)
        Me.TabPage9.Controls.Add(Me.Label_TotalNum)
        Me.TabPage9.ImageIndex = 14
        Me.TabPage9.Location = New System.Drawing.Point(4, 31)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(481, 355)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "Stored data"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'ToolBar3
        '
        Me.ToolBar3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolBar3.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar3.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10})
        Me.ToolBar3.ButtonSize = New System.Drawing.Size(60, 22)
        Me.ToolBar3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar3.DropDownArrows = True
        Me.ToolBar3.ImageList = Me.ImageList1
        Me.ToolBar3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolBar3.Location = New System.Drawing.Point(0, 57)
        Me.ToolBar3.Name = "ToolBar3"
        Me.ToolBar3.ShowToolTips = True
        Me.ToolBar3.Size = New System.Drawing.Size(495, 36)
        Me.ToolBar3.TabIndex = 151
        Me.ToolBar3.Wrappable = False
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.ToolTipText = "New"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 8
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.ToolTipText = "Read"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 19
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.ToolTipText = "Stop"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 1
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.ToolTipText = "Save"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 32
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.ToolTipText = "Print"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 31
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.ToolTipText = "Page Setup"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 33
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.ToolTipText = "Print Preview"
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(3, 90)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(478, 270)
        Me.ListView2.TabIndex = 125
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.WantDelBlock)
        Me.TabPage10.Controls.Add(Me.Label_GroupDelete)
        Me.TabPage10.Controls.Add(Me.Button_GroupDelete)
        Me.TabPage10.Controls.Add(Me.NumericUpDown3)
        Me.TabPage10.ImageIndex = 15
        Me.TabPage10.Location = New System.Drawing.Point(4, 31)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(481, 355)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "Delete block"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'WantDelBlock
        '
        Me.WantDelBlock.AutoSize = True
        Me.WantDelBlock.Location = New System.Drawing.Point(108, 46)
        Me.WantDelBlock.Name = "WantDelBlock"
        Me.WantDelBlock.Size = New System.Drawing.Size(77, 12)
        Me.WantDelBlock.TabIndex = 115
        Me.WantDelBlock.Text = "Delete block"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.PictureBox2)
        Me.TabPage6.Controls.Add(Me.PictureBox3)
        Me.TabPage6.Controls.Add(Me.Button_LimitSet)
        Me.TabPage6.Controls.Add(Me.Button_LimitRead)
        Me.TabPage6.Controls.Add(Me.numMin)
        Me.TabPage6.Controls.Add(Me.numMax)
        Me.TabPage6.Controls.Add(Me.lblHardnes_2)
        Me.TabPage6.Controls.Add(Me.cboHardness)
        Me.TabPage6.Controls.Add(Me.Label8)
        Me.TabPage6.Controls.Add(Me.Label7)
        Me.TabPage6.ImageIndex = 12
        Me.TabPage6.Location = New System.Drawing.Point(4, 31)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(501, 389)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Limits"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.StandValue)
        Me.TabPage7.Controls.Add(Me.ChangeStand)
        Me.TabPage7.Controls.Add(Me.Label_ave)
        Me.TabPage7.Controls.Add(Me.Button3times)
        Me.TabPage7.Controls.Add(Me.Button4times)
        Me.TabPage7.Controls.Add(Me.Button5times)
        Me.TabPage7.Controls.Add(Me.txtAveResult)
        Me.TabPage7.Controls.Add(Me.ToolBar2)
        Me.TabPage7.Controls.Add(Me.ListView3)
        Me.TabPage7.Controls.Add(Me.LabelStand)
        Me.TabPage7.Controls.Add(Me.Label_Down90)
        Me.TabPage7.Controls.Add(Me.LabelStuffSelect)
        Me.TabPage7.Controls.Add(Me.Button1)
        Me.TabPage7.Controls.Add(Me.btnCancel)
        Me.TabPage7.Controls.Add(Me.GroupBox3)
        Me.TabPage7.Controls.Add(Me.btnOK)
        Me.TabPage7.ImageIndex = 11
        Me.TabPage7.Location = New System.Drawing.Point(4, 31)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(501, 389)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "Calibration"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'ChangeStand
        '
        Me.ChangeStand.Location = New System.Drawing.Point(319, 66)
        Me.ChangeStand.Name = "ChangeStand"
        Me.ChangeStand.Size = New System.Drawing.Size(77, 29)
        Me.ChangeStand.TabIndex = 152
        Me.ChangeStand.Text = "改变试块值"
        Me.ChangeStand.UseVisualStyleBackColor = True
        '
        'Label_ave
        '
        Me.Label_ave.AutoSize = True
        Me.Label_ave.Location = New System.Drawing.Point(266, 138)
        Me.Label_ave.Name = "Label_ave"
        Me.Label_ave.Size = New System.Drawing.Size(65, 12)
        Me.Label_ave.TabIndex = 133
        Me.Label_ave.Text = "Mean value"
        '
        'Button3times
        '
        Me.Button3times.Location = New System.Drawing.Point(328, 10)
        Me.Button3times.Name = "Button3times"
        Me.Button3times.Size = New System.Drawing.Size(68, 32)
        Me.Button3times.TabIndex = 2
        Me.Button3times.Text = "3 times"
        Me.Button3times.UseVisualStyleBackColor = True
        Me.Button3times.Visible = False
        '
        'Button4times
        '
        Me.Button4times.Location = New System.Drawing.Point(402, 34)
        Me.Button4times.Name = "Button4times"
        Me.Button4times.Size = New System.Drawing.Size(68, 32)
        Me.Button4times.TabIndex = 3
        Me.Button4times.Text = "4 times"
        Me.Button4times.UseVisualStyleBackColor = True
        Me.Button4times.Visible = False
        '
        'Button5times
        '
        Me.Button5times.Location = New System.Drawing.Point(402, 80)
        Me.Button5times.Name = "Button5times"
        Me.Button5times.Size = New System.Drawing.Size(68, 32)
        Me.Button5times.TabIndex = 4
        Me.Button5times.Text = "5 times"
        Me.Button5times.UseVisualStyleBackColor = True
        Me.Button5times.Visible = False
        '
        'ToolBar2
        '
        Me.ToolBar2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBAve_New, Me.ToolBarButton2})
        Me.ToolBar2.ButtonSize = New System.Drawing.Size(60, 22)
        Me.ToolBar2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImageList1
        Me.ToolBar2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolBar2.Location = New System.Drawing.Point(0, 120)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(495, 36)
        Me.ToolBar2.TabIndex = 151
        Me.ToolBar2.Wrappable = False
        '
        'TBAve_New
        '
        Me.TBAve_New.ImageIndex = 0
        Me.TBAve_New.Name = "TBAve_New"
        Me.TBAve_New.ToolTipText = "New"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 2
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.ToolTipText = "Delete"
        '
        'ListView3
        '
        Me.ListView3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(6, 162)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(489, 146)
        Me.ListView3.TabIndex = 132
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'Label_Down90
        '
        Me.Label_Down90.AutoSize = True
        Me.Label_Down90.Location = New System.Drawing.Point(168, 20)
        Me.Label_Down90.Name = "Label_Down90"
        Me.Label_Down90.Size = New System.Drawing.Size(53, 12)
        Me.Label_Down90.TabIndex = 131
        Me.Label_Down90.Text = "Downward"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(40, 44)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(305, 22)
        Me.GroupBox3.TabIndex = 119
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Please select mean time of average"
        Me.GroupBox3.Visible = False
        '
        'TBarMain
        '
        Me.TBarMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbtnTestData, Me.tbtnSetUp, Me.tbtnStorage, Me.tbtnL, Me.tbtnCalibration, Me.tbtnContactUs, Me.tbtnGuide, Me.tbtnAbout})
        Me.TBarMain.ButtonSize = New System.Drawing.Size(60, 22)
        Me.TBarMain.DropDownArrows = True
        Me.TBarMain.ImageList = Me.ImageList1
        Me.TBarMain.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TBarMain.Location = New System.Drawing.Point(0, 24)
        Me.TBarMain.Name = "TBarMain"
        Me.TBarMain.ShowToolTips = True
        Me.TBarMain.Size = New System.Drawing.Size(728, 36)
        Me.TBarMain.TabIndex = 149
        Me.TBarMain.Wrappable = False
        '
        'tbtnTestData
        '
        Me.tbtnTestData.ImageIndex = 5
        Me.tbtnTestData.Name = "tbtnTestData"
        Me.tbtnTestData.ToolTipText = "Test Value"
        '
        'tbtnSetUp
        '
        Me.tbtnSetUp.ImageIndex = 6
        Me.tbtnSetUp.Name = "tbtnSetUp"
        Me.tbtnSetUp.ToolTipText = "Set Up"
        '
        'tbtnStorage
        '
        Me.tbtnStorage.ImageIndex = 8
        Me.tbtnStorage.Name = "tbtnStorage"
        Me.tbtnStorage.ToolTipText = "Storage"
        '
        'tbtnL
        '
        Me.tbtnL.ImageIndex = 12
        Me.tbtnL.Name = "tbtnL"
        Me.tbtnL.ToolTipText = "Limits"
        '
        'tbtnCalibration
        '
        Me.tbtnCalibration.ImageIndex = 11
        Me.tbtnCalibration.Name = "tbtnCalibration"
        Me.tbtnCalibration.ToolTipText = "User Calibration"
        '
        'tbtnContactUs
        '
        Me.tbtnContactUs.ImageIndex = 10
        Me.tbtnContactUs.Name = "tbtnContactUs"
        Me.tbtnContactUs.ToolTipText = "Mail to us"
        Me.tbtnContactUs.Visible = False
        '
        'tbtnGuide
        '
        Me.tbtnGuide.ImageIndex = 7
        Me.tbtnGuide.Name = "tbtnGuide"
        Me.tbtnGuide.ToolTipText = "User's Guide "
        Me.tbtnGuide.Visible = False
        '
        'tbtnAbout
        '
        Me.tbtnAbout.ImageIndex = 9
        Me.tbtnAbout.Name = "tbtnAbout"
        Me.tbtnAbout.ToolTipText = "About"
        Me.tbtnAbout.Visible = False
        '
        'Label_bianhao
        '
        Me.Label_bianhao.AutoSize = True
        Me.Label_bianhao.Location = New System.Drawing.Point(20, 110)
        Me.Label_bianhao.Name = "Label_bianhao"
        Me.Label_bianhao.Size = New System.Drawing.Size(47, 12)
        Me.Label_bianhao.TabIndex = 151
        Me.Label_bianhao.Text = "Ref No."
        '
        'Label_bujian
        '
        Me.Label_bujian.AutoSize = True
        Me.Label_bujian.Location = New System.Drawing.Point(20, 152)
        Me.Label_bujian.Name = "Label_bujian"
        Me.Label_bujian.Size = New System.Drawing.Size(35, 12)
        Me.Label_bujian.TabIndex = 152
        Me.Label_bujian.Text = "Parts"
        '
        'Label_caozuoyuan
        '
        Me.Label_caozuoyuan.AutoSize = True
        Me.Label_caozuoyuan.Location = New System.Drawing.Point(20, 191)
        Me.Label_caozuoyuan.Name = "Label_caozuoyuan"
        Me.Label_caozuoyuan.Size = New System.Drawing.Size(53, 12)
        Me.Label_caozuoyuan.TabIndex = 153
        Me.Label_caozuoyuan.Text = "Operator"
        '
        'TextBox_bianhao
        '
        Me.TextBox_bianhao.Location = New System.Drawing.Point(70, 107)
        Me.TextBox_bianhao.Name = "TextBox_bianhao"
        Me.TextBox_bianhao.Size = New System.Drawing.Size(96, 21)
        Me.TextBox_bianhao.TabIndex = 154
        '
        'TextBox_bujian
        '
        Me.TextBox_bujian.Location = New System.Drawing.Point(70, 149)
        Me.TextBox_bujian.Name = "TextBox_bujian"
        Me.TextBox_bujian.Size = New System.Drawing.Size(96, 21)
        Me.TextBox_bujian.TabIndex = 155
        '
        'TextBox_caozuoyuan
        '
        Me.TextBox_caozuoyuan.Location = New System.Drawing.Point(70, 188)
        Me.TextBox_caozuoyuan.Name = "TextBox_caozuoyuan"
        Me.TextBox_caozuoyuan.Size = New System.Drawing.Size(96, 21)
        Me.TextBox_caozuoyuan.TabIndex = 156
        '
        'Button_Edit
        '
        Me.Button_Edit.Image = My.Resources.Resources.Edit1
        Me.Button_Edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Edit.Location = New System.Drawing.Point(15, 232)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(68, 45)
        Me.Button_Edit.TabIndex = 157
        Me.Button_Edit.Text = "Edit"
        Me.Button_Edit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Edit.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Image = My.Resources.Resources.Save
        Me.Button_Save.Location = New System.Drawing.Point(99, 232)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(77, 45)
        Me.Button_Save.TabIndex = 158
        Me.Button_Save.Text = "OK"
        Me.Button_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Timer3
        '
        Me.Timer3.Interval = 1000
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(94, 391)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(71, 21)
        Me.NumericUpDown4.TabIndex = 160
        Me.NumericUpDown4.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(21, 365)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(123, 21)
        Me.TextBox1.TabIndex = 162
        Me.TextBox1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 74)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(61, 23)
        Me.Button2.TabIndex = 163
        Me.Button2.Text = "读文本"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Timer6
        '
        Me.Timer6.Interval = 1000
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(94, 74)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(82, 23)
        Me.Button4.TabIndex = 165
        Me.Button4.Text = "写文本"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Timer7
        '
        Me.Timer7.Interval = 50
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(155, 354)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 31)
        Me.Button3.TabIndex = 166
        Me.Button3.Text = "填数据"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(0, 18)
        Me.LinkLabel1.Location = New System.Drawing.Point(25, 467)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(151, 16)
        Me.LinkLabel1.TabIndex = 167
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.vendor.example"
        Me.LinkLabel1.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(162, 297)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(16, 49)
        Me.Button5.TabIndex = 168
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'TextBoxForProbe
        '
        Me.TextBoxForProbe.Enabled = False
        Me.TextBoxForProbe.Location = New System.Drawing.Point(233, 19)
        Me.TextBoxForProbe.Name = "TextBoxForProbe"
        Me.TextBoxForProbe.Size = New System.Drawing.Size(86, 21)
        Me.TextBoxForProbe.TabIndex = 16
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(728, 535)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ButtonPortCheck)
        Me.Controls.Add(Me.NumericUpDown4)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.TextBox_caozuoyuan)
        Me.Controls.Add(Me.TextBox_bujian)
        Me.Controls.Add(Me.TextBox_bianhao)
        Me.Controls.Add(Me.Label_caozuoyuan)
        Me.Controls.Add(Me.Label_bujian)
        Me.Controls.Add(Me.Label_bianhao)
        Me.Controls.Add(Me.TBarMain)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label_curr)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Leeb hardness tester 上位机"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label_curr As System.Windows.Forms.Label
    Friend WithEvents 文件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新建ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退出ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 端口PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 端口选择SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 存储ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 存储状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 读页数据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 选项ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上下限设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用户校准ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 硬度计设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用户指南ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 联系我们ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OpenOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetUpUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportBlockIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveStorageSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupUToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewRToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChineseCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelStuffSelect As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents LabelStand As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtAveResult As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblHardnes_2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button_LimitRead As System.Windows.Forms.Button
    Friend WithEvents Button_LimitSet As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label_TotalPage As System.Windows.Forms.Label
    Friend WithEvents Label_TotalNum As System.Windows.Forms.Label
    Friend WithEvents Button_GroupDelete As System.Windows.Forms.Button
    Friend WithEvents Label_GroupDelete As System.Windows.Forms.Label
    Friend WithEvents Label_GroupNum As System.Windows.Forms.Label
    Friend WithEvents Label_ResidualGroup As System.Windows.Forms.Label
    Friend WithEvents Label_GroupCoun As System.Windows.Forms.Label
    Friend WithEvents Button_GroupRead As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StandValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents LV1_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents LV1_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents LV1_Export As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MeanTime0 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MeanTime3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MeanTime4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MeanTime5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MeanTime6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MeanTime7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents LV1_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents LV1_PageSet As System.Windows.Forms.ToolBarButton
    Friend WithEvents LV1_Preview As System.Windows.Forms.ToolBarButton
    Friend WithEvents ComboBoxForProbe As System.Windows.Forms.ComboBox
    Friend WithEvents LabelForProbe As System.Windows.Forms.Label
    Friend WithEvents ButtonSetRead As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSetAve As System.Windows.Forms.Label
    Friend WithEvents ButtonSetChange As System.Windows.Forms.Button
    Friend WithEvents LabelSetDirection As System.Windows.Forms.Label
    Friend WithEvents LabelSetStuff As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSetUnit As System.Windows.Forms.Label
    Friend WithEvents LabelPer As System.Windows.Forms.Label
    Friend WithEvents LabelMemorySpace As System.Windows.Forms.Label
    Friend WithEvents ToolBar3 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents WantDelBlock As System.Windows.Forms.Label
    Friend WithEvents ChangeStand As System.Windows.Forms.Button
    Friend WithEvents Label_ave As System.Windows.Forms.Label
    Friend WithEvents Button3times As System.Windows.Forms.Button
    Friend WithEvents Button4times As System.Windows.Forms.Button
    Friend WithEvents Button5times As System.Windows.Forms.Button
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents TBAve_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents Label_Down90 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TBarMain As System.Windows.Forms.ToolBar
    Friend WithEvents tbtnTestData As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnSetUp As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnStorage As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnL As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnCalibration As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnContactUs As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnGuide As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnAbout As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label_bianhao As System.Windows.Forms.Label
    Friend WithEvents Label_bujian As System.Windows.Forms.Label
    Friend WithEvents Label_caozuoyuan As System.Windows.Forms.Label
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button5 As System.Windows.Forms.Button

#End Region


End Class
