<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Escape = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.StatusBox = New System.Windows.Forms.GroupBox()
        Me.Status = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Pwr_dsp1 = New System.Windows.Forms.TextBox()
        Me.Position = New System.Windows.Forms.TextBox()
        Me.PowerLed = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.MotorLed = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Tuning_Box = New System.Windows.Forms.GroupBox()
        Me.M1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Store_Label = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Cal = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Calibrate = New System.Windows.Forms.Label()
        Me.Tune_Down = New System.Windows.Forms.Button()
        Me.TuneDsp1 = New System.Windows.Forms.TextBox()
        Me.Tune_Up = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Band = New System.Windows.Forms.ComboBox()
        Me.Finish = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.FreqDisplay = New System.Windows.Forms.Label()
        Me.Preset_select = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Mdsp8 = New System.Windows.Forms.TextBox()
        Me.Mdsp7 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Mdsp6 = New System.Windows.Forms.TextBox()
        Me.Mdsp5 = New System.Windows.Forms.TextBox()
        Me.Mdsp4 = New System.Windows.Forms.TextBox()
        Me.Mdsp3 = New System.Windows.Forms.TextBox()
        Me.Mdsp2 = New System.Windows.Forms.TextBox()
        Me.Mdsp1 = New System.Windows.Forms.TextBox()
        Me.M8s = New System.Windows.Forms.Button()
        Me.M2s = New System.Windows.Forms.Button()
        Me.M3s = New System.Windows.Forms.Button()
        Me.M4s = New System.Windows.Forms.Button()
        Me.M5s = New System.Windows.Forms.Button()
        Me.M6s = New System.Windows.Forms.Button()
        Me.M7s = New System.Windows.Forms.Button()
        Me.M1s = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Pwr_Auto = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Pwr_dsp2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Pwr_Off = New System.Windows.Forms.RadioButton()
        Me.Pwr_On = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Init_Help = New System.Windows.Forms.Label()
        Me.Scanner = New System.Windows.Forms.Button()
        Me.MotorCnt = New System.Windows.Forms.TextBox()
        Me.DeviceCnt = New System.Windows.Forms.TextBox()
        Me.L_controllers = New System.Windows.Forms.Label()
        Me.L_devices = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ConfigHelp = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Idle_pwr = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.M_LowPos = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TuneDsp2 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.M_MaxPos = New System.Windows.Forms.TextBox()
        Me.Run_pwr = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Actuate = New System.Windows.Forms.Button()
        Me.M_cur = New System.Windows.Forms.TextBox()
        Me.Interval = New System.Windows.Forms.TextBox()
        Me.MotorRunTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Flash = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.StatusBox.SuspendLayout()
        CType(Me.PowerLed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotorLed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tuning_Box.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Preset_select.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Escape
        '
        Me.Escape.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Escape.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Escape, "Escape")
        Me.Escape.Name = "Escape"
        Me.Escape.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Black
        Me.TabPage1.Controls.Add(Me.StatusBox)
        Me.TabPage1.Controls.Add(Me.Tuning_Box)
        Me.TabPage1.Controls.Add(Me.Escape)
        Me.TabPage1.ForeColor = System.Drawing.Color.DarkBlue
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'StatusBox
        '
        Me.StatusBox.Controls.Add(Me.Status)
        Me.StatusBox.Controls.Add(Me.Label10)
        Me.StatusBox.Controls.Add(Me.Pwr_dsp1)
        Me.StatusBox.Controls.Add(Me.Position)
        Me.StatusBox.Controls.Add(Me.PowerLed)
        Me.StatusBox.Controls.Add(Me.Label7)
        Me.StatusBox.Controls.Add(Me.Label27)
        Me.StatusBox.Controls.Add(Me.MotorLed)
        Me.StatusBox.Controls.Add(Me.Label30)
        Me.StatusBox.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.StatusBox, "StatusBox")
        Me.StatusBox.Name = "StatusBox"
        Me.StatusBox.TabStop = False
        '
        'Status
        '
        resources.ApplyResources(Me.Status, "Status")
        Me.Status.ForeColor = System.Drawing.Color.Chartreuse
        Me.Status.Name = "Status"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Gold
        Me.Label10.Name = "Label10"
        '
        'Pwr_dsp1
        '
        Me.Pwr_dsp1.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Pwr_dsp1, "Pwr_dsp1")
        Me.Pwr_dsp1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pwr_dsp1.Name = "Pwr_dsp1"
        Me.Pwr_dsp1.ReadOnly = True
        '
        'Position
        '
        Me.Position.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Position, "Position")
        Me.Position.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Position.Name = "Position"
        Me.Position.ReadOnly = True
        '
        'PowerLed
        '
        Me.PowerLed.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PowerLed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PowerLed, "PowerLed")
        Me.PowerLed.Name = "PowerLed"
        Me.PowerLed.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Name = "Label7"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.Gold
        Me.Label27.Name = "Label27"
        '
        'MotorLed
        '
        Me.MotorLed.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.MotorLed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MotorLed, "MotorLed")
        Me.MotorLed.Name = "MotorLed"
        Me.MotorLed.TabStop = False
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.Gold
        Me.Label30.Name = "Label30"
        '
        'Tuning_Box
        '
        Me.Tuning_Box.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Tuning_Box, "Tuning_Box")
        Me.Tuning_Box.Controls.Add(Me.M1)
        Me.Tuning_Box.Controls.Add(Me.Label11)
        Me.Tuning_Box.Controls.Add(Me.Store_Label)
        Me.Tuning_Box.Controls.Add(Me.GroupBox8)
        Me.Tuning_Box.Controls.Add(Me.GroupBox3)
        Me.Tuning_Box.Controls.Add(Me.Finish)
        Me.Tuning_Box.Controls.Add(Me.Label31)
        Me.Tuning_Box.Controls.Add(Me.FreqDisplay)
        Me.Tuning_Box.Controls.Add(Me.Preset_select)
        Me.Tuning_Box.ForeColor = System.Drawing.Color.White
        Me.Tuning_Box.Name = "Tuning_Box"
        Me.Tuning_Box.TabStop = False
        '
        'M1
        '
        Me.M1.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.M1, "M1")
        Me.M1.Name = "M1"
        Me.M1.UseVisualStyleBackColor = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Gold
        Me.Label11.Name = "Label11"
        '
        'Store_Label
        '
        resources.ApplyResources(Me.Store_Label, "Store_Label")
        Me.Store_Label.Name = "Store_Label"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Cal)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.Calibrate)
        Me.GroupBox8.Controls.Add(Me.Tune_Down)
        Me.GroupBox8.Controls.Add(Me.TuneDsp1)
        Me.GroupBox8.Controls.Add(Me.Tune_Up)
        Me.GroupBox8.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'Cal
        '
        Me.Cal.BackColor = System.Drawing.Color.Red
        Me.Cal.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Cal, "Cal")
        Me.Cal.Name = "Cal"
        Me.Cal.UseVisualStyleBackColor = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Gold
        Me.Label12.Name = "Label12"
        '
        'Calibrate
        '
        resources.ApplyResources(Me.Calibrate, "Calibrate")
        Me.Calibrate.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.Calibrate.Name = "Calibrate"
        '
        'Tune_Down
        '
        Me.Tune_Down.BackColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.Tune_Down, "Tune_Down")
        Me.Tune_Down.ForeColor = System.Drawing.Color.Red
        Me.Tune_Down.Name = "Tune_Down"
        Me.Tune_Down.UseVisualStyleBackColor = False
        '
        'TuneDsp1
        '
        Me.TuneDsp1.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.TuneDsp1, "TuneDsp1")
        Me.TuneDsp1.Name = "TuneDsp1"
        '
        'Tune_Up
        '
        Me.Tune_Up.BackColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.Tune_Up, "Tune_Up")
        Me.Tune_Up.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Tune_Up.ForeColor = System.Drawing.Color.Red
        Me.Tune_Up.Name = "Tune_Up"
        Me.Tune_Up.TabStop = False
        Me.Tune_Up.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Band)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Band
        '
        Me.Band.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Band.ForeColor = System.Drawing.Color.Black
        Me.Band.FormattingEnabled = True
        Me.Band.Items.AddRange(New Object() {resources.GetString("Band.Items"), resources.GetString("Band.Items1"), resources.GetString("Band.Items2"), resources.GetString("Band.Items3")})
        resources.ApplyResources(Me.Band, "Band")
        Me.Band.Name = "Band"
        '
        'Finish
        '
        Me.Finish.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Finish.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Finish, "Finish")
        Me.Finish.Name = "Finish"
        Me.Finish.UseVisualStyleBackColor = False
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.Gold
        Me.Label31.Name = "Label31"
        '
        'FreqDisplay
        '
        Me.FreqDisplay.BackColor = System.Drawing.Color.Orange
        Me.FreqDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.FreqDisplay, "FreqDisplay")
        Me.FreqDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FreqDisplay.Name = "FreqDisplay"
        '
        'Preset_select
        '
        Me.Preset_select.BackColor = System.Drawing.Color.Black
        Me.Preset_select.Controls.Add(Me.Label9)
        Me.Preset_select.Controls.Add(Me.Mdsp8)
        Me.Preset_select.Controls.Add(Me.Mdsp7)
        Me.Preset_select.Controls.Add(Me.Label5)
        Me.Preset_select.Controls.Add(Me.Mdsp6)
        Me.Preset_select.Controls.Add(Me.Mdsp5)
        Me.Preset_select.Controls.Add(Me.Mdsp4)
        Me.Preset_select.Controls.Add(Me.Mdsp3)
        Me.Preset_select.Controls.Add(Me.Mdsp2)
        Me.Preset_select.Controls.Add(Me.Mdsp1)
        Me.Preset_select.Controls.Add(Me.M8s)
        Me.Preset_select.Controls.Add(Me.M2s)
        Me.Preset_select.Controls.Add(Me.M3s)
        Me.Preset_select.Controls.Add(Me.M4s)
        Me.Preset_select.Controls.Add(Me.M5s)
        Me.Preset_select.Controls.Add(Me.M6s)
        Me.Preset_select.Controls.Add(Me.M7s)
        Me.Preset_select.Controls.Add(Me.M1s)
        Me.Preset_select.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Preset_select, "Preset_select")
        Me.Preset_select.Name = "Preset_select"
        Me.Preset_select.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Gold
        Me.Label9.Name = "Label9"
        '
        'Mdsp8
        '
        Me.Mdsp8.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Mdsp8, "Mdsp8")
        Me.Mdsp8.Name = "Mdsp8"
        '
        'Mdsp7
        '
        Me.Mdsp7.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Mdsp7, "Mdsp7")
        Me.Mdsp7.Name = "Mdsp7"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Gold
        Me.Label5.Name = "Label5"
        '
        'Mdsp6
        '
        Me.Mdsp6.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Mdsp6, "Mdsp6")
        Me.Mdsp6.Name = "Mdsp6"
        '
        'Mdsp5
        '
        Me.Mdsp5.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Mdsp5, "Mdsp5")
        Me.Mdsp5.Name = "Mdsp5"
        '
        'Mdsp4
        '
        Me.Mdsp4.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Mdsp4, "Mdsp4")
        Me.Mdsp4.Name = "Mdsp4"
        '
        'Mdsp3
        '
        Me.Mdsp3.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Mdsp3, "Mdsp3")
        Me.Mdsp3.Name = "Mdsp3"
        '
        'Mdsp2
        '
        Me.Mdsp2.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Mdsp2, "Mdsp2")
        Me.Mdsp2.Name = "Mdsp2"
        '
        'Mdsp1
        '
        Me.Mdsp1.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.Mdsp1, "Mdsp1")
        Me.Mdsp1.Name = "Mdsp1"
        '
        'M8s
        '
        resources.ApplyResources(Me.M8s, "M8s")
        Me.M8s.BackColor = System.Drawing.Color.Khaki
        Me.M8s.ForeColor = System.Drawing.Color.Black
        Me.M8s.Name = "M8s"
        Me.M8s.UseVisualStyleBackColor = False
        '
        'M2s
        '
        resources.ApplyResources(Me.M2s, "M2s")
        Me.M2s.BackColor = System.Drawing.Color.Khaki
        Me.M2s.ForeColor = System.Drawing.Color.Black
        Me.M2s.Name = "M2s"
        Me.M2s.UseVisualStyleBackColor = False
        '
        'M3s
        '
        resources.ApplyResources(Me.M3s, "M3s")
        Me.M3s.BackColor = System.Drawing.Color.Khaki
        Me.M3s.ForeColor = System.Drawing.Color.Black
        Me.M3s.Name = "M3s"
        Me.M3s.UseVisualStyleBackColor = False
        '
        'M4s
        '
        resources.ApplyResources(Me.M4s, "M4s")
        Me.M4s.BackColor = System.Drawing.Color.Khaki
        Me.M4s.ForeColor = System.Drawing.Color.Black
        Me.M4s.Name = "M4s"
        Me.M4s.UseVisualStyleBackColor = False
        '
        'M5s
        '
        resources.ApplyResources(Me.M5s, "M5s")
        Me.M5s.BackColor = System.Drawing.Color.Khaki
        Me.M5s.ForeColor = System.Drawing.Color.Black
        Me.M5s.Name = "M5s"
        Me.M5s.UseVisualStyleBackColor = False
        '
        'M6s
        '
        resources.ApplyResources(Me.M6s, "M6s")
        Me.M6s.BackColor = System.Drawing.Color.Khaki
        Me.M6s.ForeColor = System.Drawing.Color.Black
        Me.M6s.Name = "M6s"
        Me.M6s.UseVisualStyleBackColor = False
        '
        'M7s
        '
        resources.ApplyResources(Me.M7s, "M7s")
        Me.M7s.BackColor = System.Drawing.Color.Khaki
        Me.M7s.ForeColor = System.Drawing.Color.Black
        Me.M7s.Name = "M7s"
        Me.M7s.UseVisualStyleBackColor = False
        '
        'M1s
        '
        resources.ApplyResources(Me.M1s, "M1s")
        Me.M1s.BackColor = System.Drawing.Color.Khaki
        Me.M1s.FlatAppearance.BorderColor = System.Drawing.Color.Yellow
        Me.M1s.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(128, 64, 64)
        Me.M1s.ForeColor = System.Drawing.Color.Black
        Me.M1s.Name = "M1s"
        Me.M1s.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Black
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.ConfigHelp)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.ForeColor = System.Drawing.SystemColors.Window
        Me.TabPage2.Name = "TabPage2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Pwr_Auto)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Pwr_dsp2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Pwr_Off)
        Me.GroupBox2.Controls.Add(Me.Pwr_On)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Pwr_Auto
        '
        Me.Pwr_Auto.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        resources.ApplyResources(Me.Pwr_Auto, "Pwr_Auto")
        Me.Pwr_Auto.ForeColor = System.Drawing.Color.Gold
        Me.Pwr_Auto.Name = "Pwr_Auto"
        Me.Pwr_Auto.TabStop = True
        Me.Pwr_Auto.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Gold
        Me.Label6.Name = "Label6"
        '
        'Pwr_dsp2
        '
        Me.Pwr_dsp2.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.Pwr_dsp2, "Pwr_dsp2")
        Me.Pwr_dsp2.Name = "Pwr_dsp2"
        Me.Pwr_dsp2.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Name = "Label2"
        '
        'Pwr_Off
        '
        Me.Pwr_Off.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        resources.ApplyResources(Me.Pwr_Off, "Pwr_Off")
        Me.Pwr_Off.ForeColor = System.Drawing.Color.Gold
        Me.Pwr_Off.Name = "Pwr_Off"
        Me.Pwr_Off.TabStop = True
        Me.Pwr_Off.UseVisualStyleBackColor = True
        '
        'Pwr_On
        '
        Me.Pwr_On.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        resources.ApplyResources(Me.Pwr_On, "Pwr_On")
        Me.Pwr_On.ForeColor = System.Drawing.Color.Gold
        Me.Pwr_On.Name = "Pwr_On"
        Me.Pwr_On.TabStop = True
        Me.Pwr_On.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Init_Help)
        Me.GroupBox1.Controls.Add(Me.Scanner)
        Me.GroupBox1.Controls.Add(Me.MotorCnt)
        Me.GroupBox1.Controls.Add(Me.DeviceCnt)
        Me.GroupBox1.Controls.Add(Me.L_controllers)
        Me.GroupBox1.Controls.Add(Me.L_devices)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Init_Help
        '
        resources.ApplyResources(Me.Init_Help, "Init_Help")
        Me.Init_Help.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.Init_Help.Name = "Init_Help"
        '
        'Scanner
        '
        Me.Scanner.BackColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.Scanner, "Scanner")
        Me.Scanner.ForeColor = System.Drawing.Color.Red
        Me.Scanner.Name = "Scanner"
        Me.Scanner.UseVisualStyleBackColor = False
        '
        'MotorCnt
        '
        Me.MotorCnt.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.MotorCnt, "MotorCnt")
        Me.MotorCnt.Name = "MotorCnt"
        '
        'DeviceCnt
        '
        Me.DeviceCnt.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.DeviceCnt, "DeviceCnt")
        Me.DeviceCnt.Name = "DeviceCnt"
        '
        'L_controllers
        '
        resources.ApplyResources(Me.L_controllers, "L_controllers")
        Me.L_controllers.ForeColor = System.Drawing.Color.Gold
        Me.L_controllers.Name = "L_controllers"
        '
        'L_devices
        '
        resources.ApplyResources(Me.L_devices, "L_devices")
        Me.L_devices.ForeColor = System.Drawing.Color.Gold
        Me.L_devices.Name = "L_devices"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.LimeGreen
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'ConfigHelp
        '
        resources.ApplyResources(Me.ConfigHelp, "ConfigHelp")
        Me.ConfigHelp.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.ConfigHelp.Name = "ConfigHelp"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Idle_pwr)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.M_LowPos)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.TuneDsp2)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.M_MaxPos)
        Me.GroupBox5.Controls.Add(Me.Run_pwr)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Actuate)
        Me.GroupBox5.Controls.Add(Me.M_cur)
        Me.GroupBox5.Controls.Add(Me.Interval)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Gold
        Me.Label8.Name = "Label8"
        '
        'Idle_pwr
        '
        Me.Idle_pwr.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.Idle_pwr, "Idle_pwr")
        Me.Idle_pwr.Name = "Idle_pwr"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Gold
        Me.Label20.Name = "Label20"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.Gold
        Me.Label26.Name = "Label26"
        '
        'M_LowPos
        '
        Me.M_LowPos.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.M_LowPos, "M_LowPos")
        Me.M_LowPos.Name = "M_LowPos"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Gold
        Me.Label3.Name = "Label3"
        '
        'TuneDsp2
        '
        Me.TuneDsp2.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.TuneDsp2, "TuneDsp2")
        Me.TuneDsp2.Name = "TuneDsp2"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Gold
        Me.Label18.Name = "Label18"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Name = "Label1"
        '
        'M_MaxPos
        '
        Me.M_MaxPos.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.M_MaxPos, "M_MaxPos")
        Me.M_MaxPos.Name = "M_MaxPos"
        '
        'Run_pwr
        '
        Me.Run_pwr.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.Run_pwr, "Run_pwr")
        Me.Run_pwr.Name = "Run_pwr"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Gold
        Me.Label17.Name = "Label17"
        '
        'Actuate
        '
        Me.Actuate.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Actuate.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Actuate, "Actuate")
        Me.Actuate.Name = "Actuate"
        Me.Actuate.UseVisualStyleBackColor = False
        '
        'M_cur
        '
        Me.M_cur.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.M_cur, "M_cur")
        Me.M_cur.Name = "M_cur"
        '
        'Interval
        '
        Me.Interval.BackColor = System.Drawing.SystemColors.InactiveBorder
        resources.ApplyResources(Me.Interval, "Interval")
        Me.Interval.Name = "Interval"
        '
        'Flash
        '
        Me.Flash.Interval = 500
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.Controls.Add(Me.TabControl1)
        Me.ForeColor = System.Drawing.Color.LemonChiffon
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Name = "Form1"
        Me.TransparencyKey = System.Drawing.Color.RoyalBlue
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.StatusBox.ResumeLayout(False)
        Me.StatusBox.PerformLayout()
        CType(Me.PowerLed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotorLed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tuning_Box.ResumeLayout(False)
        Me.Tuning_Box.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Preset_select.ResumeLayout(False)
        Me.Preset_select.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Escape As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Actuate As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents M_LowPos As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents M_MaxPos As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents M_cur As System.Windows.Forms.TextBox
    Friend WithEvents ConfigHelp As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents MotorLed As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PowerLed As System.Windows.Forms.PictureBox
    Friend WithEvents MotorRunTimer As System.Windows.Forms.Timer
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Tuning_Box As System.Windows.Forms.GroupBox
    Friend WithEvents FreqDisplay As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Finish As System.Windows.Forms.Button
    Friend WithEvents Preset_select As System.Windows.Forms.GroupBox
    Friend WithEvents M2s As System.Windows.Forms.Button
    Friend WithEvents M3s As System.Windows.Forms.Button
    Friend WithEvents M4s As System.Windows.Forms.Button
    Friend WithEvents M5s As System.Windows.Forms.Button
    Friend WithEvents M6s As System.Windows.Forms.Button
    Friend WithEvents M7s As System.Windows.Forms.Button
    Friend WithEvents M1s As System.Windows.Forms.Button
    Friend WithEvents StatusBox As System.Windows.Forms.GroupBox
    Friend WithEvents M8s As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Run_pwr As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Interval As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Scanner As System.Windows.Forms.Button
    Friend WithEvents MotorCnt As System.Windows.Forms.TextBox
    Friend WithEvents DeviceCnt As System.Windows.Forms.TextBox
    Friend WithEvents L_controllers As System.Windows.Forms.Label
    Friend WithEvents L_devices As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Position As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TuneDsp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Pwr_dsp1 As System.Windows.Forms.TextBox
    Friend WithEvents Pwr_Auto As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Pwr_dsp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Pwr_Off As System.Windows.Forms.RadioButton
    Friend WithEvents Pwr_On As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Idle_pwr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Tune_Down As System.Windows.Forms.Button
    Friend WithEvents TuneDsp1 As System.Windows.Forms.TextBox
    Friend WithEvents Tune_Up As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Band As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Mdsp8 As System.Windows.Forms.TextBox
    Friend WithEvents Mdsp7 As System.Windows.Forms.TextBox
    Friend WithEvents Mdsp6 As System.Windows.Forms.TextBox
    Friend WithEvents Mdsp5 As System.Windows.Forms.TextBox
    Friend WithEvents Mdsp4 As System.Windows.Forms.TextBox
    Friend WithEvents Mdsp3 As System.Windows.Forms.TextBox
    Friend WithEvents Mdsp2 As System.Windows.Forms.TextBox
    Friend WithEvents Mdsp1 As System.Windows.Forms.TextBox
    Friend WithEvents Flash As System.Windows.Forms.Timer
    Friend WithEvents Store_Label As System.Windows.Forms.Label
    Friend WithEvents M1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Cal As System.Windows.Forms.Button
    Friend WithEvents Calibrate As System.Windows.Forms.Label
    Friend WithEvents Status As System.Windows.Forms.Label
    Friend WithEvents Init_Help As System.Windows.Forms.Label
End Class
