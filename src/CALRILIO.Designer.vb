<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CALRILIO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CALRILIO))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ccwRB = New System.Windows.Forms.RadioButton()
        Me.cwRB = New System.Windows.Forms.RadioButton()
        Me.analogRB = New System.Windows.Forms.RadioButton()
        Me.digitalRB = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.digRPMTB = New System.Windows.Forms.TextBox()
        Me.polesTB = New System.Windows.Forms.TextBox()
        Me.lowLimTB = New System.Windows.Forms.TextBox()
        Me.uppLimTB = New System.Windows.Forms.TextBox()
        Me.kpTB = New System.Windows.Forms.TextBox()
        Me.kiTB = New System.Windows.Forms.TextBox()
        Me.gainTB = New System.Windows.Forms.TextBox()
        Me.ivTB = New System.Windows.Forms.TextBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.speedTb = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ovGBtn = New System.Windows.Forms.Button()
        Me.rampTB = New System.Windows.Forms.TextBox()
        Me.kdpTB = New System.Windows.Forms.TextBox()
        Me.rampBtn = New System.Windows.Forms.Button()
        Me.kdpBtn = New System.Windows.Forms.Button()
        Me.ivBtn = New System.Windows.Forms.Button()
        Me.errBtn = New System.Windows.Forms.Button()
        Me.kgBtn = New System.Windows.Forms.Button()
        Me.kiBtn = New System.Windows.Forms.Button()
        Me.kpBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.readBtn = New System.Windows.Forms.Button()
        Me.AnaUpLimBtn = New System.Windows.Forms.Button()
        Me.fRBtn = New System.Windows.Forms.Button()
        Me.AnaLowLimBtn = New System.Windows.Forms.Button()
        Me.dspBtn = New System.Windows.Forms.Button()
        Me.polesBtn = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Direction = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.spLabel = New System.Windows.Forms.Label()
        Me.spTB = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.strtBtn = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.brakeBtn = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.freewheelRB = New System.Windows.Forms.RadioButton()
        Me.brakeRB = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChooseControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefineAxisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetToOldVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetToNewVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PITuningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorCodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanletoautomationcomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MDC100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblController = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ccwRB)
        Me.Panel1.Controls.Add(Me.cwRB)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(111, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(143, 48)
        Me.Panel1.TabIndex = 9
        '
        'ccwRB
        '
        Me.ccwRB.AutoSize = True
        Me.ccwRB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccwRB.Location = New System.Drawing.Point(74, 16)
        Me.ccwRB.Name = "ccwRB"
        Me.ccwRB.Size = New System.Drawing.Size(53, 19)
        Me.ccwRB.TabIndex = 1
        Me.ccwRB.TabStop = True
        Me.ccwRB.Text = "CCW"
        Me.ccwRB.UseVisualStyleBackColor = True
        '
        'cwRB
        '
        Me.cwRB.AutoSize = True
        Me.cwRB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cwRB.Location = New System.Drawing.Point(3, 16)
        Me.cwRB.Name = "cwRB"
        Me.cwRB.Size = New System.Drawing.Size(45, 19)
        Me.cwRB.TabIndex = 0
        Me.cwRB.TabStop = True
        Me.cwRB.Text = "CW"
        Me.cwRB.UseVisualStyleBackColor = True
        '
        'analogRB
        '
        Me.analogRB.AutoSize = True
        Me.analogRB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.analogRB.Location = New System.Drawing.Point(4, 18)
        Me.analogRB.Name = "analogRB"
        Me.analogRB.Size = New System.Drawing.Size(64, 19)
        Me.analogRB.TabIndex = 11
        Me.analogRB.TabStop = True
        Me.analogRB.Text = "Analog"
        Me.analogRB.UseVisualStyleBackColor = True
        '
        'digitalRB
        '
        Me.digitalRB.AutoSize = True
        Me.digitalRB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.digitalRB.Location = New System.Drawing.Point(75, 18)
        Me.digitalRB.Name = "digitalRB"
        Me.digitalRB.Size = New System.Drawing.Size(60, 19)
        Me.digitalRB.TabIndex = 12
        Me.digitalRB.TabStop = True
        Me.digitalRB.Text = "Digital"
        Me.digitalRB.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.analogRB)
        Me.Panel2.Controls.Add(Me.digitalRB)
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(110, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(144, 57)
        Me.Panel2.TabIndex = 13
        '
        'digRPMTB
        '
        Me.digRPMTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.digRPMTB.Location = New System.Drawing.Point(164, 86)
        Me.digRPMTB.MaxLength = 4
        Me.digRPMTB.Name = "digRPMTB"
        Me.digRPMTB.Size = New System.Drawing.Size(84, 22)
        Me.digRPMTB.TabIndex = 15
        '
        'polesTB
        '
        Me.polesTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.polesTB.Location = New System.Drawing.Point(164, 26)
        Me.polesTB.MaxLength = 2
        Me.polesTB.Name = "polesTB"
        Me.polesTB.Size = New System.Drawing.Size(84, 22)
        Me.polesTB.TabIndex = 16
        '
        'lowLimTB
        '
        Me.lowLimTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lowLimTB.Location = New System.Drawing.Point(164, 146)
        Me.lowLimTB.MaxLength = 4
        Me.lowLimTB.Name = "lowLimTB"
        Me.lowLimTB.Size = New System.Drawing.Size(84, 22)
        Me.lowLimTB.TabIndex = 18
        '
        'uppLimTB
        '
        Me.uppLimTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uppLimTB.Location = New System.Drawing.Point(164, 206)
        Me.uppLimTB.MaxLength = 4
        Me.uppLimTB.Name = "uppLimTB"
        Me.uppLimTB.Size = New System.Drawing.Size(84, 22)
        Me.uppLimTB.TabIndex = 19
        '
        'kpTB
        '
        Me.kpTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kpTB.Location = New System.Drawing.Point(181, 12)
        Me.kpTB.MaxLength = 3
        Me.kpTB.Name = "kpTB"
        Me.kpTB.Size = New System.Drawing.Size(56, 22)
        Me.kpTB.TabIndex = 22
        '
        'kiTB
        '
        Me.kiTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kiTB.Location = New System.Drawing.Point(181, 57)
        Me.kiTB.MaxLength = 3
        Me.kiTB.Name = "kiTB"
        Me.kiTB.Size = New System.Drawing.Size(56, 22)
        Me.kiTB.TabIndex = 25
        '
        'gainTB
        '
        Me.gainTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gainTB.Location = New System.Drawing.Point(181, 105)
        Me.gainTB.MaxLength = 3
        Me.gainTB.Name = "gainTB"
        Me.gainTB.Size = New System.Drawing.Size(56, 22)
        Me.gainTB.TabIndex = 26
        '
        'ivTB
        '
        Me.ivTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ivTB.Location = New System.Drawing.Point(181, 191)
        Me.ivTB.MaxLength = 4
        Me.ivTB.Name = "ivTB"
        Me.ivTB.Size = New System.Drawing.Size(56, 22)
        Me.ivTB.TabIndex = 29
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 38400
        '
        'speedTb
        '
        Me.speedTb.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.speedTb.Location = New System.Drawing.Point(433, 17)
        Me.speedTb.Name = "speedTb"
        Me.speedTb.ReadOnly = True
        Me.speedTb.Size = New System.Drawing.Size(70, 24)
        Me.speedTb.TabIndex = 34
        Me.speedTb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.ovGBtn)
        Me.Panel3.Controls.Add(Me.rampTB)
        Me.Panel3.Controls.Add(Me.kdpTB)
        Me.Panel3.Controls.Add(Me.rampBtn)
        Me.Panel3.Controls.Add(Me.kdpBtn)
        Me.Panel3.Controls.Add(Me.ivBtn)
        Me.Panel3.Controls.Add(Me.errBtn)
        Me.Panel3.Controls.Add(Me.kgBtn)
        Me.Panel3.Controls.Add(Me.kiBtn)
        Me.Panel3.Controls.Add(Me.kpBtn)
        Me.Panel3.Controls.Add(Me.kpTB)
        Me.Panel3.Controls.Add(Me.kiTB)
        Me.Panel3.Controls.Add(Me.ivTB)
        Me.Panel3.Controls.Add(Me.gainTB)
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(589, 133)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(275, 321)
        Me.Panel3.TabIndex = 38
        '
        'ovGBtn
        '
        Me.ovGBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ovGBtn.Location = New System.Drawing.Point(38, 139)
        Me.ovGBtn.Name = "ovGBtn"
        Me.ovGBtn.Size = New System.Drawing.Size(90, 40)
        Me.ovGBtn.TabIndex = 41
        Me.ovGBtn.Text = "Set Gain"
        Me.ovGBtn.UseVisualStyleBackColor = True
        '
        'rampTB
        '
        Me.rampTB.Location = New System.Drawing.Point(181, 237)
        Me.rampTB.Name = "rampTB"
        Me.rampTB.Size = New System.Drawing.Size(56, 22)
        Me.rampTB.TabIndex = 38
        '
        'kdpTB
        '
        Me.kdpTB.Location = New System.Drawing.Point(181, 146)
        Me.kdpTB.Name = "kdpTB"
        Me.kdpTB.Size = New System.Drawing.Size(56, 22)
        Me.kdpTB.TabIndex = 37
        '
        'rampBtn
        '
        Me.rampBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rampBtn.Location = New System.Drawing.Point(38, 228)
        Me.rampBtn.Name = "rampBtn"
        Me.rampBtn.Size = New System.Drawing.Size(90, 40)
        Me.rampBtn.TabIndex = 36
        Me.rampBtn.Text = "Set Ramp (1-99)"
        Me.rampBtn.UseVisualStyleBackColor = True
        '
        'kdpBtn
        '
        Me.kdpBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kdpBtn.Location = New System.Drawing.Point(38, 138)
        Me.kdpBtn.Name = "kdpBtn"
        Me.kdpBtn.Size = New System.Drawing.Size(90, 40)
        Me.kdpBtn.TabIndex = 35
        Me.kdpBtn.Text = "Set Kd Param (0-1023)"
        Me.kdpBtn.UseVisualStyleBackColor = True
        '
        'ivBtn
        '
        Me.ivBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ivBtn.Location = New System.Drawing.Point(38, 183)
        Me.ivBtn.Name = "ivBtn"
        Me.ivBtn.Size = New System.Drawing.Size(90, 40)
        Me.ivBtn.TabIndex = 34
        Me.ivBtn.Text = "Set Initial Power(1-100)"
        Me.ivBtn.UseVisualStyleBackColor = True
        '
        'errBtn
        '
        Me.errBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.errBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.errBtn.Location = New System.Drawing.Point(94, 273)
        Me.errBtn.Name = "errBtn"
        Me.errBtn.Size = New System.Drawing.Size(90, 40)
        Me.errBtn.TabIndex = 5
        Me.errBtn.Text = "Read Error"
        Me.errBtn.UseVisualStyleBackColor = True
        '
        'kgBtn
        '
        Me.kgBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kgBtn.Location = New System.Drawing.Point(38, 93)
        Me.kgBtn.Name = "kgBtn"
        Me.kgBtn.Size = New System.Drawing.Size(90, 40)
        Me.kgBtn.TabIndex = 33
        Me.kgBtn.Text = "Set Kd (0-100)"
        Me.kgBtn.UseVisualStyleBackColor = True
        '
        'kiBtn
        '
        Me.kiBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kiBtn.Location = New System.Drawing.Point(38, 48)
        Me.kiBtn.Name = "kiBtn"
        Me.kiBtn.Size = New System.Drawing.Size(90, 40)
        Me.kiBtn.TabIndex = 32
        Me.kiBtn.Text = "Set Ki (0-255)"
        Me.kiBtn.UseVisualStyleBackColor = True
        '
        'kpBtn
        '
        Me.kpBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kpBtn.Location = New System.Drawing.Point(38, 3)
        Me.kpBtn.Name = "kpBtn"
        Me.kpBtn.Size = New System.Drawing.Size(90, 40)
        Me.kpBtn.TabIndex = 31
        Me.kpBtn.Text = "Set Kp (0-255)"
        Me.kpBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(633, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 19)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Controller Parameters"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.readBtn)
        Me.Panel4.Controls.Add(Me.AnaUpLimBtn)
        Me.Panel4.Controls.Add(Me.fRBtn)
        Me.Panel4.Controls.Add(Me.AnaLowLimBtn)
        Me.Panel4.Controls.Add(Me.dspBtn)
        Me.Panel4.Controls.Add(Me.polesBtn)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.polesTB)
        Me.Panel4.Controls.Add(Me.digRPMTB)
        Me.Panel4.Controls.Add(Me.lowLimTB)
        Me.Panel4.Controls.Add(Me.uppLimTB)
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(299, 133)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(275, 321)
        Me.Panel4.TabIndex = 40
        '
        'readBtn
        '
        Me.readBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.readBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readBtn.Location = New System.Drawing.Point(34, 256)
        Me.readBtn.Name = "readBtn"
        Me.readBtn.Size = New System.Drawing.Size(90, 40)
        Me.readBtn.TabIndex = 49
        Me.readBtn.Text = "Read All"
        Me.ToolTip1.SetToolTip(Me.readBtn, "Read All Parameters")
        Me.readBtn.UseVisualStyleBackColor = True
        '
        'AnaUpLimBtn
        '
        Me.AnaUpLimBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnaUpLimBtn.Location = New System.Drawing.Point(34, 196)
        Me.AnaUpLimBtn.Name = "AnaUpLimBtn"
        Me.AnaUpLimBtn.Size = New System.Drawing.Size(90, 40)
        Me.AnaUpLimBtn.TabIndex = 56
        Me.AnaUpLimBtn.Text = "Set Analog Upper Limit"
        Me.AnaUpLimBtn.UseVisualStyleBackColor = True
        '
        'fRBtn
        '
        Me.fRBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.fRBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fRBtn.Location = New System.Drawing.Point(159, 256)
        Me.fRBtn.Name = "fRBtn"
        Me.fRBtn.Size = New System.Drawing.Size(90, 40)
        Me.fRBtn.TabIndex = 20
        Me.fRBtn.Text = "Factory Reset"
        Me.fRBtn.UseVisualStyleBackColor = True
        '
        'AnaLowLimBtn
        '
        Me.AnaLowLimBtn.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnaLowLimBtn.Location = New System.Drawing.Point(34, 136)
        Me.AnaLowLimBtn.Name = "AnaLowLimBtn"
        Me.AnaLowLimBtn.Size = New System.Drawing.Size(90, 40)
        Me.AnaLowLimBtn.TabIndex = 55
        Me.AnaLowLimBtn.Text = "Set Analog Lower Limit"
        Me.AnaLowLimBtn.UseVisualStyleBackColor = True
        '
        'dspBtn
        '
        Me.dspBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dspBtn.Location = New System.Drawing.Point(34, 76)
        Me.dspBtn.Name = "dspBtn"
        Me.dspBtn.Size = New System.Drawing.Size(90, 40)
        Me.dspBtn.TabIndex = 54
        Me.dspBtn.Text = "Set Digital Speed"
        Me.dspBtn.UseVisualStyleBackColor = True
        '
        'polesBtn
        '
        Me.polesBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.polesBtn.Location = New System.Drawing.Point(34, 16)
        Me.polesBtn.Name = "polesBtn"
        Me.polesBtn.Size = New System.Drawing.Size(90, 40)
        Me.polesBtn.TabIndex = 53
        Me.polesBtn.Text = "Set Poles"
        Me.polesBtn.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 165)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 18)
        Me.Label9.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 18)
        Me.Label7.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 15)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "Mode"
        '
        'Direction
        '
        Me.Direction.AutoSize = True
        Me.Direction.BackColor = System.Drawing.Color.Transparent
        Me.Direction.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Direction.Location = New System.Drawing.Point(17, 100)
        Me.Direction.Name = "Direction"
        Me.Direction.Size = New System.Drawing.Size(58, 15)
        Me.Direction.TabIndex = 57
        Me.Direction.Text = "Direction"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(369, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 19)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Motor Parameters"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(307, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 19)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Current Speed:"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.spLabel)
        Me.Panel5.Controls.Add(Me.spTB)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.speedTb)
        Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(299, 32)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(565, 66)
        Me.Panel5.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(503, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 15)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "RPM"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(207, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 15)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "RPM"
        '
        'spLabel
        '
        Me.spLabel.AutoSize = True
        Me.spLabel.BackColor = System.Drawing.Color.Transparent
        Me.spLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spLabel.Location = New System.Drawing.Point(42, 20)
        Me.spLabel.Name = "spLabel"
        Me.spLabel.Size = New System.Drawing.Size(93, 19)
        Me.spLabel.TabIndex = 44
        Me.spLabel.Text = "Set Speed:"
        '
        'spTB
        '
        Me.spTB.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spTB.Location = New System.Drawing.Point(135, 17)
        Me.spTB.Name = "spTB"
        Me.spTB.ReadOnly = True
        Me.spTB.Size = New System.Drawing.Size(71, 24)
        Me.spTB.TabIndex = 43
        Me.spTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(89, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 19)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "Motion Control"
        '
        'strtBtn
        '
        Me.strtBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.strtBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.strtBtn.Location = New System.Drawing.Point(35, 246)
        Me.strtBtn.Name = "strtBtn"
        Me.strtBtn.Size = New System.Drawing.Size(90, 40)
        Me.strtBtn.TabIndex = 0
        Me.strtBtn.Text = "Start Motor"
        Me.strtBtn.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.brakeBtn)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Direction)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.strtBtn)
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Controls.Add(Me.Panel2)
        Me.Panel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(9, 133)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(275, 321)
        Me.Panel6.TabIndex = 45
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 191)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 15)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Setting"
        '
        'brakeBtn
        '
        Me.brakeBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brakeBtn.Location = New System.Drawing.Point(150, 246)
        Me.brakeBtn.Name = "brakeBtn"
        Me.brakeBtn.Size = New System.Drawing.Size(90, 40)
        Me.brakeBtn.TabIndex = 8
        Me.brakeBtn.Text = "Stop"
        Me.brakeBtn.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Brake"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.freewheelRB)
        Me.Panel8.Controls.Add(Me.brakeRB)
        Me.Panel8.Location = New System.Drawing.Point(78, 168)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(176, 38)
        Me.Panel8.TabIndex = 6
        '
        'freewheelRB
        '
        Me.freewheelRB.AutoSize = True
        Me.freewheelRB.BackColor = System.Drawing.Color.Transparent
        Me.freewheelRB.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.freewheelRB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.freewheelRB.Location = New System.Drawing.Point(80, 11)
        Me.freewheelRB.Name = "freewheelRB"
        Me.freewheelRB.Size = New System.Drawing.Size(84, 19)
        Me.freewheelRB.TabIndex = 1
        Me.freewheelRB.TabStop = True
        Me.freewheelRB.Text = "Freewheel"
        Me.freewheelRB.UseVisualStyleBackColor = False
        '
        'brakeRB
        '
        Me.brakeRB.AutoSize = True
        Me.brakeRB.BackColor = System.Drawing.Color.Transparent
        Me.brakeRB.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.brakeRB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brakeRB.Location = New System.Drawing.Point(12, 11)
        Me.brakeRB.Name = "brakeRB"
        Me.brakeRB.Size = New System.Drawing.Size(59, 19)
        Me.brakeRB.TabIndex = 0
        Me.brakeRB.TabStop = True
        Me.brakeRB.Text = "Brake"
        Me.brakeRB.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(874, 24)
        Me.MenuStrip1.TabIndex = 53
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem1, Me.ChooseControllerToolStripMenuItem, Me.DefineAxisToolStripMenuItem, Me.SetToOldVersionToolStripMenuItem, Me.SetToNewVersionToolStripMenuItem})
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.ConnectToolStripMenuItem.Text = "Setup"
        '
        'ConnectToolStripMenuItem1
        '
        Me.ConnectToolStripMenuItem1.Name = "ConnectToolStripMenuItem1"
        Me.ConnectToolStripMenuItem1.Size = New System.Drawing.Size(173, 22)
        Me.ConnectToolStripMenuItem1.Text = "Connect..."
        '
        'ChooseControllerToolStripMenuItem
        '
        Me.ChooseControllerToolStripMenuItem.Name = "ChooseControllerToolStripMenuItem"
        Me.ChooseControllerToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ChooseControllerToolStripMenuItem.Text = "Select Controller..."
        '
        'DefineAxisToolStripMenuItem
        '
        Me.DefineAxisToolStripMenuItem.Name = "DefineAxisToolStripMenuItem"
        Me.DefineAxisToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.DefineAxisToolStripMenuItem.Text = "Define Axis..."
        '
        'SetToOldVersionToolStripMenuItem
        '
        Me.SetToOldVersionToolStripMenuItem.Name = "SetToOldVersionToolStripMenuItem"
        Me.SetToOldVersionToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SetToOldVersionToolStripMenuItem.Text = "Set to Old Version"
        '
        'SetToNewVersionToolStripMenuItem
        '
        Me.SetToNewVersionToolStripMenuItem.Name = "SetToNewVersionToolStripMenuItem"
        Me.SetToNewVersionToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SetToNewVersionToolStripMenuItem.Text = "Set to New Version"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PITuningToolStripMenuItem, Me.ErrorCodesToolStripMenuItem, Me.LanletoautomationcomToolStripMenuItem, Me.MDC100ToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "Help"
        '
        'PITuningToolStripMenuItem
        '
        Me.PITuningToolStripMenuItem.Name = "PITuningToolStripMenuItem"
        Me.PITuningToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.PITuningToolStripMenuItem.Text = "PI Tuning"
        '
        'ErrorCodesToolStripMenuItem
        '
        Me.ErrorCodesToolStripMenuItem.Name = "ErrorCodesToolStripMenuItem"
        Me.ErrorCodesToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ErrorCodesToolStripMenuItem.Text = "Error Codes"
        '
        'LanletoautomationcomToolStripMenuItem
        '
        Me.LanletoautomationcomToolStripMenuItem.Name = "LanletoautomationcomToolStripMenuItem"
        Me.LanletoautomationcomToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.LanletoautomationcomToolStripMenuItem.Text = "www.motorvendor.example"
        '
        'MDC100ToolStripMenuItem
        '
        Me.MDC100ToolStripMenuItem.Name = "MDC100ToolStripMenuItem"
        Me.MDC100ToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.MDC100ToolStripMenuItem.Text = "MDC100-050101USB User Guide"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Silver
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.lblVersion)
        Me.Panel7.Controls.Add(Me.lblController)
        Me.Panel7.Controls.Add(Me.lblStatus)
        Me.Panel7.Location = New System.Drawing.Point(9, 32)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(275, 66)
        Me.Panel7.TabIndex = 60
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Red
        Me.lblVersion.Location = New System.Drawing.Point(190, 37)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(50, 15)
        Me.lblVersion.TabIndex = 63
        Me.lblVersion.Text = "Version"
        '
        'lblController
        '
        Me.lblController.AutoSize = True
        Me.lblController.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblController.ForeColor = System.Drawing.Color.Blue
        Me.lblController.Location = New System.Drawing.Point(20, 12)
        Me.lblController.Name = "lblController"
        Me.lblController.Size = New System.Drawing.Size(124, 15)
        Me.lblController.TabIndex = 62
        Me.lblController.Text = "MDC100-050101USB"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(20, 37)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(89, 15)
        Me.lblStatus.TabIndex = 61
        Me.lblStatus.Text = "Not connected"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'CALRILIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Gray
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(874, 464)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Tai Le", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "CALRILIO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CALRILIO"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ccwRB As System.Windows.Forms.RadioButton
    Friend WithEvents cwRB As System.Windows.Forms.RadioButton
    Friend WithEvents analogRB As System.Windows.Forms.RadioButton
    Friend WithEvents digitalRB As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents digRPMTB As System.Windows.Forms.TextBox
    Friend WithEvents polesTB As System.Windows.Forms.TextBox
    Friend WithEvents lowLimTB As System.Windows.Forms.TextBox
    Friend WithEvents uppLimTB As System.Windows.Forms.TextBox
    Friend WithEvents kpTB As System.Windows.Forms.TextBox
    Friend WithEvents kiTB As System.Windows.Forms.TextBox
    Friend WithEvents gainTB As System.Windows.Forms.TextBox
    Friend WithEvents ivTB As System.Windows.Forms.TextBox
    Friend WithEvents speedTb As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents spLabel As System.Windows.Forms.Label
    Friend WithEvents spTB As System.Windows.Forms.TextBox
    Friend WithEvents errBtn As System.Windows.Forms.Button
    Friend WithEvents readBtn As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents strtBtn As System.Windows.Forms.Button
    Friend WithEvents fRBtn As System.Windows.Forms.Button
    Protected Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents dspBtn As System.Windows.Forms.Button
    Friend WithEvents polesBtn As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AnaLowLimBtn As System.Windows.Forms.Button
    Friend WithEvents AnaUpLimBtn As System.Windows.Forms.Button
    Friend WithEvents ivBtn As System.Windows.Forms.Button
    Friend WithEvents kgBtn As System.Windows.Forms.Button
    Friend WithEvents kiBtn As System.Windows.Forms.Button
    Friend WithEvents kpBtn As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Direction As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents freewheelRB As System.Windows.Forms.RadioButton
    Friend WithEvents brakeRB As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents brakeBtn As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PITuningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorCodesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChooseControllerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanletoautomationcomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MDC100ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lblController As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents DefineAxisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents rampTB As System.Windows.Forms.TextBox
    Friend WithEvents kdpTB As System.Windows.Forms.TextBox
    Friend WithEvents rampBtn As System.Windows.Forms.Button
    Friend WithEvents kdpBtn As System.Windows.Forms.Button
    Friend WithEvents SetToOldVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents SetToNewVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ovGBtn As System.Windows.Forms.Button

End Class
