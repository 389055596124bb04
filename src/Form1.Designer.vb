Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.LabelReadProgress = New System.Windows.Forms.Label()
        Me.LabelProgramProgress = New System.Windows.Forms.Label()
        Me.LabelRead = New System.Windows.Forms.Label()
        Me.ButtonRead = New System.Windows.Forms.Button()
        Me.LabelProgram = New System.Windows.Forms.Label()
        Me.ButtonProgram = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelSoftwareVer = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelAvrConnect = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelFtConnect = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PageSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintIgnitionMapsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSolenoidOutoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMiscToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.IgnitionTest = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonIgnitionTest = New System.Windows.Forms.Button()
        Me.TabMisc = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LaunchRpm = New System.Windows.Forms.NumericUpDown()
        Me.LaunchEnable = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBoxStopSwitchMode = New System.Windows.Forms.GroupBox()
        Me.LowLevelStop = New System.Windows.Forms.CheckBox()
        Me.HighLevelStop = New System.Windows.Forms.CheckBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Pj1InvertPolarity = New System.Windows.Forms.CheckBox()
        Me.PowerJet1OffTps = New System.Windows.Forms.NumericUpDown()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.PowerJet1OnTps = New System.Windows.Forms.NumericUpDown()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.PowerJet1OffRpm = New System.Windows.Forms.NumericUpDown()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.PowerJet1OnRpm = New System.Windows.Forms.NumericUpDown()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.TctMode = New System.Windows.Forms.CheckBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.PulsesPerRev = New System.Windows.Forms.NumericUpDown()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.RevLimit = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.TpsEnable = New System.Windows.Forms.CheckBox()
        Me.ButtonCalibrateTpsClose = New System.Windows.Forms.Button()
        Me.TpsClose = New System.Windows.Forms.NumericUpDown()
        Me.Label371 = New System.Windows.Forms.Label()
        Me.ButtonCalibrateTpsOpen = New System.Windows.Forms.Button()
        Me.TpsOpen = New System.Windows.Forms.NumericUpDown()
        Me.Label370 = New System.Windows.Forms.Label()
        Me.TabSolenoidOutput = New System.Windows.Forms.TabPage()
        Me.CheckBoxSol1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSol2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSol3 = New System.Windows.Forms.CheckBox()
        Me.ChartSolMap = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBoxPowerJet2 = New System.Windows.Forms.GroupBox()
        Me.PowerJet2OffTps = New System.Windows.Forms.NumericUpDown()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.PowerJet2OnTps = New System.Windows.Forms.NumericUpDown()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.PowerJet2OffRpm = New System.Windows.Forms.NumericUpDown()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.PowerJet2OnRpm = New System.Windows.Forms.NumericUpDown()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.SolOutputType = New System.Windows.Forms.GroupBox()
        Me.Pj2InvertPolarity = New System.Windows.Forms.CheckBox()
        Me.PowerJet2Enable = New System.Windows.Forms.CheckBox()
        Me.DutySolenoidEnable = New System.Windows.Forms.CheckBox()
        Me.GroupBoxSolenoid = New System.Windows.Forms.GroupBox()
        Me.GroupBoxSolenoidTps3 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxSolenoidTps2 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxSolenoidTps1 = New System.Windows.Forms.GroupBox()
        Me.TabIgnMap1 = New System.Windows.Forms.TabPage()
        Me.ChartIgnMap = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CheckBox3DChart = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMap2Tps1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMap2Tps2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMap2Tps3 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMap1Tps1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMap1Tps2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMap1Tps3 = New System.Windows.Forms.CheckBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.DelayComp = New System.Windows.Forms.NumericUpDown()
        Me.IgnMapSw = New System.Windows.Forms.CheckBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.IgnMap = New System.Windows.Forms.NumericUpDown()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Advance = New System.Windows.Forms.NumericUpDown()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.StaticAngle = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.ButtonMinusIgn2 = New System.Windows.Forms.Button()
        Me.ButtonPlusIgn2 = New System.Windows.Forms.Button()
        Me.GroupBoxIgnMap2Tps3 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxIgnMap2Tps2 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxIgnMap2Tps1 = New System.Windows.Forms.GroupBox()
        Me.NrIgnPointsMap2 = New System.Windows.Forms.NumericUpDown()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.ButtonMinusIgn1 = New System.Windows.Forms.Button()
        Me.ButtonPlusIgn1 = New System.Windows.Forms.Button()
        Me.GroupBoxIgnMap1Tps3 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxIgnMap1Tps2 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxIgnMap1Tps1 = New System.Windows.Forms.GroupBox()
        Me.NrIgnPointsMap1 = New System.Windows.Forms.NumericUpDown()
        Me.Label253 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.StartRetard = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MinStartRpm = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RevWithoutIgn = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.IgnitionTest.SuspendLayout()
        Me.TabMisc.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.LaunchRpm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxStopSwitchMode.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        CType(Me.PowerJet1OffTps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerJet1OnTps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerJet1OffRpm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerJet1OnRpm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PulsesPerRev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RevLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox30.SuspendLayout()
        CType(Me.TpsClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TpsOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSolenoidOutput.SuspendLayout()
        CType(Me.ChartSolMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPowerJet2.SuspendLayout()
        CType(Me.PowerJet2OffTps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerJet2OnTps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerJet2OffRpm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerJet2OnRpm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SolOutputType.SuspendLayout()
        Me.GroupBoxSolenoid.SuspendLayout()
        Me.TabIgnMap1.SuspendLayout()
        CType(Me.ChartIgnMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IgnMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Advance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StaticAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.NrIgnPointsMap2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NrIgnPointsMap1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.StartRetard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinStartRpm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RevWithoutIgn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxDescription)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(NrOfIgnControls, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(179, 50)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Description"
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Location = New System.Drawing.Point(14, 20)
        Me.TextBoxDescription.MaxLength = 16
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxDescription.TabIndex = 59
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(779, 53)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(100, 15)
        Me.ProgressBar.TabIndex = 70
        Me.ProgressBar.Visible = False
        '
        'LabelReadProgress
        '
        Me.LabelReadProgress.AutoSize = True
        Me.LabelReadProgress.Location = New System.Drawing.Point(831, 71)
        Me.LabelReadProgress.Name = "LabelReadProgress"
        Me.LabelReadProgress.Size = New System.Drawing.Size(0, 13)
        Me.LabelReadProgress.TabIndex = 69
        '
        'LabelProgramProgress
        '
        Me.LabelProgramProgress.AutoSize = True
        Me.LabelProgramProgress.Location = New System.Drawing.Point(780, 41)
        Me.LabelProgramProgress.Name = "LabelProgramProgress"
        Me.LabelProgramProgress.Size = New System.Drawing.Size(0, 13)
        Me.LabelProgramProgress.TabIndex = 68
        '
        'LabelRead
        '
        Me.LabelRead.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelRead.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRead.Location = New System.Drawing.Point(693, 65)
        Me.LabelRead.Name = "LabelRead"
        Me.LabelRead.Size = New System.Drawing.Size(80, 20)
        Me.LabelRead.TabIndex = 66
        Me.LabelRead.Text = "---"
        Me.LabelRead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonRead
        '
        Me.ButtonRead.Location = New System.Drawing.Point(612, 64)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRead.TabIndex = 67
        Me.ButtonRead.Text = "Read"
        Me.ButtonRead.UseVisualStyleBackColor = True
        '
        'LabelProgram
        '
        Me.LabelProgram.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelProgram.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelProgram.Location = New System.Drawing.Point(693, 36)
        Me.LabelProgram.Name = "LabelProgram"
        Me.LabelProgram.Size = New System.Drawing.Size(80, 20)
        Me.LabelProgram.TabIndex = 59
        Me.LabelProgram.Text = "---"
        Me.LabelProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonProgram
        '
        Me.ButtonProgram.Location = New System.Drawing.Point(612, 35)
        Me.ButtonProgram.Name = "ButtonProgram"
        Me.ButtonProgram.Size = New System.Drawing.Size(75, 23)
        Me.ButtonProgram.TabIndex = 65
        Me.ButtonProgram.Text = "Program"
        Me.ButtonProgram.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelSoftwareVer)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox4.Location = New System.Drawing.Point(465, 36)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(128, 50)
        Me.GroupBox4.TabIndex = 64
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Product Software ver."
        '
        'LabelSoftwareVer
        '
        Me.LabelSoftwareVer.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelSoftwareVer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSoftwareVer.Location = New System.Drawing.Point(14, 20)
        Me.LabelSoftwareVer.Name = "LabelSoftwareVer"
        Me.LabelSoftwareVer.Size = New System.Drawing.Size(100, 20)
        Me.LabelSoftwareVer.TabIndex = 21
        Me.LabelSoftwareVer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelAvrConnect)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox3.Location = New System.Drawing.Point(331, 36)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(128, 50)
        Me.GroupBox3.TabIndex = 63
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Product Connected"
        '
        'LabelAvrConnect
        '
        Me.LabelAvrConnect.BackColor = System.Drawing.Color.Salmon
        Me.LabelAvrConnect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAvrConnect.Location = New System.Drawing.Point(14, 20)
        Me.LabelAvrConnect.Name = "LabelAvrConnect"
        Me.LabelAvrConnect.Size = New System.Drawing.Size(100, 20)
        Me.LabelAvrConnect.TabIndex = 21
        Me.LabelAvrConnect.Text = "not connected"
        Me.LabelAvrConnect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelFtConnect)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(197, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(128, 50)
        Me.GroupBox2.TabIndex = 62
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Programmer"
        '
        'LabelFtConnect
        '
        Me.LabelFtConnect.BackColor = System.Drawing.Color.Salmon
        Me.LabelFtConnect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFtConnect.Location = New System.Drawing.Point(14, 20)
        Me.LabelFtConnect.Name = "LabelFtConnect"
        Me.LabelFtConnect.Size = New System.Drawing.Size(100, 20)
        Me.LabelFtConnect.TabIndex = 21
        Me.LabelFtConnect.Text = "not connected"
        Me.LabelFtConnect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ConnectToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1264, 24)
        Me.MenuStrip1.TabIndex = 60
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem1, Me.ToolStripSeparator1, Me.PageSetupToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem1
        '
        Me.SaveToolStripMenuItem1.Name = "SaveToolStripMenuItem1"
        Me.SaveToolStripMenuItem1.Size = New System.Drawing.Size(133, 22)
        Me.SaveToolStripMenuItem1.Text = "Save As"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(130, 6)
        '
        'PageSetupToolStripMenuItem
        '
        Me.PageSetupToolStripMenuItem.Name = "PageSetupToolStripMenuItem"
        Me.PageSetupToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.PageSetupToolStripMenuItem.Text = "Page Setup"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintIgnitionMapsToolStripMenuItem1, Me.PrintSolenoidOutoutToolStripMenuItem, Me.PrintMiscToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItem1.Text = "Print"
        '
        'PrintIgnitionMapsToolStripMenuItem1
        '
        Me.PrintIgnitionMapsToolStripMenuItem1.Name = "PrintIgnitionMapsToolStripMenuItem1"
        Me.PrintIgnitionMapsToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.PrintIgnitionMapsToolStripMenuItem1.Text = "Print Ignition Maps"
        '
        'PrintSolenoidOutoutToolStripMenuItem
        '
        Me.PrintSolenoidOutoutToolStripMenuItem.Name = "PrintSolenoidOutoutToolStripMenuItem"
        Me.PrintSolenoidOutoutToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PrintSolenoidOutoutToolStripMenuItem.Text = "Print Solenoid Outout"
        '
        'PrintMiscToolStripMenuItem
        '
        Me.PrintMiscToolStripMenuItem.Name = "PrintMiscToolStripMenuItem"
        Me.PrintMiscToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PrintMiscToolStripMenuItem.Text = "Print Misc"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.AccessibleName = "Monitor"
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ConnectToolStripMenuItem.Text = "Monitor"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'IgnitionTest
        '
        Me.IgnitionTest.Controls.Add(Me.Label3)
        Me.IgnitionTest.Controls.Add(Me.ButtonIgnitionTest)
        Me.IgnitionTest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IgnitionTest.Location = New System.Drawing.Point(1037, 35)
        Me.IgnitionTest.Name = "IgnitionTest"
        Me.IgnitionTest.Size = New System.Drawing.Size(145, 50)
        Me.IgnitionTest.TabIndex = 72
        Me.IgnitionTest.TabStop = False
        Me.IgnitionTest.Text = "Ignition Test"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(54, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Spark Execution"
        '
        'ButtonIgnitionTest
        '
        Me.ButtonIgnitionTest.Location = New System.Drawing.Point(8, 18)
        Me.ButtonIgnitionTest.Name = "ButtonIgnitionTest"
        Me.ButtonIgnitionTest.Size = New System.Drawing.Size(40, 23)
        Me.ButtonIgnitionTest.TabIndex = 0
        Me.ButtonIgnitionTest.Text = "Test"
        Me.ButtonIgnitionTest.UseVisualStyleBackColor = True
        '
        'TabMisc
        '
        Me.TabMisc.Controls.Add(Me.GroupBox7)
        Me.TabMisc.Controls.Add(Me.GroupBox6)
        Me.TabMisc.Controls.Add(Me.GroupBoxStopSwitchMode)
        Me.TabMisc.Controls.Add(Me.GroupBox26)
        Me.TabMisc.Controls.Add(Me.TctMode)
        Me.TabMisc.Controls.Add(Me.Label85)
        Me.TabMisc.Controls.Add(Me.PulsesPerRev)
        Me.TabMisc.Controls.Add(Me.Label83)
        Me.TabMisc.Controls.Add(Me.RevLimit)
        Me.TabMisc.Controls.Add(Me.GroupBox30)
        Me.TabMisc.Location = New System.Drawing.Point(4, 22)
        Me.TabMisc.Name = "TabMisc"
        Me.TabMisc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMisc.Size = New System.Drawing.Size(1232, 766)
        Me.TabMisc.TabIndex = 3
        Me.TabMisc.Text = "Misc"
        Me.TabMisc.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox6.Controls.Add(Me.LaunchRpm)
        Me.GroupBox6.Controls.Add(Me.LaunchEnable)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(325, 13)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(142, 100)
        Me.GroupBox6.TabIndex = 264
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Launch Rev Limit"
        '
        'LaunchRpm
        '
        Me.LaunchRpm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LaunchRpm.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.LaunchRpm.Location = New System.Drawing.Point(8, 57)
        Me.LaunchRpm.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.LaunchRpm.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.LaunchRpm.Name = "LaunchRpm"
        Me.LaunchRpm.Size = New System.Drawing.Size(55, 20)
        Me.LaunchRpm.TabIndex = 227
        Me.LaunchRpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LaunchRpm.Value = New Decimal(New Integer() {3500, 0, 0, 0})
        '
        'LaunchEnable
        '
        Me.LaunchEnable.AutoSize = True
        Me.LaunchEnable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LaunchEnable.Location = New System.Drawing.Point(9, 32)
        Me.LaunchEnable.Name = "LaunchEnable"
        Me.LaunchEnable.Size = New System.Drawing.Size(65, 17)
        Me.LaunchEnable.TabIndex = 189
        Me.LaunchEnable.Text = "Enable"
        Me.LaunchEnable.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(70, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "[rpm]"
        '
        'GroupBoxStopSwitchMode
        '
        Me.GroupBoxStopSwitchMode.BackColor = System.Drawing.Color.Lavender
        Me.GroupBoxStopSwitchMode.Controls.Add(Me.LowLevelStop)
        Me.GroupBoxStopSwitchMode.Controls.Add(Me.HighLevelStop)
        Me.GroupBoxStopSwitchMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBoxStopSwitchMode.Location = New System.Drawing.Point(6, 359)
        Me.GroupBoxStopSwitchMode.Name = "GroupBoxStopSwitchMode"
        Me.GroupBoxStopSwitchMode.Size = New System.Drawing.Size(461, 85)
        Me.GroupBoxStopSwitchMode.TabIndex = 263
        Me.GroupBoxStopSwitchMode.TabStop = False
        Me.GroupBoxStopSwitchMode.Text = "Stop Switch Mode"
        '
        'LowLevelStop
        '
        Me.LowLevelStop.AutoSize = True
        Me.LowLevelStop.Checked = True
        Me.LowLevelStop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LowLevelStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LowLevelStop.Location = New System.Drawing.Point(9, 28)
        Me.LowLevelStop.Name = "LowLevelStop"
        Me.LowLevelStop.Size = New System.Drawing.Size(114, 17)
        Me.LowLevelStop.TabIndex = 240
        Me.LowLevelStop.Text = "Low Level Stop"
        Me.LowLevelStop.UseVisualStyleBackColor = True
        '
        'HighLevelStop
        '
        Me.HighLevelStop.AutoSize = True
        Me.HighLevelStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.HighLevelStop.Location = New System.Drawing.Point(9, 51)
        Me.HighLevelStop.Name = "HighLevelStop"
        Me.HighLevelStop.Size = New System.Drawing.Size(117, 17)
        Me.HighLevelStop.TabIndex = 241
        Me.HighLevelStop.Text = "High Level Stop"
        Me.HighLevelStop.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox26.Controls.Add(Me.Pj1InvertPolarity)
        Me.GroupBox26.Controls.Add(Me.PowerJet1OffTps)
        Me.GroupBox26.Controls.Add(Me.Label164)
        Me.GroupBox26.Controls.Add(Me.PowerJet1OnTps)
        Me.GroupBox26.Controls.Add(Me.Label163)
        Me.GroupBox26.Controls.Add(Me.PowerJet1OffRpm)
        Me.GroupBox26.Controls.Add(Me.Label162)
        Me.GroupBox26.Controls.Add(Me.PowerJet1OnRpm)
        Me.GroupBox26.Controls.Add(Me.Label161)
        Me.GroupBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox26.Location = New System.Drawing.Point(6, 225)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(461, 128)
        Me.GroupBox26.TabIndex = 239
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Power Jet 1"
        '
        'Pj1InvertPolarity
        '
        Me.Pj1InvertPolarity.AutoSize = True
        Me.Pj1InvertPolarity.Location = New System.Drawing.Point(9, 34)
        Me.Pj1InvertPolarity.Name = "Pj1InvertPolarity"
        Me.Pj1InvertPolarity.Size = New System.Drawing.Size(147, 17)
        Me.Pj1InvertPolarity.TabIndex = 203
        Me.Pj1InvertPolarity.Text = "Invert Output Polarity"
        Me.Pj1InvertPolarity.UseVisualStyleBackColor = True
        '
        'PowerJet1OffTps
        '
        Me.PowerJet1OffTps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PowerJet1OffTps.Location = New System.Drawing.Point(175, 83)
        Me.PowerJet1OffTps.Name = "PowerJet1OffTps"
        Me.PowerJet1OffTps.Size = New System.Drawing.Size(55, 20)
        Me.PowerJet1OffTps.TabIndex = 157
        Me.PowerJet1OffTps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PowerJet1OffTps.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label164.Location = New System.Drawing.Point(236, 87)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(85, 13)
        Me.Label164.TabIndex = 156
        Me.Label164.Text = "'OFF' TPS [%]"
        '
        'PowerJet1OnTps
        '
        Me.PowerJet1OnTps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PowerJet1OnTps.Location = New System.Drawing.Point(175, 57)
        Me.PowerJet1OnTps.Name = "PowerJet1OnTps"
        Me.PowerJet1OnTps.Size = New System.Drawing.Size(55, 20)
        Me.PowerJet1OnTps.TabIndex = 155
        Me.PowerJet1OnTps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label163.Location = New System.Drawing.Point(236, 61)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(80, 13)
        Me.Label163.TabIndex = 154
        Me.Label163.Text = "'ON' TPS [%]"
        '
        'PowerJet1OffRpm
        '
        Me.PowerJet1OffRpm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PowerJet1OffRpm.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.PowerJet1OffRpm.Location = New System.Drawing.Point(9, 83)
        Me.PowerJet1OffRpm.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.PowerJet1OffRpm.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.PowerJet1OffRpm.Name = "PowerJet1OffRpm"
        Me.PowerJet1OffRpm.Size = New System.Drawing.Size(55, 20)
        Me.PowerJet1OffRpm.TabIndex = 153
        Me.PowerJet1OffRpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PowerJet1OffRpm.Value = New Decimal(New Integer() {1400, 0, 0, 0})
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label162.Location = New System.Drawing.Point(70, 87)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(60, 13)
        Me.Label162.TabIndex = 152
        Me.Label162.Text = "'OFF' rpm"
        '
        'PowerJet1OnRpm
        '
        Me.PowerJet1OnRpm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PowerJet1OnRpm.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.PowerJet1OnRpm.Location = New System.Drawing.Point(9, 57)
        Me.PowerJet1OnRpm.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.PowerJet1OnRpm.Name = "PowerJet1OnRpm"
        Me.PowerJet1OnRpm.Size = New System.Drawing.Size(55, 20)
        Me.PowerJet1OnRpm.TabIndex = 151
        Me.PowerJet1OnRpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label161.Location = New System.Drawing.Point(70, 61)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(55, 13)
        Me.Label161.TabIndex = 147
        Me.Label161.Text = "'ON' rpm"
        '
        'TctMode
        '
        Me.TctMode.AutoSize = True
        Me.TctMode.Checked = True
        Me.TctMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TctMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TctMode.Location = New System.Drawing.Point(15, 88)
        Me.TctMode.Name = "TctMode"
        Me.TctMode.Size = New System.Drawing.Size(84, 17)
        Me.TctMode.TabIndex = 238
        Me.TctMode.Text = "TCT mode"
        Me.TctMode.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label85.Location = New System.Drawing.Point(76, NrOfIgnControls)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(93, 13)
        Me.Label85.TabIndex = 233
        Me.Label85.Text = "Pulses per Rev"
        '
        'PulsesPerRev
        '
        Me.PulsesPerRev.Location = New System.Drawing.Point(15, 10)
        Me.PulsesPerRev.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.PulsesPerRev.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PulsesPerRev.Name = "PulsesPerRev"
        Me.PulsesPerRev.Size = New System.Drawing.Size(55, 20)
        Me.PulsesPerRev.TabIndex = 232
        Me.PulsesPerRev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PulsesPerRev.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label83.Location = New System.Drawing.Point(76, 38)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(92, 13)
        Me.Label83.TabIndex = 229
        Me.Label83.Text = "Rev Limit [rpm]"
        '
        'RevLimit
        '
        Me.RevLimit.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.RevLimit.Location = New System.Drawing.Point(15, 36)
        Me.RevLimit.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.RevLimit.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.RevLimit.Name = "RevLimit"
        Me.RevLimit.Size = New System.Drawing.Size(55, 20)
        Me.RevLimit.TabIndex = 226
        Me.RevLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RevLimit.Value = New Decimal(New Integer() {15000, 0, 0, 0})
        '
        'GroupBox30
        '
        Me.GroupBox30.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox30.Controls.Add(Me.TpsEnable)
        Me.GroupBox30.Controls.Add(Me.ButtonCalibrateTpsClose)
        Me.GroupBox30.Controls.Add(Me.TpsClose)
        Me.GroupBox30.Controls.Add(Me.Label371)
        Me.GroupBox30.Controls.Add(Me.ButtonCalibrateTpsOpen)
        Me.GroupBox30.Controls.Add(Me.TpsOpen)
        Me.GroupBox30.Controls.Add(Me.Label370)
        Me.GroupBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox30.Location = New System.Drawing.Point(6, 119)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(461, 100)
        Me.GroupBox30.TabIndex = 222
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Throttle Position Sensor"
        '
        'TpsEnable
        '
        Me.TpsEnable.AutoSize = True
        Me.TpsEnable.Checked = True
        Me.TpsEnable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TpsEnable.Location = New System.Drawing.Point(9, 20)
        Me.TpsEnable.Name = "TpsEnable"
        Me.TpsEnable.Size = New System.Drawing.Size(93, 17)
        Me.TpsEnable.TabIndex = 200
        Me.TpsEnable.Text = "TPS Enable"
        Me.TpsEnable.UseVisualStyleBackColor = True
        '
        'ButtonCalibrateTpsClose
        '
        Me.ButtonCalibrateTpsClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonCalibrateTpsClose.Location = New System.Drawing.Point(9, 43)
        Me.ButtonCalibrateTpsClose.Name = "ButtonCalibrateTpsClose"
        Me.ButtonCalibrateTpsClose.Size = New System.Drawing.Size(60, 20)
        Me.ButtonCalibrateTpsClose.TabIndex = 198
        Me.ButtonCalibrateTpsClose.Text = "Calibrate"
        Me.ButtonCalibrateTpsClose.UseVisualStyleBackColor = True
        '
        'TpsClose
        '
        Me.TpsClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TpsClose.Location = New System.Drawing.Point(75, 43)
        Me.TpsClose.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TpsClose.Name = "TpsClose"
        Me.TpsClose.Size = New System.Drawing.Size(55, 20)
        Me.TpsClose.TabIndex = 194
        Me.TpsClose.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TpsClose.Value = New Decimal(New Integer() {219, 0, 0, 0})
        '
        'Label371
        '
        Me.Label371.AutoSize = True
        Me.Label371.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label371.Location = New System.Drawing.Point(136, 45)
        Me.Label371.Name = "Label371"
        Me.Label371.Size = New System.Drawing.Size(100, 13)
        Me.Label371.TabIndex = 195
        Me.Label371.Text = "TPS closed (0%)"
        '
        'ButtonCalibrateTpsOpen
        '
        Me.ButtonCalibrateTpsOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonCalibrateTpsOpen.Location = New System.Drawing.Point(9, 69)
        Me.ButtonCalibrateTpsOpen.Name = "ButtonCalibrateTpsOpen"
        Me.ButtonCalibrateTpsOpen.Size = New System.Drawing.Size(60, 20)
        Me.ButtonCalibrateTpsOpen.TabIndex = 199
        Me.ButtonCalibrateTpsOpen.Text = "Calibrate"
        Me.ButtonCalibrateTpsOpen.UseVisualStyleBackColor = True
        '
        'TpsOpen
        '
        Me.TpsOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TpsOpen.Location = New System.Drawing.Point(75, 69)
        Me.TpsOpen.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TpsOpen.Name = "TpsOpen"
        Me.TpsOpen.Size = New System.Drawing.Size(55, 20)
        Me.TpsOpen.TabIndex = 196
        Me.TpsOpen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TpsOpen.Value = New Decimal(New Integer() {946, 0, 0, 0})
        '
        'Label370
        '
        Me.Label370.AutoSize = True
        Me.Label370.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label370.Location = New System.Drawing.Point(136, 71)
        Me.Label370.Name = "Label370"
        Me.Label370.Size = New System.Drawing.Size(119, 13)
        Me.Label370.TabIndex = 197
        Me.Label370.Text = "TPS opened (100%)"
        '
        'TabSolenoidOutput
        '
        Me.TabSolenoidOutput.Controls.Add(Me.CheckBoxSol1)
        Me.TabSolenoidOutput.Controls.Add(Me.CheckBoxSol2)
        Me.TabSolenoidOutput.Controls.Add(Me.CheckBoxSol3)
        Me.TabSolenoidOutput.Controls.Add(Me.ChartSolMap)
        Me.TabSolenoidOutput.Controls.Add(Me.GroupBoxPowerJet2)
        Me.TabSolenoidOutput.Controls.Add(Me.SolOutputType)
        Me.TabSolenoidOutput.Controls.Add(Me.GroupBoxSolenoid)
        Me.TabSolenoidOutput.Location = New System.Drawing.Point(4, 22)
        Me.TabSolenoidOutput.Name = "TabSolenoidOutput"
        Me.TabSolenoidOutput.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSolenoidOutput.Size = New System.Drawing.Size(1232, 766)
        Me.TabSolenoidOutput.TabIndex = 8
        Me.TabSolenoidOutput.Text = "Solenoid Output"
        Me.TabSolenoidOutput.UseVisualStyleBackColor = True
        '
        'CheckBoxSol1
        '
        Me.CheckBoxSol1.AutoSize = True
        Me.CheckBoxSol1.Checked = True
        Me.CheckBoxSol1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSol1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxSol1.Location = New System.Drawing.Point(1108, 375)
        Me.CheckBoxSol1.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxSol1.Name = "CheckBoxSol1"
        Me.CheckBoxSol1.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxSol1.TabIndex = 282
        Me.CheckBoxSol1.Text = "TPS 0-33%"
        Me.CheckBoxSol1.UseVisualStyleBackColor = True
        '
        'CheckBoxSol2
        '
        Me.CheckBoxSol2.AutoSize = True
        Me.CheckBoxSol2.Checked = True
        Me.CheckBoxSol2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSol2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxSol2.Location = New System.Drawing.Point(1108, 358)
        Me.CheckBoxSol2.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxSol2.Name = "CheckBoxSol2"
        Me.CheckBoxSol2.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxSol2.TabIndex = 281
        Me.CheckBoxSol2.Text = "TPS 34-66%"
        Me.CheckBoxSol2.UseVisualStyleBackColor = True
        '
        'CheckBoxSol3
        '
        Me.CheckBoxSol3.AutoSize = True
        Me.CheckBoxSol3.Checked = True
        Me.CheckBoxSol3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSol3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxSol3.Location = New System.Drawing.Point(1108, 341)
        Me.CheckBoxSol3.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxSol3.Name = "CheckBoxSol3"
        Me.CheckBoxSol3.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxSol3.TabIndex = 280
        Me.CheckBoxSol3.Text = "TPS 66-100%"
        Me.CheckBoxSol3.UseVisualStyleBackColor = True
        '
        'ChartSolMap
        '
        ChartArea1.Name = "ChartArea1"
        Me.ChartSolMap.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.ChartSolMap.Legends.Add(Legend1)
        Me.ChartSolMap.Location = New System.Drawing.Point(530, 138)
        Me.ChartSolMap.Name = "ChartSolMap"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.ChartSolMap.Series.Add(Series1)
        Me.ChartSolMap.Size = New System.Drawing.Size(696, 300)
        Me.ChartSolMap.TabIndex = 279
        Me.ChartSolMap.Text = "Chart1"
        '
        'GroupBoxPowerJet2
        '
        Me.GroupBoxPowerJet2.BackColor = System.Drawing.Color.Lavender
        Me.GroupBoxPowerJet2.Controls.Add(Me.PowerJet2OffTps)
        Me.GroupBoxPowerJet2.Controls.Add(Me.Label165)
        Me.GroupBoxPowerJet2.Controls.Add(Me.PowerJet2OnTps)
        Me.GroupBoxPowerJet2.Controls.Add(Me.Label166)
        Me.GroupBoxPowerJet2.Controls.Add(Me.PowerJet2OffRpm)
        Me.GroupBoxPowerJet2.Controls.Add(Me.Label167)
        Me.GroupBoxPowerJet2.Controls.Add(Me.PowerJet2OnRpm)
        Me.GroupBoxPowerJet2.Controls.Add(Me.Label168)
        Me.GroupBoxPowerJet2.Enabled = False
        Me.GroupBoxPowerJet2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBoxPowerJet2.Location = New System.Drawing.Point(6, 80)
        Me.GroupBoxPowerJet2.Name = "GroupBoxPowerJet2"
        Me.GroupBoxPowerJet2.Size = New System.Drawing.Size(518, 74)
        Me.GroupBoxPowerJet2.TabIndex = 246
        Me.GroupBoxPowerJet2.TabStop = False
        Me.GroupBoxPowerJet2.Text = "Power Jet 2"
        '
        'PowerJet2OffTps
        '
        Me.PowerJet2OffTps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PowerJet2OffTps.Location = New System.Drawing.Point(175, 45)
        Me.PowerJet2OffTps.Name = "PowerJet2OffTps"
        Me.PowerJet2OffTps.Size = New System.Drawing.Size(55, 20)
        Me.PowerJet2OffTps.TabIndex = 157
        Me.PowerJet2OffTps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PowerJet2OffTps.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label165.Location = New System.Drawing.Point(236, 49)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(85, 13)
        Me.Label165.TabIndex = 156
        Me.Label165.Text = "'OFF' TPS [%]"
        '
        'PowerJet2OnTps
        '
        Me.PowerJet2OnTps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PowerJet2OnTps.Location = New System.Drawing.Point(175, 19)
        Me.PowerJet2OnTps.Name = "PowerJet2OnTps"
        Me.PowerJet2OnTps.Size = New System.Drawing.Size(55, 20)
        Me.PowerJet2OnTps.TabIndex = 155
        Me.PowerJet2OnTps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label166.Location = New System.Drawing.Point(236, 23)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(80, 13)
        Me.Label166.TabIndex = 154
        Me.Label166.Text = "'ON' TPS [%]"
        '
        'PowerJet2OffRpm
        '
        Me.PowerJet2OffRpm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PowerJet2OffRpm.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.PowerJet2OffRpm.Location = New System.Drawing.Point(9, 45)
        Me.PowerJet2OffRpm.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.PowerJet2OffRpm.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.PowerJet2OffRpm.Name = "PowerJet2OffRpm"
        Me.PowerJet2OffRpm.Size = New System.Drawing.Size(55, 20)
        Me.PowerJet2OffRpm.TabIndex = 153
        Me.PowerJet2OffRpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PowerJet2OffRpm.Value = New Decimal(New Integer() {8000, 0, 0, 0})
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label167.Location = New System.Drawing.Point(70, 49)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(60, 13)
        Me.Label167.TabIndex = 152
        Me.Label167.Text = "'OFF' rpm"
        '
        'PowerJet2OnRpm
        '
        Me.PowerJet2OnRpm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.PowerJet2OnRpm.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.PowerJet2OnRpm.Location = New System.Drawing.Point(9, 19)
        Me.PowerJet2OnRpm.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.PowerJet2OnRpm.Name = "PowerJet2OnRpm"
        Me.PowerJet2OnRpm.Size = New System.Drawing.Size(55, 20)
        Me.PowerJet2OnRpm.TabIndex = 151
        Me.PowerJet2OnRpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PowerJet2OnRpm.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label168.Location = New System.Drawing.Point(70, 23)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(55, 13)
        Me.Label168.TabIndex = 147
        Me.Label168.Text = "'ON' rpm"
        '
        'SolOutputType
        '
        Me.SolOutputType.BackColor = System.Drawing.Color.Lavender
        Me.SolOutputType.Controls.Add(Me.Pj2InvertPolarity)
        Me.SolOutputType.Controls.Add(Me.PowerJet2Enable)
        Me.SolOutputType.Controls.Add(Me.DutySolenoidEnable)
        Me.SolOutputType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.SolOutputType.Location = New System.Drawing.Point(6, 6)
        Me.SolOutputType.Name = "SolOutputType"
        Me.SolOutputType.Size = New System.Drawing.Size(518, 68)
        Me.SolOutputType.TabIndex = 245
        Me.SolOutputType.TabStop = False
        Me.SolOutputType.Text = "Output Type"
        '
        'Pj2InvertPolarity
        '
        Me.Pj2InvertPolarity.AutoSize = True
        Me.Pj2InvertPolarity.Location = New System.Drawing.Point(175, 41)
        Me.Pj2InvertPolarity.Name = "Pj2InvertPolarity"
        Me.Pj2InvertPolarity.Size = New System.Drawing.Size(147, 17)
        Me.Pj2InvertPolarity.TabIndex = 202
        Me.Pj2InvertPolarity.Text = "Invert Output Polarity"
        Me.Pj2InvertPolarity.UseVisualStyleBackColor = True
        '
        'PowerJet2Enable
        '
        Me.PowerJet2Enable.AutoSize = True
        Me.PowerJet2Enable.Location = New System.Drawing.Point(9, 19)
        Me.PowerJet2Enable.Name = "PowerJet2Enable"
        Me.PowerJet2Enable.Size = New System.Drawing.Size(93, 17)
        Me.PowerJet2Enable.TabIndex = 201
        Me.PowerJet2Enable.Text = "Power Jet 2"
        Me.PowerJet2Enable.UseVisualStyleBackColor = True
        '
        'DutySolenoidEnable
        '
        Me.DutySolenoidEnable.AutoSize = True
        Me.DutySolenoidEnable.Checked = True
        Me.DutySolenoidEnable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DutySolenoidEnable.Location = New System.Drawing.Point(9, 41)
        Me.DutySolenoidEnable.Name = "DutySolenoidEnable"
        Me.DutySolenoidEnable.Size = New System.Drawing.Size(105, 17)
        Me.DutySolenoidEnable.TabIndex = 200
        Me.DutySolenoidEnable.Text = "Duty Solenoid"
        Me.DutySolenoidEnable.UseVisualStyleBackColor = True
        '
        'GroupBoxSolenoid
        '
        Me.GroupBoxSolenoid.BackColor = System.Drawing.Color.Lavender
        Me.GroupBoxSolenoid.Controls.Add(Me.GroupBoxSolenoidTps3)
        Me.GroupBoxSolenoid.Controls.Add(Me.GroupBoxSolenoidTps2)
        Me.GroupBoxSolenoid.Controls.Add(Me.GroupBoxSolenoidTps1)
        Me.GroupBoxSolenoid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBoxSolenoid.Location = New System.Drawing.Point(6, 160)
        Me.GroupBoxSolenoid.Name = "GroupBoxSolenoid"
        Me.GroupBoxSolenoid.Size = New System.Drawing.Size(518, 263)
        Me.GroupBoxSolenoid.TabIndex = 244
        Me.GroupBoxSolenoid.TabStop = False
        Me.GroupBoxSolenoid.Text = "Duty Solenoid"
        '
        'GroupBoxSolenoidTps3
        '
        Me.GroupBoxSolenoidTps3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxSolenoidTps3.Location = New System.Drawing.Point(6, 19)
        Me.GroupBoxSolenoidTps3.Name = "GroupBoxSolenoidTps3"
        Me.GroupBoxSolenoidTps3.Size = New System.Drawing.Size(506, 75)
        Me.GroupBoxSolenoidTps3.TabIndex = 52
        Me.GroupBoxSolenoidTps3.TabStop = False
        Me.GroupBoxSolenoidTps3.Text = "TPS 67-100%"
        '
        'GroupBoxSolenoidTps2
        '
        Me.GroupBoxSolenoidTps2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxSolenoidTps2.Location = New System.Drawing.Point(6, 100)
        Me.GroupBoxSolenoidTps2.Name = "GroupBoxSolenoidTps2"
        Me.GroupBoxSolenoidTps2.Size = New System.Drawing.Size(506, 75)
        Me.GroupBoxSolenoidTps2.TabIndex = 51
        Me.GroupBoxSolenoidTps2.TabStop = False
        Me.GroupBoxSolenoidTps2.Text = "TPS 34-66%"
        '
        'GroupBoxSolenoidTps1
        '
        Me.GroupBoxSolenoidTps1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxSolenoidTps1.Location = New System.Drawing.Point(6, 181)
        Me.GroupBoxSolenoidTps1.Name = "GroupBoxSolenoidTps1"
        Me.GroupBoxSolenoidTps1.Size = New System.Drawing.Size(506, 75)
        Me.GroupBoxSolenoidTps1.TabIndex = 50
        Me.GroupBoxSolenoidTps1.TabStop = False
        Me.GroupBoxSolenoidTps1.Text = "TPS 0-33%"
        '
        'TabIgnMap1
        '
        Me.TabIgnMap1.Controls.Add(Me.ChartIgnMap)
        Me.TabIgnMap1.Controls.Add(Me.CheckBox3DChart)
        Me.TabIgnMap1.Controls.Add(Me.CheckBoxMap2Tps1)
        Me.TabIgnMap1.Controls.Add(Me.CheckBoxMap2Tps2)
        Me.TabIgnMap1.Controls.Add(Me.CheckBoxMap2Tps3)
        Me.TabIgnMap1.Controls.Add(Me.CheckBoxMap1Tps1)
        Me.TabIgnMap1.Controls.Add(Me.CheckBoxMap1Tps2)
        Me.TabIgnMap1.Controls.Add(Me.CheckBoxMap1Tps3)
        Me.TabIgnMap1.Controls.Add(Me.Label84)
        Me.TabIgnMap1.Controls.Add(Me.DelayComp)
        Me.TabIgnMap1.Controls.Add(Me.IgnMapSw)
        Me.TabIgnMap1.Controls.Add(Me.Label86)
        Me.TabIgnMap1.Controls.Add(Me.IgnMap)
        Me.TabIgnMap1.Controls.Add(Me.Label89)
        Me.TabIgnMap1.Controls.Add(Me.Advance)
        Me.TabIgnMap1.Controls.Add(Me.Label82)
        Me.TabIgnMap1.Controls.Add(Me.StaticAngle)
        Me.TabIgnMap1.Controls.Add(Me.GroupBox9)
        Me.TabIgnMap1.Controls.Add(Me.GroupBox5)
        Me.TabIgnMap1.Location = New System.Drawing.Point(4, 22)
        Me.TabIgnMap1.Name = "TabIgnMap1"
        Me.TabIgnMap1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabIgnMap1.Size = New System.Drawing.Size(1232, 766)
        Me.TabIgnMap1.TabIndex = 5
        Me.TabIgnMap1.Text = "Ignition Maps"
        Me.TabIgnMap1.UseVisualStyleBackColor = True
        '
        'ChartIgnMap
        '
        ChartArea2.Name = "ChartArea1"
        Me.ChartIgnMap.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.ChartIgnMap.Legends.Add(Legend2)
        Me.ChartIgnMap.Location = New System.Drawing.Point(6, 482)
        Me.ChartIgnMap.Name = "ChartIgnMap"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.ChartIgnMap.Series.Add(Series2)
        Me.ChartIgnMap.Size = New System.Drawing.Size(1017, 278)
        Me.ChartIgnMap.TabIndex = 270
        Me.ChartIgnMap.Text = "Chart1"
        '
        'CheckBox3DChart
        '
        Me.CheckBox3DChart.AutoSize = True
        Me.CheckBox3DChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBox3DChart.Location = New System.Drawing.Point(1047, 585)
        Me.CheckBox3DChart.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox3DChart.Name = "CheckBox3DChart"
        Me.CheckBox3DChart.Size = New System.Drawing.Size(68, 17)
        Me.CheckBox3DChart.TabIndex = 269
        Me.CheckBox3DChart.Text = "3D Chart"
        Me.CheckBox3DChart.UseVisualStyleBackColor = True
        '
        'CheckBoxMap2Tps1
        '
        Me.CheckBoxMap2Tps1.AutoSize = True
        Me.CheckBoxMap2Tps1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxMap2Tps1.Location = New System.Drawing.Point(1047, 703)
        Me.CheckBoxMap2Tps1.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxMap2Tps1.Name = "CheckBoxMap2Tps1"
        Me.CheckBoxMap2Tps1.Size = New System.Drawing.Size(127, 17)
        Me.CheckBoxMap2Tps1.TabIndex = 268
        Me.CheckBoxMap2Tps1.Text = "Map #2 / TPS 0-33%"
        Me.CheckBoxMap2Tps1.UseVisualStyleBackColor = True
        '
        'CheckBoxMap2Tps2
        '
        Me.CheckBoxMap2Tps2.AutoSize = True
        Me.CheckBoxMap2Tps2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxMap2Tps2.Location = New System.Drawing.Point(1047, 686)
        Me.CheckBoxMap2Tps2.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxMap2Tps2.Name = "CheckBoxMap2Tps2"
        Me.CheckBoxMap2Tps2.Size = New System.Drawing.Size(118, 17)
        Me.CheckBoxMap2Tps2.TabIndex = 267
        Me.CheckBoxMap2Tps2.Text = "Map #2 / TPS 66%"
        Me.CheckBoxMap2Tps2.UseVisualStyleBackColor = True
        '
        'CheckBoxMap2Tps3
        '
        Me.CheckBoxMap2Tps3.AutoSize = True
        Me.CheckBoxMap2Tps3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxMap2Tps3.Location = New System.Drawing.Point(1047, 669)
        Me.CheckBoxMap2Tps3.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxMap2Tps3.Name = "CheckBoxMap2Tps3"
        Me.CheckBoxMap2Tps3.Size = New System.Drawing.Size(124, 17)
        Me.CheckBoxMap2Tps3.TabIndex = 266
        Me.CheckBoxMap2Tps3.Text = "Map #2 / TPS 100%"
        Me.CheckBoxMap2Tps3.UseVisualStyleBackColor = True
        '
        'CheckBoxMap1Tps1
        '
        Me.CheckBoxMap1Tps1.AutoSize = True
        Me.CheckBoxMap1Tps1.Checked = True
        Me.CheckBoxMap1Tps1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMap1Tps1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxMap1Tps1.Location = New System.Drawing.Point(1047, 652)
        Me.CheckBoxMap1Tps1.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxMap1Tps1.Name = "CheckBoxMap1Tps1"
        Me.CheckBoxMap1Tps1.Size = New System.Drawing.Size(127, 17)
        Me.CheckBoxMap1Tps1.TabIndex = 265
        Me.CheckBoxMap1Tps1.Text = "Map #1 / TPS 0-33%"
        Me.CheckBoxMap1Tps1.UseVisualStyleBackColor = True
        '
        'CheckBoxMap1Tps2
        '
        Me.CheckBoxMap1Tps2.AutoSize = True
        Me.CheckBoxMap1Tps2.Checked = True
        Me.CheckBoxMap1Tps2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMap1Tps2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxMap1Tps2.Location = New System.Drawing.Point(1047, 635)
        Me.CheckBoxMap1Tps2.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxMap1Tps2.Name = "CheckBoxMap1Tps2"
        Me.CheckBoxMap1Tps2.Size = New System.Drawing.Size(118, 17)
        Me.CheckBoxMap1Tps2.TabIndex = 264
        Me.CheckBoxMap1Tps2.Text = "Map #1 / TPS 66%"
        Me.CheckBoxMap1Tps2.UseVisualStyleBackColor = True
        '
        'CheckBoxMap1Tps3
        '
        Me.CheckBoxMap1Tps3.AutoSize = True
        Me.CheckBoxMap1Tps3.Checked = True
        Me.CheckBoxMap1Tps3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMap1Tps3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CheckBoxMap1Tps3.Location = New System.Drawing.Point(1047, 618)
        Me.CheckBoxMap1Tps3.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxMap1Tps3.Name = "CheckBoxMap1Tps3"
        Me.CheckBoxMap1Tps3.Size = New System.Drawing.Size(124, 17)
        Me.CheckBoxMap1Tps3.TabIndex = 263
        Me.CheckBoxMap1Tps3.Text = "Map #1 / TPS 100%"
        Me.CheckBoxMap1Tps3.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label84.Location = New System.Drawing.Point(824, 151)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(147, 13)
        Me.Label84.TabIndex = 261
        Me.Label84.Text = "Delay Compensation [us]"
        '
        'DelayComp
        '
        Me.DelayComp.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.DelayComp.Location = New System.Drawing.Point(763, 151)
        Me.DelayComp.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.DelayComp.Name = "DelayComp"
        Me.DelayComp.Size = New System.Drawing.Size(55, 20)
        Me.DelayComp.TabIndex = 260
        Me.DelayComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DelayComp.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'IgnMapSw
        '
        Me.IgnMapSw.AutoSize = True
        Me.IgnMapSw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.IgnMapSw.Location = New System.Drawing.Point(764, 27)
        Me.IgnMapSw.Name = "IgnMapSw"
        Me.IgnMapSw.Size = New System.Drawing.Size(118, 17)
        Me.IgnMapSw.TabIndex = 255
        Me.IgnMapSw.Text = "Ign. Map Switch"
        Me.IgnMapSw.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label86.Location = New System.Drawing.Point(825, 52)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(117, 13)
        Me.Label86.TabIndex = 254
        Me.Label86.Text = "Select Ignition Map"
        '
        'IgnMap
        '
        Me.IgnMap.Location = New System.Drawing.Point(764, 50)
        Me.IgnMap.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.IgnMap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IgnMap.Name = "IgnMap"
        Me.IgnMap.Size = New System.Drawing.Size(55, 20)
        Me.IgnMap.TabIndex = 253
        Me.IgnMap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.IgnMap.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label89.Location = New System.Drawing.Point(825, 127)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(74, 13)
        Me.Label89.TabIndex = 252
        Me.Label89.Text = "Advance [°]"
        '
        'Advance
        '
        Me.Advance.DecimalPlaces = 1
        Me.Advance.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Advance.Location = New System.Drawing.Point(764, 125)
        Me.Advance.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Advance.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.Advance.Name = "Advance"
        Me.Advance.Size = New System.Drawing.Size(55, 20)
        Me.Advance.TabIndex = 251
        Me.Advance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label82.Location = New System.Drawing.Point(825, 101)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(93, 13)
        Me.Label82.TabIndex = 249
        Me.Label82.Text = "Static Angle [°]"
        '
        'StaticAngle
        '
        Me.StaticAngle.DecimalPlaces = 1
        Me.StaticAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.StaticAngle.Location = New System.Drawing.Point(764, 99)
        Me.StaticAngle.Maximum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.StaticAngle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StaticAngle.Name = "StaticAngle"
        Me.StaticAngle.Size = New System.Drawing.Size(55, 20)
        Me.StaticAngle.TabIndex = 250
        Me.StaticAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StaticAngle.Value = New Decimal(New Integer() {34, 0, 0, 0})
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox9.Controls.Add(Me.Label202)
        Me.GroupBox9.Controls.Add(Me.ButtonMinusIgn2)
        Me.GroupBox9.Controls.Add(Me.ButtonPlusIgn2)
        Me.GroupBox9.Controls.Add(Me.GroupBoxIgnMap2Tps3)
        Me.GroupBox9.Controls.Add(Me.GroupBoxIgnMap2Tps2)
        Me.GroupBox9.Controls.Add(Me.GroupBoxIgnMap2Tps1)
        Me.GroupBox9.Controls.Add(Me.NrIgnPointsMap2)
        Me.GroupBox9.Controls.Add(Me.Label203)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(6, 244)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(743, 232)
        Me.GroupBox9.TabIndex = 193
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Ignition Map #2"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label202.Location = New System.Drawing.Point(242, 19)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(28, 13)
        Me.Label202.TabIndex = 233
        Me.Label202.Text = "deg"
        '
        'ButtonMinusIgn2
        '
        Me.ButtonMinusIgn2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonMinusIgn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonMinusIgn2.Location = New System.Drawing.Point(216, 17)
        Me.ButtonMinusIgn2.Name = "ButtonMinusIgn2"
        Me.ButtonMinusIgn2.Size = New System.Drawing.Size(20, 20)
        Me.ButtonMinusIgn2.TabIndex = 232
        Me.ButtonMinusIgn2.Text = "-"
        Me.ButtonMinusIgn2.UseVisualStyleBackColor = True
        '
        'ButtonPlusIgn2
        '
        Me.ButtonPlusIgn2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonPlusIgn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonPlusIgn2.Location = New System.Drawing.Point(190, 17)
        Me.ButtonPlusIgn2.Name = "ButtonPlusIgn2"
        Me.ButtonPlusIgn2.Size = New System.Drawing.Size(20, 20)
        Me.ButtonPlusIgn2.TabIndex = 231
        Me.ButtonPlusIgn2.Text = "+"
        Me.ButtonPlusIgn2.UseVisualStyleBackColor = True
        '
        'GroupBoxIgnMap2Tps3
        '
        Me.GroupBoxIgnMap2Tps3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxIgnMap2Tps3.Location = New System.Drawing.Point(6, 42)
        Me.GroupBoxIgnMap2Tps3.Name = "GroupBoxIgnMap2Tps3"
        Me.GroupBoxIgnMap2Tps3.Size = New System.Drawing.Size(730, 59)
        Me.GroupBoxIgnMap2Tps3.TabIndex = 227
        Me.GroupBoxIgnMap2Tps3.TabStop = False
        Me.GroupBoxIgnMap2Tps3.Text = "TPS 100%"
        '
        'GroupBoxIgnMap2Tps2
        '
        Me.GroupBoxIgnMap2Tps2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxIgnMap2Tps2.Location = New System.Drawing.Point(6, 104)
        Me.GroupBoxIgnMap2Tps2.Name = "GroupBoxIgnMap2Tps2"
        Me.GroupBoxIgnMap2Tps2.Size = New System.Drawing.Size(730, 59)
        Me.GroupBoxIgnMap2Tps2.TabIndex = 226
        Me.GroupBoxIgnMap2Tps2.TabStop = False
        Me.GroupBoxIgnMap2Tps2.Text = "TPS 66%"
        '
        'GroupBoxIgnMap2Tps1
        '
        Me.GroupBoxIgnMap2Tps1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxIgnMap2Tps1.Location = New System.Drawing.Point(6, 166)
        Me.GroupBoxIgnMap2Tps1.Name = "GroupBoxIgnMap2Tps1"
        Me.GroupBoxIgnMap2Tps1.Size = New System.Drawing.Size(730, 59)
        Me.GroupBoxIgnMap2Tps1.TabIndex = 186
        Me.GroupBoxIgnMap2Tps1.TabStop = False
        Me.GroupBoxIgnMap2Tps1.Text = "TPS 0-33%"
        '
        'NrIgnPointsMap2
        '
        Me.NrIgnPointsMap2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NrIgnPointsMap2.Location = New System.Drawing.Point(NrOfIgnControls, 17)
        Me.NrIgnPointsMap2.Maximum = New Decimal(New Integer() {NrOfIgnControls, 0, 0, 0})
        Me.NrIgnPointsMap2.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NrIgnPointsMap2.Name = "NrIgnPointsMap2"
        Me.NrIgnPointsMap2.Size = New System.Drawing.Size(55, 20)
        Me.NrIgnPointsMap2.TabIndex = 183
        Me.NrIgnPointsMap2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NrIgnPointsMap2.Value = New Decimal(New Integer() {NrOfIgnControls, 0, 0, 0})
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label203.Location = New System.Drawing.Point(73, 19)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(78, 13)
        Me.Label203.TabIndex = 184
        Me.Label203.Text = "Nr. of Points"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox5.Controls.Add(Me.Label201)
        Me.GroupBox5.Controls.Add(Me.ButtonMinusIgn1)
        Me.GroupBox5.Controls.Add(Me.ButtonPlusIgn1)
        Me.GroupBox5.Controls.Add(Me.GroupBoxIgnMap1Tps3)
        Me.GroupBox5.Controls.Add(Me.GroupBoxIgnMap1Tps2)
        Me.GroupBox5.Controls.Add(Me.GroupBoxIgnMap1Tps1)
        Me.GroupBox5.Controls.Add(Me.NrIgnPointsMap1)
        Me.GroupBox5.Controls.Add(Me.Label253)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(743, 232)
        Me.GroupBox5.TabIndex = 191
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ignition Map #1"
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label201.Location = New System.Drawing.Point(242, 19)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(28, 13)
        Me.Label201.TabIndex = 233
        Me.Label201.Text = "deg"
        '
        'ButtonMinusIgn1
        '
        Me.ButtonMinusIgn1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonMinusIgn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonMinusIgn1.Location = New System.Drawing.Point(216, 17)
        Me.ButtonMinusIgn1.Name = "ButtonMinusIgn1"
        Me.ButtonMinusIgn1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonMinusIgn1.TabIndex = 232
        Me.ButtonMinusIgn1.Text = "-"
        Me.ButtonMinusIgn1.UseVisualStyleBackColor = True
        '
        'ButtonPlusIgn1
        '
        Me.ButtonPlusIgn1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonPlusIgn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonPlusIgn1.Location = New System.Drawing.Point(190, 17)
        Me.ButtonPlusIgn1.Name = "ButtonPlusIgn1"
        Me.ButtonPlusIgn1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonPlusIgn1.TabIndex = 231
        Me.ButtonPlusIgn1.Text = "+"
        Me.ButtonPlusIgn1.UseVisualStyleBackColor = True
        '
        'GroupBoxIgnMap1Tps3
        '
        Me.GroupBoxIgnMap1Tps3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxIgnMap1Tps3.Location = New System.Drawing.Point(6, 42)
        Me.GroupBoxIgnMap1Tps3.Name = "GroupBoxIgnMap1Tps3"
        Me.GroupBoxIgnMap1Tps3.Size = New System.Drawing.Size(730, 59)
        Me.GroupBoxIgnMap1Tps3.TabIndex = 227
        Me.GroupBoxIgnMap1Tps3.TabStop = False
        Me.GroupBoxIgnMap1Tps3.Text = "TPS 100%"
        '
        'GroupBoxIgnMap1Tps2
        '
        Me.GroupBoxIgnMap1Tps2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxIgnMap1Tps2.Location = New System.Drawing.Point(6, 104)
        Me.GroupBoxIgnMap1Tps2.Name = "GroupBoxIgnMap1Tps2"
        Me.GroupBoxIgnMap1Tps2.Size = New System.Drawing.Size(730, 59)
        Me.GroupBoxIgnMap1Tps2.TabIndex = 226
        Me.GroupBoxIgnMap1Tps2.TabStop = False
        Me.GroupBoxIgnMap1Tps2.Text = "TPS 66%"
        '
        'GroupBoxIgnMap1Tps1
        '
        Me.GroupBoxIgnMap1Tps1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxIgnMap1Tps1.Location = New System.Drawing.Point(6, 166)
        Me.GroupBoxIgnMap1Tps1.Name = "GroupBoxIgnMap1Tps1"
        Me.GroupBoxIgnMap1Tps1.Size = New System.Drawing.Size(730, 59)
        Me.GroupBoxIgnMap1Tps1.TabIndex = 186
        Me.GroupBoxIgnMap1Tps1.TabStop = False
        Me.GroupBoxIgnMap1Tps1.Text = "TPS 0-33%"
        '
        'NrIgnPointsMap1
        '
        Me.NrIgnPointsMap1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NrIgnPointsMap1.Location = New System.Drawing.Point(NrOfIgnControls, 17)
        Me.NrIgnPointsMap1.Maximum = New Decimal(New Integer() {NrOfIgnControls, 0, 0, 0})
        Me.NrIgnPointsMap1.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NrIgnPointsMap1.Name = "NrIgnPointsMap1"
        Me.NrIgnPointsMap1.Size = New System.Drawing.Size(55, 20)
        Me.NrIgnPointsMap1.TabIndex = 183
        Me.NrIgnPointsMap1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NrIgnPointsMap1.Value = New Decimal(New Integer() {NrOfIgnControls, 0, 0, 0})
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label253.Location = New System.Drawing.Point(73, 19)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(78, 13)
        Me.Label253.TabIndex = 184
        Me.Label253.Text = "Nr. of Points"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabIgnMap1)
        Me.TabControl1.Controls.Add(Me.TabMisc)
        Me.TabControl1.Controls.Add(Me.TabSolenoidOutput)
        Me.TabControl1.Location = New System.Drawing.Point(NrOfIgnControls, 94)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1240, 792)
        Me.TabControl1.TabIndex = 61
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox7.Controls.Add(Me.StartRetard)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.MinStartRpm)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.RevWithoutIgn)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 450)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(461, 103)
        Me.GroupBox7.TabIndex = 265
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Kickback Protection"
        '
        'StartRetard
        '
        Me.StartRetard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.StartRetard.Location = New System.Drawing.Point(9, 71)
        Me.StartRetard.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.StartRetard.Name = "StartRetard"
        Me.StartRetard.Size = New System.Drawing.Size(55, 20)
        Me.StartRetard.TabIndex = 157
        Me.StartRetard.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(70, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 156
        Me.Label1.Text = "Starting Retard [°]"
        '
        'MinStartRpm
        '
        Me.MinStartRpm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MinStartRpm.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.MinStartRpm.Location = New System.Drawing.Point(9, 45)
        Me.MinStartRpm.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.MinStartRpm.Name = "MinStartRpm"
        Me.MinStartRpm.Size = New System.Drawing.Size(55, 20)
        Me.MinStartRpm.TabIndex = 153
        Me.MinStartRpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(70, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 13)
        Me.Label4.TabIndex = 152
        Me.Label4.Text = "Minimum Starting rpm [RPM] "
        '
        'RevWithoutIgn
        '
        Me.RevWithoutIgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RevWithoutIgn.Location = New System.Drawing.Point(9, 19)
        Me.RevWithoutIgn.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.RevWithoutIgn.Name = "RevWithoutIgn"
        Me.RevWithoutIgn.Size = New System.Drawing.Size(55, 20)
        Me.RevWithoutIgn.TabIndex = 151
        Me.RevWithoutIgn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(70, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(193, 13)
        Me.Label5.TabIndex = 147
        Me.Label5.Text = "nr. of revolutions without ignition"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1264, 892)
        Me.Controls.Add(Me.IgnitionTest)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.LabelReadProgress)
        Me.Controls.Add(Me.LabelProgramProgress)
        Me.Controls.Add(Me.LabelRead)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.LabelProgram)
        Me.Controls.Add(Me.ButtonProgram)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DalveLin PDCI-R11T - JALVEZO Performance Ignition Systems"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.IgnitionTest.ResumeLayout(False)
        Me.IgnitionTest.PerformLayout()
        Me.TabMisc.ResumeLayout(False)
        Me.TabMisc.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.LaunchRpm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxStopSwitchMode.ResumeLayout(False)
        Me.GroupBoxStopSwitchMode.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        CType(Me.PowerJet1OffTps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerJet1OnTps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerJet1OffRpm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerJet1OnRpm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PulsesPerRev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RevLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        CType(Me.TpsClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TpsOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSolenoidOutput.ResumeLayout(False)
        Me.TabSolenoidOutput.PerformLayout()
        CType(Me.ChartSolMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPowerJet2.ResumeLayout(False)
        Me.GroupBoxPowerJet2.PerformLayout()
        CType(Me.PowerJet2OffTps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerJet2OnTps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerJet2OffRpm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerJet2OnRpm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SolOutputType.ResumeLayout(False)
        Me.SolOutputType.PerformLayout()
        Me.GroupBoxSolenoid.ResumeLayout(False)
        Me.TabIgnMap1.ResumeLayout(False)
        Me.TabIgnMap1.PerformLayout()
        CType(Me.ChartIgnMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IgnMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Advance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StaticAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.NrIgnPointsMap2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.NrIgnPointsMap1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.StartRetard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinStartRpm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RevWithoutIgn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
