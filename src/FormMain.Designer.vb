<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBoxTop = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRTS = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDTR = New System.Windows.Forms.CheckBox()
        Me.ButtonGetCom = New System.Windows.Forms.Button()
        Me.CheckBoxRTS1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDTR1 = New System.Windows.Forms.CheckBox()
        Me.LabelS4 = New System.Windows.Forms.Label()
        Me.LabelS3 = New System.Windows.Forms.Label()
        Me.LabelS2 = New System.Windows.Forms.Label()
        Me.LabelS1 = New System.Windows.Forms.Label()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.ButtonLog = New System.Windows.Forms.Button()
        Me.CheckBoxEpoch = New System.Windows.Forms.CheckBox()
        Me.MaskedTextBoxYear = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBoxMonth = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBoxDay = New System.Windows.Forms.MaskedTextBox()
        Me.CheckBoxAct = New System.Windows.Forms.CheckBox()
        Me.CheckBoxShowAdj = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonNow = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxSC = New System.Windows.Forms.ComboBox()
        Me.ComboBoxAP = New System.Windows.Forms.ComboBox()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ComboBoxFlow = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxParity = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxBaud = New System.Windows.Forms.ComboBox()
        Me.LabelBaud = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxBaud1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxFlow1 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxParity1 = New System.Windows.Forms.ComboBox()
        Me.LabelHelp = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RASub = New System.Windows.Forms.RadioButton()
        Me.RAadd = New System.Windows.Forms.RadioButton()
        Me.RAadjust = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DECsub = New System.Windows.Forms.RadioButton()
        Me.DECadd = New System.Windows.Forms.RadioButton()
        Me.DECadjust = New System.Windows.Forms.MaskedTextBox()
        Me.ButtonRestore = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.ButtonResetAdj = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort2
        '
        Me.SerialPort2.PortName = "COM9"
        '
        'ButtonStart
        '
        Me.ButtonStart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStart.Location = New System.Drawing.Point(12, 12)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStart.TabIndex = 0
        Me.ButtonStart.Text = "Start"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'CheckBoxTop
        '
        Me.CheckBoxTop.AutoSize = True
        Me.CheckBoxTop.Location = New System.Drawing.Point(12, 102)
        Me.CheckBoxTop.Name = "CheckBoxTop"
        Me.CheckBoxTop.Size = New System.Drawing.Size(77, 17)
        Me.CheckBoxTop.TabIndex = 10
        Me.CheckBoxTop.Text = "Top Most"
        Me.ToolTip1.SetToolTip(Me.CheckBoxTop, "Check to make window stay top most")
        Me.CheckBoxTop.UseVisualStyleBackColor = True
        '
        'CheckBoxRTS
        '
        Me.CheckBoxRTS.AutoSize = True
        Me.CheckBoxRTS.Location = New System.Drawing.Point(102, 128)
        Me.CheckBoxRTS.Name = "CheckBoxRTS"
        Me.CheckBoxRTS.Size = New System.Drawing.Size(49, 17)
        Me.CheckBoxRTS.TabIndex = 39
        Me.CheckBoxRTS.Text = "RTS"
        Me.ToolTip1.SetToolTip(Me.CheckBoxRTS, "RTS Request To Send")
        Me.CheckBoxRTS.UseVisualStyleBackColor = True
        '
        'CheckBoxDTR
        '
        Me.CheckBoxDTR.AutoSize = True
        Me.CheckBoxDTR.Location = New System.Drawing.Point(6, 128)
        Me.CheckBoxDTR.Name = "CheckBoxDTR"
        Me.CheckBoxDTR.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxDTR.TabIndex = 38
        Me.CheckBoxDTR.Text = "DSR/DTR"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDTR, "Data Set Ready/Data Terminal Ready (DSR/DTR) handshaking")
        Me.CheckBoxDTR.UseVisualStyleBackColor = True
        '
        'ButtonGetCom
        '
        Me.ButtonGetCom.Location = New System.Drawing.Point(12, 41)
        Me.ButtonGetCom.Name = "ButtonGetCom"
        Me.ButtonGetCom.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGetCom.TabIndex = 43
        Me.ButtonGetCom.Text = "List COMs"
        Me.ToolTip1.SetToolTip(Me.ButtonGetCom, "Show only COM ports found on system")
        Me.ButtonGetCom.UseVisualStyleBackColor = True
        '
        'CheckBoxRTS1
        '
        Me.CheckBoxRTS1.AutoSize = True
        Me.CheckBoxRTS1.Location = New System.Drawing.Point(102, 128)
        Me.CheckBoxRTS1.Name = "CheckBoxRTS1"
        Me.CheckBoxRTS1.Size = New System.Drawing.Size(49, 17)
        Me.CheckBoxRTS1.TabIndex = 47
        Me.CheckBoxRTS1.Text = "RTS"
        Me.ToolTip1.SetToolTip(Me.CheckBoxRTS1, "RTS Request To Send")
        Me.CheckBoxRTS1.UseVisualStyleBackColor = True
        '
        'CheckBoxDTR1
        '
        Me.CheckBoxDTR1.AutoSize = True
        Me.CheckBoxDTR1.Location = New System.Drawing.Point(6, 128)
        Me.CheckBoxDTR1.Name = "CheckBoxDTR1"
        Me.CheckBoxDTR1.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxDTR1.TabIndex = 46
        Me.CheckBoxDTR1.Text = "DSR/DTR"
        Me.ToolTip1.SetToolTip(Me.CheckBoxDTR1, "Data Set Ready/Data Terminal Ready (DSR/DTR) handshaking")
        Me.CheckBoxDTR1.UseVisualStyleBackColor = True
        '
        'LabelS4
        '
        Me.LabelS4.AutoSize = True
        Me.LabelS4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelS4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelS4.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelS4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelS4.Location = New System.Drawing.Point(22, 151)
        Me.LabelS4.Name = "LabelS4"
        Me.LabelS4.Padding = New System.Windows.Forms.Padding(0, 0, 50, 0)
        Me.LabelS4.Size = New System.Drawing.Size(52, 12)
        Me.LabelS4.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.LabelS4, "Received data")
        '
        'LabelS3
        '
        Me.LabelS3.AutoSize = True
        Me.LabelS3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelS3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelS3.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelS3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelS3.Location = New System.Drawing.Point(90, 151)
        Me.LabelS3.Name = "LabelS3"
        Me.LabelS3.Padding = New System.Windows.Forms.Padding(0, 0, 50, 0)
        Me.LabelS3.Size = New System.Drawing.Size(52, 12)
        Me.LabelS3.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.LabelS3, "Sent data")
        '
        'LabelS2
        '
        Me.LabelS2.AutoSize = True
        Me.LabelS2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelS2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelS2.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelS2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelS2.Location = New System.Drawing.Point(90, 151)
        Me.LabelS2.Name = "LabelS2"
        Me.LabelS2.Padding = New System.Windows.Forms.Padding(0, 0, 50, 0)
        Me.LabelS2.Size = New System.Drawing.Size(52, 12)
        Me.LabelS2.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.LabelS2, "Sent data")
        '
        'LabelS1
        '
        Me.LabelS1.AutoSize = True
        Me.LabelS1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelS1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelS1.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelS1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelS1.Location = New System.Drawing.Point(22, 151)
        Me.LabelS1.Name = "LabelS1"
        Me.LabelS1.Padding = New System.Windows.Forms.Padding(0, 0, 50, 0)
        Me.LabelS1.Size = New System.Drawing.Size(52, 12)
        Me.LabelS1.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.LabelS1, "Received data")
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(12, 73)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit.TabIndex = 44
        Me.ButtonExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.ButtonExit, "Exit program and prompt to save settings")
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'ButtonLog
        '
        Me.ButtonLog.Location = New System.Drawing.Point(12, 224)
        Me.ButtonLog.Name = "ButtonLog"
        Me.ButtonLog.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLog.TabIndex = 47
        Me.ButtonLog.Text = "Show Last"
        Me.ToolTip1.SetToolTip(Me.ButtonLog, "Show last adjusted" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "RA / DEC sent")
        Me.ButtonLog.UseVisualStyleBackColor = True
        '
        'CheckBoxEpoch
        '
        Me.CheckBoxEpoch.AutoSize = True
        Me.CheckBoxEpoch.Location = New System.Drawing.Point(368, 193)
        Me.CheckBoxEpoch.Name = "CheckBoxEpoch"
        Me.CheckBoxEpoch.Size = New System.Drawing.Size(74, 43)
        Me.CheckBoxEpoch.TabIndex = 50
        Me.CheckBoxEpoch.Text = "J2000 to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Date"
        Me.ToolTip1.SetToolTip(Me.CheckBoxEpoch, "Convert incoming RA/DEC from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "J2000 epoch to the current date epo" & _
        "ch")
        Me.CheckBoxEpoch.UseVisualStyleBackColor = True
        '
        'MaskedTextBoxYear
        '
        Me.MaskedTextBoxYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBoxYear.Location = New System.Drawing.Point(459, 255)
        Me.MaskedTextBoxYear.Mask = "0000"
        Me.MaskedTextBoxYear.Name = "MaskedTextBoxYear"
        Me.MaskedTextBoxYear.Size = New System.Drawing.Size(33, 21)
        Me.MaskedTextBoxYear.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.MaskedTextBoxYear, "Test Year")
        '
        'MaskedTextBoxMonth
        '
        Me.MaskedTextBoxMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBoxMonth.Location = New System.Drawing.Point(498, 255)
        Me.MaskedTextBoxMonth.Mask = "00"
        Me.MaskedTextBoxMonth.Name = "MaskedTextBoxMonth"
        Me.MaskedTextBoxMonth.Size = New System.Drawing.Size(26, 21)
        Me.MaskedTextBoxMonth.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.MaskedTextBoxMonth, "Test Month")
        '
        'MaskedTextBoxDay
        '
        Me.MaskedTextBoxDay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBoxDay.Location = New System.Drawing.Point(530, 255)
        Me.MaskedTextBoxDay.Mask = "00.00"
        Me.MaskedTextBoxDay.Name = "MaskedTextBoxDay"
        Me.MaskedTextBoxDay.Size = New System.Drawing.Size(43, 21)
        Me.MaskedTextBoxDay.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.MaskedTextBoxDay, "Test Day")
        '
        'CheckBoxAct
        '
        Me.CheckBoxAct.AutoSize = True
        Me.CheckBoxAct.Checked = True
        Me.CheckBoxAct.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAct.Location = New System.Drawing.Point(12, 125)
        Me.CheckBoxAct.Name = "CheckBoxAct"
        Me.CheckBoxAct.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxAct.TabIndex = 58
        Me.CheckBoxAct.Text = "Activity"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAct, "Check to monitor serial ports activity")
        Me.CheckBoxAct.UseVisualStyleBackColor = True
        '
        'CheckBoxShowAdj
        '
        Me.CheckBoxShowAdj.AutoSize = True
        Me.CheckBoxShowAdj.Location = New System.Drawing.Point(472, 224)
        Me.CheckBoxShowAdj.Name = "CheckBoxShowAdj"
        Me.CheckBoxShowAdj.Size = New System.Drawing.Size(131, 17)
        Me.CheckBoxShowAdj.TabIndex = 59
        Me.CheckBoxShowAdj.Text = "Show adjustments"
        Me.ToolTip1.SetToolTip(Me.CheckBoxShowAdj, "Check to show J2000 to Current Date" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "RA / DEC adjustments")
        Me.CheckBoxShowAdj.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(632, 253)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 23)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "Test"
        Me.ToolTip1.SetToolTip(Me.Button1, "Test last Sr & Sd RA/DEC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to Test JD date")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ButtonNow
        '
        Me.ButtonNow.Location = New System.Drawing.Point(579, 254)
        Me.ButtonNow.Name = "ButtonNow"
        Me.ButtonNow.Size = New System.Drawing.Size(44, 23)
        Me.ButtonNow.TabIndex = 57
        Me.ButtonNow.Text = "Now"
        Me.ToolTip1.SetToolTip(Me.ButtonNow, "Set Test JD to current day")
        Me.ButtonNow.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(99, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Port"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(99, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Port"
        '
        'ComboBoxSC
        '
        Me.ComboBoxSC.FormattingEnabled = True
        Me.ComboBoxSC.Location = New System.Drawing.Point(6, 20)
        Me.ComboBoxSC.MaxDropDownItems = 12
        Me.ComboBoxSC.Name = "ComboBoxSC"
        Me.ComboBoxSC.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxSC.TabIndex = 3
        '
        'ComboBoxAP
        '
        Me.ComboBoxAP.FormattingEnabled = True
        Me.ComboBoxAP.Location = New System.Drawing.Point(6, 20)
        Me.ComboBoxAP.MaxDropDownItems = 12
        Me.ComboBoxAP.Name = "ComboBoxAP"
        Me.ComboBoxAP.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxAP.TabIndex = 4
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.ForeColor = System.Drawing.Color.Teal
        Me.LabelVersion.Location = New System.Drawing.Point(101, 259)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(33, 13)
        Me.LabelVersion.TabIndex = 5
        Me.LabelVersion.Text = "V0.0"
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'ComboBoxFlow
        '
        Me.ComboBoxFlow.FormattingEnabled = True
        Me.ComboBoxFlow.Location = New System.Drawing.Point(6, 101)
        Me.ComboBoxFlow.MaxDropDownItems = 3
        Me.ComboBoxFlow.Name = "ComboBoxFlow"
        Me.ComboBoxFlow.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxFlow.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(99, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Flow Control"
        '
        'ComboBoxParity
        '
        Me.ComboBoxParity.FormattingEnabled = True
        Me.ComboBoxParity.Location = New System.Drawing.Point(6, 74)
        Me.ComboBoxParity.MaxDropDownItems = 5
        Me.ComboBoxParity.Name = "ComboBoxParity"
        Me.ComboBoxParity.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxParity.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(99, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Parity"
        '
        'ComboBoxBaud
        '
        Me.ComboBoxBaud.FormattingEnabled = True
        Me.ComboBoxBaud.Location = New System.Drawing.Point(6, 47)
        Me.ComboBoxBaud.MaxDropDownItems = 15
        Me.ComboBoxBaud.Name = "ComboBoxBaud"
        Me.ComboBoxBaud.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxBaud.TabIndex = 33
        '
        'LabelBaud
        '
        Me.LabelBaud.AutoSize = True
        Me.LabelBaud.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBaud.Location = New System.Drawing.Point(99, 50)
        Me.LabelBaud.Name = "LabelBaud"
        Me.LabelBaud.Size = New System.Drawing.Size(58, 13)
        Me.LabelBaud.TabIndex = 32
        Me.LabelBaud.Text = "Baud Rate"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelS4)
        Me.GroupBox1.Controls.Add(Me.LabelS3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CheckBoxRTS)
        Me.GroupBox1.Controls.Add(Me.ComboBoxAP)
        Me.GroupBox1.Controls.Add(Me.CheckBoxDTR)
        Me.GroupBox1.Controls.Add(Me.ComboBoxBaud)
        Me.GroupBox1.Controls.Add(Me.LabelBaud)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboBoxFlow)
        Me.GroupBox1.Controls.Add(Me.ComboBoxParity)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(275, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(171, 170)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Output Com Port"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelS2)
        Me.GroupBox2.Controls.Add(Me.CheckBoxRTS1)
        Me.GroupBox2.Controls.Add(Me.LabelS1)
        Me.GroupBox2.Controls.Add(Me.CheckBoxDTR1)
        Me.GroupBox2.Controls.Add(Me.ComboBoxBaud1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ComboBoxFlow1)
        Me.GroupBox2.Controls.Add(Me.ComboBoxParity1)
        Me.GroupBox2.Controls.Add(Me.ComboBoxSC)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Green
        Me.GroupBox2.Location = New System.Drawing.Point(98, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(171, 170)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Input Com Port"
        '
        'ComboBoxBaud1
        '
        Me.ComboBoxBaud1.FormattingEnabled = True
        Me.ComboBoxBaud1.Location = New System.Drawing.Point(6, 47)
        Me.ComboBoxBaud1.MaxDropDownItems = 15
        Me.ComboBoxBaud1.Name = "ComboBoxBaud1"
        Me.ComboBoxBaud1.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxBaud1.TabIndex = 41
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(99, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Baud Rate"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(99, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Parity"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(99, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Flow Control"
        '
        'ComboBoxFlow1
        '
        Me.ComboBoxFlow1.FormattingEnabled = True
        Me.ComboBoxFlow1.Location = New System.Drawing.Point(6, 101)
        Me.ComboBoxFlow1.MaxDropDownItems = 3
        Me.ComboBoxFlow1.Name = "ComboBoxFlow1"
        Me.ComboBoxFlow1.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxFlow1.TabIndex = 45
        '
        'ComboBoxParity1
        '
        Me.ComboBoxParity1.FormattingEnabled = True
        Me.ComboBoxParity1.Location = New System.Drawing.Point(6, 74)
        Me.ComboBoxParity1.MaxDropDownItems = 5
        Me.ComboBoxParity1.Name = "ComboBoxParity1"
        Me.ComboBoxParity1.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxParity1.TabIndex = 43
        '
        'LabelHelp
        '
        Me.LabelHelp.AutoSize = True
        Me.LabelHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelHelp.Location = New System.Drawing.Point(12, 259)
        Me.LabelHelp.Name = "LabelHelp"
        Me.LabelHelp.Size = New System.Drawing.Size(80, 15)
        Me.LabelHelp.TabIndex = 42
        Me.LabelHelp.Text = "Help / About"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RASub)
        Me.GroupBox3.Controls.Add(Me.RAadd)
        Me.GroupBox3.Controls.Add(Me.RAadjust)
        Me.GroupBox3.Location = New System.Drawing.Point(98, 182)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(130, 68)
        Me.GroupBox3.TabIndex = 45
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "RA Adjust"
        '
        'RASub
        '
        Me.RASub.AutoSize = True
        Me.RASub.Location = New System.Drawing.Point(55, 45)
        Me.RASub.Name = "RASub"
        Me.RASub.Size = New System.Drawing.Size(73, 17)
        Me.RASub.TabIndex = 2
        Me.RASub.Text = "Subtract"
        Me.RASub.UseVisualStyleBackColor = True
        '
        'RAadd
        '
        Me.RAadd.AutoSize = True
        Me.RAadd.Checked = True
        Me.RAadd.Location = New System.Drawing.Point(6, 45)
        Me.RAadd.Name = "RAadd"
        Me.RAadd.Size = New System.Drawing.Size(47, 17)
        Me.RAadd.TabIndex = 1
        Me.RAadd.TabStop = True
        Me.RAadd.Text = "Add"
        Me.RAadd.UseVisualStyleBackColor = True
        '
        'RAadjust
        '
        Me.RAadjust.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAadjust.Location = New System.Drawing.Point(6, 18)
        Me.RAadjust.Mask = "00:00:00.0"
        Me.RAadjust.Name = "RAadjust"
        Me.RAadjust.Size = New System.Drawing.Size(115, 26)
        Me.RAadjust.TabIndex = 0
        Me.RAadjust.Text = "0000000"
        Me.RAadjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DECsub)
        Me.GroupBox4.Controls.Add(Me.DECadd)
        Me.GroupBox4.Controls.Add(Me.DECadjust)
        Me.GroupBox4.Location = New System.Drawing.Point(234, 182)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(130, 68)
        Me.GroupBox4.TabIndex = 46
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "DEC Adjust"
        '
        'DECsub
        '
        Me.DECsub.AutoSize = True
        Me.DECsub.Location = New System.Drawing.Point(55, 45)
        Me.DECsub.Name = "DECsub"
        Me.DECsub.Size = New System.Drawing.Size(73, 17)
        Me.DECsub.TabIndex = 4
        Me.DECsub.Text = "Subtract"
        Me.DECsub.UseVisualStyleBackColor = True
        '
        'DECadd
        '
        Me.DECadd.AutoSize = True
        Me.DECadd.Checked = True
        Me.DECadd.Location = New System.Drawing.Point(6, 45)
        Me.DECadd.Name = "DECadd"
        Me.DECadd.Size = New System.Drawing.Size(47, 17)
        Me.DECadd.TabIndex = 3
        Me.DECadd.TabStop = True
        Me.DECadd.Text = "Add"
        Me.DECadd.UseVisualStyleBackColor = True
        '
        'DECadjust
        '
        Me.DECadjust.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DECadjust.Location = New System.Drawing.Point(6, 18)
        Me.DECadjust.Mask = "00:00:00"
        Me.DECadjust.Name = "DECadjust"
        Me.DECadjust.Size = New System.Drawing.Size(118, 27)
        Me.DECadjust.TabIndex = 2
        Me.DECadjust.Text = "000000"
        Me.DECadjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonRestore
        '
        Me.ButtonRestore.Location = New System.Drawing.Point(12, 153)
        Me.ButtonRestore.Name = "ButtonRestore"
        Me.ButtonRestore.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRestore.TabIndex = 48
        Me.ButtonRestore.Text = "Restore"
        Me.ButtonRestore.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(12, 182)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 49
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(452, 14)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(224, 205)
        Me.TextBox1.TabIndex = 52
        '
        'ButtonClear
        '
        Me.ButtonClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClear.Location = New System.Drawing.Point(621, 221)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(55, 23)
        Me.ButtonClear.TabIndex = 53
        Me.ButtonClear.Text = "Clear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'ButtonResetAdj
        '
        Me.ButtonResetAdj.Location = New System.Drawing.Point(177, 253)
        Me.ButtonResetAdj.Name = "ButtonResetAdj"
        Me.ButtonResetAdj.Size = New System.Drawing.Size(108, 23)
        Me.ButtonResetAdj.TabIndex = 60
        Me.ButtonResetAdj.Text = "Zero Adjust"
        Me.ToolTip1.SetToolTip(Me.ButtonResetAdj, "Set RA Adjust & DEC Adjust to 0")
        Me.ButtonResetAdj.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(688, 283)
        Me.Controls.Add(Me.ButtonResetAdj)
        Me.Controls.Add(Me.CheckBoxShowAdj)
        Me.Controls.Add(Me.CheckBoxAct)
        Me.Controls.Add(Me.ButtonNow)
        Me.Controls.Add(Me.MaskedTextBoxDay)
        Me.Controls.Add(Me.MaskedTextBoxMonth)
        Me.Controls.Add(Me.MaskedTextBoxYear)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBoxEpoch)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonRestore)
        Me.Controls.Add(Me.ButtonLog)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.ButtonGetCom)
        Me.Controls.Add(Me.LabelHelp)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBoxTop)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.ButtonStart)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "MainPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.MainPos
        Me.Name = "FormMain"
        Me.Text = "RA-DEC Adjust"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSC As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxAP As System.Windows.Forms.ComboBox
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CheckBoxTop As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRTS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDTR As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxFlow As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxParity As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxBaud As System.Windows.Forms.ComboBox
    Friend WithEvents LabelBaud As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelHelp As System.Windows.Forms.Label
    Friend WithEvents ButtonGetCom As System.Windows.Forms.Button
    Friend WithEvents CheckBoxRTS1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDTR1 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxBaud1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFlow1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxParity1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelS1 As System.Windows.Forms.Label
    Friend WithEvents LabelS2 As System.Windows.Forms.Label
    Friend WithEvents LabelS4 As System.Windows.Forms.Label
    Friend WithEvents LabelS3 As System.Windows.Forms.Label
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RAadjust As System.Windows.Forms.MaskedTextBox
    Friend WithEvents RASub As System.Windows.Forms.RadioButton
    Friend WithEvents RAadd As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DECadjust As System.Windows.Forms.MaskedTextBox
    Friend WithEvents DECsub As System.Windows.Forms.RadioButton
    Friend WithEvents DECadd As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonLog As System.Windows.Forms.Button
    Friend WithEvents ButtonRestore As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents CheckBoxEpoch As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents MaskedTextBoxYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBoxMonth As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBoxDay As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ButtonNow As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAct As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxShowAdj As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonResetAdj As System.Windows.Forms.Button
End Class
