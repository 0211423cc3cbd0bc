Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebugWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Logo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBox_Ports = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton_RefreshPorts = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Start = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Stop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Open = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Clear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_PNG = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_CSV = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Copy = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Connection = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_VoltageSet = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_Current = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_ErrMax = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_Terminal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab_CV = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Btn_cv_load = New System.Windows.Forms.Button()
        Me.Btn_cv_default = New System.Windows.Forms.Button()
        Me.Btn_cv_save = New System.Windows.Forms.Button()
        Me.NumericUpDown_CV_Cyc = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_CV_Slope = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_CV_E2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_CV_E1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_CV_E0 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tab_SWV = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_SWV_Freq = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SWV_PulseSize = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn_swv_load = New System.Windows.Forms.Button()
        Me.Btn_swv_default = New System.Windows.Forms.Button()
        Me.Btn_swv_save = New System.Windows.Forms.Button()
        Me.NumericUpDown_SWV_Cyc = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SWV_Slope = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SWV_E2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_SWV_E1 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SWV_E0 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Filter = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_FIT = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_CMax = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_CMin = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_MName = New System.Windows.Forms.TextBox()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Tab_CV.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown_CV_Cyc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_CV_Slope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_CV_E2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_CV_E1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_CV_E0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_SWV.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown_SWV_Freq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SWV_PulseSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SWV_Cyc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SWV_Slope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SWV_E2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SWV_E1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SWV_E0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown_Filter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_CMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_CMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(1700, 33)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(50, 29)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(88, 29)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(61, 29)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DebugWindowToolStripMenuItem})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(90, 29)
        Me.WindowToolStripMenuItem.Text = "Window"
        '
        'DebugWindowToolStripMenuItem
        '
        Me.DebugWindowToolStripMenuItem.Name = "DebugWindowToolStripMenuItem"
        Me.DebugWindowToolStripMenuItem.Size = New System.Drawing.Size(221, 30)
        Me.DebugWindowToolStripMenuItem.Text = "Debug Window"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Logo, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripLabel1, Me.ToolStripComboBox_Ports, Me.ToolStripButton_RefreshPorts, Me.ToolStripSeparator2, Me.ToolStripButton_Start, Me.ToolStripButton_Stop, Me.ToolStripSeparator3, Me.ToolStripButton_Save, Me.ToolStripButton_Open, Me.ToolStripButton_Clear, Me.ToolStripButton_PNG, Me.ToolStripButton_CSV, Me.ToolStripButton_Copy})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 33)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1700, 39)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton_Logo
        '
        Me.ToolStripButton_Logo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Logo.Image = CType(resources.GetObject("ToolStripButton_Logo.Image"), System.Drawing.Image)
        Me.ToolStripButton_Logo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Logo.ImageTransparentColor = System.Drawing.Color.Red
        Me.ToolStripButton_Logo.Name = "ToolStripButton_Logo"
        Me.ToolStripButton_Logo.Size = New System.Drawing.Size(135, 36)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Image = My.Resources.Resources.con_32
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripButton1.Size = New System.Drawing.Size(140, 36)
        Me.ToolStripButton1.Text = "Connect"
        Me.ToolStripButton1.ToolTipText = "Connect to Potentiostat"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(-5, 0, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(44, 36)
        Me.ToolStripLabel1.Text = "Port"
        '
        'ToolStripComboBox_Ports
        '
        Me.ToolStripComboBox_Ports.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.ToolStripComboBox_Ports.Name = "ToolStripComboBox_Ports"
        Me.ToolStripComboBox_Ports.Size = New System.Drawing.Size(121, 33)
        '
        'ToolStripButton_RefreshPorts
        '
        Me.ToolStripButton_RefreshPorts.Image = My.Resources.Resources.arrow_clockwise_32
        Me.ToolStripButton_RefreshPorts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton_RefreshPorts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_RefreshPorts.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ToolStripButton_RefreshPorts.Name = "ToolStripButton_RefreshPorts"
        Me.ToolStripButton_RefreshPorts.Size = New System.Drawing.Size(102, 36)
        Me.ToolStripButton_RefreshPorts.Text = "Reload"
        Me.ToolStripButton_RefreshPorts.ToolTipText = "Refresh Comport List"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripButton_Start
        '
        Me.ToolStripButton_Start.Image = My.Resources.Resources.run_32
        Me.ToolStripButton_Start.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Start.Name = "ToolStripButton_Start"
        Me.ToolStripButton_Start.Size = New System.Drawing.Size(84, 36)
        Me.ToolStripButton_Start.Text = "Start"
        '
        'ToolStripButton_Stop
        '
        Me.ToolStripButton_Stop.Image = My.Resources.Resources.stop_32
        Me.ToolStripButton_Stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Stop.Name = "ToolStripButton_Stop"
        Me.ToolStripButton_Stop.Size = New System.Drawing.Size(85, 36)
        Me.ToolStripButton_Stop.Text = "Stop"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripButton_Save
        '
        Me.ToolStripButton_Save.Image = My.Resources.Resources.save_32
        Me.ToolStripButton_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Save.Name = "ToolStripButton_Save"
        Me.ToolStripButton_Save.Size = New System.Drawing.Size(85, 36)
        Me.ToolStripButton_Save.Text = "Save"
        '
        'ToolStripButton_Open
        '
        Me.ToolStripButton_Open.Image = My.Resources.Resources.open_32
        Me.ToolStripButton_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Open.Name = "ToolStripButton_Open"
        Me.ToolStripButton_Open.Size = New System.Drawing.Size(92, 36)
        Me.ToolStripButton_Open.Text = "Open"
        '
        'ToolStripButton_Clear
        '
        Me.ToolStripButton_Clear.Image = My.Resources.Resources.clear_32
        Me.ToolStripButton_Clear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Clear.Name = "ToolStripButton_Clear"
        Me.ToolStripButton_Clear.Size = New System.Drawing.Size(87, 36)
        Me.ToolStripButton_Clear.Text = "Clear"
        '
        'ToolStripButton_PNG
        '
        Me.ToolStripButton_PNG.Image = My.Resources.Resources.export_png_32
        Me.ToolStripButton_PNG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_PNG.Name = "ToolStripButton_PNG"
        Me.ToolStripButton_PNG.Size = New System.Drawing.Size(139, 36)
        Me.ToolStripButton_PNG.Text = "Export PNG"
        '
        'ToolStripButton_CSV
        '
        Me.ToolStripButton_CSV.Image = My.Resources.Resources.export_csv_32
        Me.ToolStripButton_CSV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_CSV.Name = "ToolStripButton_CSV"
        Me.ToolStripButton_CSV.Size = New System.Drawing.Size(136, 36)
        Me.ToolStripButton_CSV.Text = "Export CSV"
        '
        'ToolStripButton_Copy
        '
        Me.ToolStripButton_Copy.Image = My.Resources.Resources.copy_32
        Me.ToolStripButton_Copy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Copy.Name = "ToolStripButton_Copy"
        Me.ToolStripButton_Copy.Size = New System.Drawing.Size(195, 36)
        Me.ToolStripButton_Copy.Text = "Copy to Clipboard"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Connection, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel_VoltageSet, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel_Current, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel_ErrMax, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel_Terminal, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 1093)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 14, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1700, 34)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Connection
        '
        Me.ToolStripStatusLabel_Connection.Name = "ToolStripStatusLabel_Connection"
        Me.ToolStripStatusLabel_Connection.Size = New System.Drawing.Size(201, 29)
        Me.ToolStripStatusLabel_Connection.Text = "SPE Stick not connected"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(66, 29)
        Me.ToolStripStatusLabel1.Text = "V(mv):"
        '
        'ToolStripStatusLabel_VoltageSet
        '
        Me.ToolStripStatusLabel_VoltageSet.AutoSize = False
        Me.ToolStripStatusLabel_VoltageSet.Name = "ToolStripStatusLabel_VoltageSet"
        Me.ToolStripStatusLabel_VoltageSet.Size = New System.Drawing.Size(60, 29)
        Me.ToolStripStatusLabel_VoltageSet.Text = "         "
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(79, 29)
        Me.ToolStripStatusLabel2.Text = "Iwe(nA):"
        '
        'ToolStripStatusLabel_Current
        '
        Me.ToolStripStatusLabel_Current.AutoSize = False
        Me.ToolStripStatusLabel_Current.Name = "ToolStripStatusLabel_Current"
        Me.ToolStripStatusLabel_Current.Size = New System.Drawing.Size(60, 29)
        Me.ToolStripStatusLabel_Current.Text = "    "
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel3.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(78, 29)
        Me.ToolStripStatusLabel3.Text = "Err(mV):"
        '
        'ToolStripStatusLabel_ErrMax
        '
        Me.ToolStripStatusLabel_ErrMax.AutoSize = False
        Me.ToolStripStatusLabel_ErrMax.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel_ErrMax.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel_ErrMax.Name = "ToolStripStatusLabel_ErrMax"
        Me.ToolStripStatusLabel_ErrMax.Size = New System.Drawing.Size(60, 29)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(99, 29)
        Me.ToolStripStatusLabel4.Text = "COM Data:"
        '
        'ToolStripStatusLabel_Terminal
        '
        Me.ToolStripStatusLabel_Terminal.AutoSize = False
        Me.ToolStripStatusLabel_Terminal.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel_Terminal.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatusLabel_Terminal.Name = "ToolStripStatusLabel_Terminal"
        Me.ToolStripStatusLabel_Terminal.Size = New System.Drawing.Size(355, 29)
        Me.ToolStripStatusLabel_Terminal.Text = "com data"
        Me.ToolStripStatusLabel_Terminal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(420, 28)
        Me.ToolStripProgressBar1.Step = 1
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 115200
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 442.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 72)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1700, 1021)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab_CV)
        Me.TabControl1.Controls.Add(Me.Tab_SWV)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 25)
        Me.TabControl1.Location = New System.Drawing.Point(4, 5)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(434, 1011)
        Me.TabControl1.TabIndex = 1
        '
        'Tab_CV
        '
        Me.Tab_CV.Controls.Add(Me.GroupBox1)
        Me.Tab_CV.Location = New System.Drawing.Point(4, 29)
        Me.Tab_CV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Tab_CV.Name = "Tab_CV"
        Me.Tab_CV.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Tab_CV.Size = New System.Drawing.Size(426, 978)
        Me.Tab_CV.TabIndex = 0
        Me.Tab_CV.Text = "CV"
        Me.Tab_CV.ToolTipText = "Cyclic Voltammetry"
        Me.Tab_CV.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.Btn_cv_load)
        Me.GroupBox1.Controls.Add(Me.Btn_cv_default)
        Me.GroupBox1.Controls.Add(Me.Btn_cv_save)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_CV_Cyc)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_CV_Slope)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_CV_E2)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_CV_E1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_CV_E0)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 9)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(404, 422)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cyclic Voltammetry Parameters"
        '
        'Btn_cv_load
        '
        Me.Btn_cv_load.Location = New System.Drawing.Point(262, 346)
        Me.Btn_cv_load.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Btn_cv_load.Name = "Btn_cv_load"
        Me.Btn_cv_load.Size = New System.Drawing.Size(116, 43)
        Me.Btn_cv_load.TabIndex = 13
        Me.Btn_cv_load.Text = "Load"
        Me.Btn_cv_load.UseVisualStyleBackColor = True
        '
        'Btn_cv_default
        '
        Me.Btn_cv_default.Location = New System.Drawing.Point(14, 346)
        Me.Btn_cv_default.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Btn_cv_default.Name = "Btn_cv_default"
        Me.Btn_cv_default.Size = New System.Drawing.Size(116, 43)
        Me.Btn_cv_default.TabIndex = 11
        Me.Btn_cv_default.Text = "Default"
        Me.Btn_cv_default.UseVisualStyleBackColor = True
        '
        'Btn_cv_save
        '
        Me.Btn_cv_save.Location = New System.Drawing.Point(138, 346)
        Me.Btn_cv_save.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Btn_cv_save.Name = "Btn_cv_save"
        Me.Btn_cv_save.Size = New System.Drawing.Size(116, 43)
        Me.Btn_cv_save.TabIndex = 12
        Me.Btn_cv_save.Text = "Save"
        Me.Btn_cv_save.UseVisualStyleBackColor = True
        '
        'NumericUpDown_CV_Cyc
        '
        Me.NumericUpDown_CV_Cyc.Location = New System.Drawing.Point(282, 271)
        Me.NumericUpDown_CV_Cyc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_CV_Cyc.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_CV_Cyc.Name = "NumericUpDown_CV_Cyc"
        Me.NumericUpDown_CV_Cyc.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_CV_Cyc.TabIndex = 10
        Me.NumericUpDown_CV_Cyc.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 274)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 25)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Cycles (#)"
        '
        'NumericUpDown_CV_Slope
        '
        Me.NumericUpDown_CV_Slope.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_CV_Slope.Location = New System.Drawing.Point(282, 226)
        Me.NumericUpDown_CV_Slope.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_CV_Slope.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_CV_Slope.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_CV_Slope.Name = "NumericUpDown_CV_Slope"
        Me.NumericUpDown_CV_Slope.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_CV_Slope.TabIndex = 8
        Me.NumericUpDown_CV_Slope.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 229)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 25)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Scan Rate (mV/s)"
        '
        'NumericUpDown_CV_E2
        '
        Me.NumericUpDown_CV_E2.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_CV_E2.Location = New System.Drawing.Point(282, 151)
        Me.NumericUpDown_CV_E2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_CV_E2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumericUpDown_CV_E2.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.NumericUpDown_CV_E2.Name = "NumericUpDown_CV_E2"
        Me.NumericUpDown_CV_E2.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_CV_E2.TabIndex = 6
        Me.NumericUpDown_CV_E2.Value = New Decimal(New Integer() {50, 0, 0, -2147483648})
        '
        'NumericUpDown_CV_E1
        '
        Me.NumericUpDown_CV_E1.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_CV_E1.Location = New System.Drawing.Point(282, 106)
        Me.NumericUpDown_CV_E1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_CV_E1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumericUpDown_CV_E1.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.NumericUpDown_CV_E1.Name = "NumericUpDown_CV_E1"
        Me.NumericUpDown_CV_E1.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_CV_E1.TabIndex = 5
        Me.NumericUpDown_CV_E1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 154)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(181, 25)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Scan Limit E2 (mV)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 109)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Scan Limit E1 (mV)"
        '
        'NumericUpDown_CV_E0
        '
        Me.NumericUpDown_CV_E0.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_CV_E0.Location = New System.Drawing.Point(282, 62)
        Me.NumericUpDown_CV_E0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_CV_E0.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumericUpDown_CV_E0.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.NumericUpDown_CV_E0.Name = "NumericUpDown_CV_E0"
        Me.NumericUpDown_CV_E0.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_CV_E0.TabIndex = 2
        Me.NumericUpDown_CV_E0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 65)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Initial Potential E0 (mV)"
        '
        'Tab_SWV
        '
        Me.Tab_SWV.Controls.Add(Me.GroupBox2)
        Me.Tab_SWV.Location = New System.Drawing.Point(4, 29)
        Me.Tab_SWV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Tab_SWV.Name = "Tab_SWV"
        Me.Tab_SWV.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Tab_SWV.Size = New System.Drawing.Size(426, 978)
        Me.Tab_SWV.TabIndex = 1
        Me.Tab_SWV.Text = "SWV"
        Me.Tab_SWV.ToolTipText = "Square Wave Voltammetry"
        Me.Tab_SWV.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_SWV_Freq)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_SWV_PulseSize)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Btn_swv_load)
        Me.GroupBox2.Controls.Add(Me.Btn_swv_default)
        Me.GroupBox2.Controls.Add(Me.Btn_swv_save)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_SWV_Cyc)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_SWV_Slope)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_SWV_E2)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_SWV_E1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_SWV_E0)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 9)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(404, 502)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Square Wave Voltammetry Parameters"
        '
        'NumericUpDown_SWV_Freq
        '
        Me.NumericUpDown_SWV_Freq.Location = New System.Drawing.Point(282, 360)
        Me.NumericUpDown_SWV_Freq.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_SWV_Freq.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_SWV_Freq.Name = "NumericUpDown_SWV_Freq"
        Me.NumericUpDown_SWV_Freq.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_SWV_Freq.TabIndex = 30
        Me.NumericUpDown_SWV_Freq.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 363)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(148, 25)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Frequency (Hz)"
        '
        'NumericUpDown_SWV_PulseSize
        '
        Me.NumericUpDown_SWV_PulseSize.Location = New System.Drawing.Point(282, 315)
        Me.NumericUpDown_SWV_PulseSize.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_SWV_PulseSize.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_SWV_PulseSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_SWV_PulseSize.Name = "NumericUpDown_SWV_PulseSize"
        Me.NumericUpDown_SWV_PulseSize.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_SWV_PulseSize.TabIndex = 28
        Me.NumericUpDown_SWV_PulseSize.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 318)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(154, 25)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Pulse Size (mV)"
        '
        'Btn_swv_load
        '
        Me.Btn_swv_load.Location = New System.Drawing.Point(266, 426)
        Me.Btn_swv_load.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Btn_swv_load.Name = "Btn_swv_load"
        Me.Btn_swv_load.Size = New System.Drawing.Size(116, 43)
        Me.Btn_swv_load.TabIndex = 26
        Me.Btn_swv_load.Text = "Load"
        Me.Btn_swv_load.UseVisualStyleBackColor = True
        '
        'Btn_swv_default
        '
        Me.Btn_swv_default.Location = New System.Drawing.Point(16, 426)
        Me.Btn_swv_default.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Btn_swv_default.Name = "Btn_swv_default"
        Me.Btn_swv_default.Size = New System.Drawing.Size(116, 43)
        Me.Btn_swv_default.TabIndex = 24
        Me.Btn_swv_default.Text = "Default"
        Me.Btn_swv_default.UseVisualStyleBackColor = True
        '
        'Btn_swv_save
        '
        Me.Btn_swv_save.Location = New System.Drawing.Point(141, 426)
        Me.Btn_swv_save.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Btn_swv_save.Name = "Btn_swv_save"
        Me.Btn_swv_save.Size = New System.Drawing.Size(116, 43)
        Me.Btn_swv_save.TabIndex = 25
        Me.Btn_swv_save.Text = "Save"
        Me.Btn_swv_save.UseVisualStyleBackColor = True
        '
        'NumericUpDown_SWV_Cyc
        '
        Me.NumericUpDown_SWV_Cyc.Location = New System.Drawing.Point(282, 271)
        Me.NumericUpDown_SWV_Cyc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_SWV_Cyc.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown_SWV_Cyc.Name = "NumericUpDown_SWV_Cyc"
        Me.NumericUpDown_SWV_Cyc.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_SWV_Cyc.TabIndex = 23
        Me.NumericUpDown_SWV_Cyc.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 274)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 25)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Cycles (#)"
        '
        'NumericUpDown_SWV_Slope
        '
        Me.NumericUpDown_SWV_Slope.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_SWV_Slope.Location = New System.Drawing.Point(282, 226)
        Me.NumericUpDown_SWV_Slope.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_SWV_Slope.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_SWV_Slope.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_SWV_Slope.Name = "NumericUpDown_SWV_Slope"
        Me.NumericUpDown_SWV_Slope.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_SWV_Slope.TabIndex = 21
        Me.NumericUpDown_SWV_Slope.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 229)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 25)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Scan Rate (mV/s)"
        '
        'NumericUpDown_SWV_E2
        '
        Me.NumericUpDown_SWV_E2.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_SWV_E2.Location = New System.Drawing.Point(282, 151)
        Me.NumericUpDown_SWV_E2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_SWV_E2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumericUpDown_SWV_E2.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.NumericUpDown_SWV_E2.Name = "NumericUpDown_SWV_E2"
        Me.NumericUpDown_SWV_E2.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_SWV_E2.TabIndex = 19
        Me.NumericUpDown_SWV_E2.Value = New Decimal(New Integer() {50, 0, 0, -2147483648})
        '
        'NumericUpDown_SWV_E1
        '
        Me.NumericUpDown_SWV_E1.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_SWV_E1.Location = New System.Drawing.Point(282, 106)
        Me.NumericUpDown_SWV_E1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_SWV_E1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumericUpDown_SWV_E1.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.NumericUpDown_SWV_E1.Name = "NumericUpDown_SWV_E1"
        Me.NumericUpDown_SWV_E1.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_SWV_E1.TabIndex = 18
        Me.NumericUpDown_SWV_E1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 154)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(181, 25)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Scan Limit E2 (mV)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 109)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(181, 25)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Scan Limit E1 (mV)"
        '
        'NumericUpDown_SWV_E0
        '
        Me.NumericUpDown_SWV_E0.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_SWV_E0.Location = New System.Drawing.Point(282, 62)
        Me.NumericUpDown_SWV_E0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NumericUpDown_SWV_E0.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NumericUpDown_SWV_E0.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.NumericUpDown_SWV_E0.Name = "NumericUpDown_SWV_E0"
        Me.NumericUpDown_SWV_E0.Size = New System.Drawing.Size(114, 30)
        Me.NumericUpDown_SWV_E0.TabIndex = 15
        Me.NumericUpDown_SWV_E0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 65)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(214, 25)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Initial Potential E0 (mV)"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Chart1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(445, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1252, 1015)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'Chart1
        '
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MajorTickMark.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.Title = "Voltage (mv)"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorTickMark.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.ScaleBreakStyle.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.ScaleBreakStyle.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.Title = "Current (nA)"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(3, 75)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(1246, 937)
        Me.Chart1.TabIndex = 1
        Me.Chart1.Text = "Chart1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.NumericUpDown_Filter)
        Me.Panel1.Controls.Add(Me.CheckBox_FIT)
        Me.Panel1.Controls.Add(Me.NumericUpDown_CMax)
        Me.Panel1.Controls.Add(Me.NumericUpDown_CMin)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Location = New System.Drawing.Point(0, 36)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1040, 36)
        Me.Panel1.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(540, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(133, 25)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Average Filter"
        '
        'NumericUpDown_Filter
        '
        Me.NumericUpDown_Filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown_Filter.Location = New System.Drawing.Point(679, 5)
        Me.NumericUpDown_Filter.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_Filter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Filter.Name = "NumericUpDown_Filter"
        Me.NumericUpDown_Filter.Size = New System.Drawing.Size(71, 30)
        Me.NumericUpDown_Filter.TabIndex = 5
        Me.NumericUpDown_Filter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Filter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox_FIT
        '
        Me.CheckBox_FIT.AutoSize = True
        Me.CheckBox_FIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_FIT.Location = New System.Drawing.Point(412, 6)
        Me.CheckBox_FIT.Name = "CheckBox_FIT"
        Me.CheckBox_FIT.Size = New System.Drawing.Size(112, 29)
        Me.CheckBox_FIT.TabIndex = 4
        Me.CheckBox_FIT.Text = "Fit Chart"
        Me.CheckBox_FIT.UseVisualStyleBackColor = True
        '
        'NumericUpDown_CMax
        '
        Me.NumericUpDown_CMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown_CMax.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_CMax.Location = New System.Drawing.Point(304, 5)
        Me.NumericUpDown_CMax.Margin = New System.Windows.Forms.Padding(0)
        Me.NumericUpDown_CMax.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown_CMax.Name = "NumericUpDown_CMax"
        Me.NumericUpDown_CMax.Size = New System.Drawing.Size(96, 30)
        Me.NumericUpDown_CMax.TabIndex = 3
        Me.NumericUpDown_CMax.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'NumericUpDown_CMin
        '
        Me.NumericUpDown_CMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown_CMin.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_CMin.Location = New System.Drawing.Point(100, 5)
        Me.NumericUpDown_CMin.Margin = New System.Windows.Forms.Padding(0)
        Me.NumericUpDown_CMin.Maximum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDown_CMin.Minimum = New Decimal(New Integer() {50000, 0, 0, -2147483648})
        Me.NumericUpDown_CMin.Name = "NumericUpDown_CMin"
        Me.NumericUpDown_CMin.Size = New System.Drawing.Size(96, 30)
        Me.NumericUpDown_CMin.TabIndex = 2
        Me.NumericUpDown_CMin.Value = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(210, 4)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 30)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Imax(nA)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 4)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 30)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Imin(nA)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.TextBox_MName)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1040, 36)
        Me.Panel2.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 2)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(194, 30)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Measurement Label"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_MName
        '
        Me.TextBox_MName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_MName.Location = New System.Drawing.Point(215, 2)
        Me.TextBox_MName.Name = "TextBox_MName"
        Me.TextBox_MName.Size = New System.Drawing.Size(535, 30)
        Me.TextBox_MName.TabIndex = 0
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(252, 30)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1700, 1127)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "SPEstick"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_CV.ResumeLayout(False)
        Me.Tab_CV.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown_CV_Cyc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_CV_Slope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_CV_E2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_CV_E1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_CV_E0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_SWV.ResumeLayout(False)
        Me.Tab_SWV.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown_SWV_Freq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SWV_PulseSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SWV_Cyc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SWV_Slope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SWV_E2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SWV_E1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SWV_E0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown_Filter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_CMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_CMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
