<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnScan = New System.Windows.Forms.Button()
        Me.cmbBaud = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.EndProgram = New System.Windows.Forms.Button()
        Me.VoltageDisplay = New System.Windows.Forms.TextBox()
        Me.AmpereDisplay = New System.Windows.Forms.TextBox()
        Me.Vup = New System.Windows.Forms.Button()
        Me.Vdn = New System.Windows.Forms.Button()
        Me.Vv1 = New System.Windows.Forms.ComboBox()
        Me.Vv2 = New System.Windows.Forms.ComboBox()
        Me.Vv3 = New System.Windows.Forms.ComboBox()
        Me.Vv4 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AmpereRead = New System.Windows.Forms.TextBox()
        Me.VoltageRead = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.M4al = New System.Windows.Forms.Label()
        Me.M3al = New System.Windows.Forms.Label()
        Me.M2al = New System.Windows.Forms.Label()
        Me.M1al = New System.Windows.Forms.Label()
        Me.M4vl = New System.Windows.Forms.Label()
        Me.M3vl = New System.Windows.Forms.Label()
        Me.M2vl = New System.Windows.Forms.Label()
        Me.M1vl = New System.Windows.Forms.Label()
        Me.ma4 = New System.Windows.Forms.Button()
        Me.ma3 = New System.Windows.Forms.Button()
        Me.ma2 = New System.Windows.Forms.Button()
        Me.ma1 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.mv4 = New System.Windows.Forms.Button()
        Me.mv3 = New System.Windows.Forms.Button()
        Me.mv2 = New System.Windows.Forms.Button()
        Me.mv1 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Av4 = New System.Windows.Forms.ComboBox()
        Me.Aup = New System.Windows.Forms.Button()
        Me.Adn = New System.Windows.Forms.Button()
        Me.Av1 = New System.Windows.Forms.ComboBox()
        Me.Av2 = New System.Windows.Forms.ComboBox()
        Me.Av3 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.AutoUpdateCheckBox = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Power = New System.Windows.Forms.Button()
        Me.Bocp = New System.Windows.Forms.Button()
        Me.Balarm = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.VoltChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.AmpsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.S100mA = New System.Windows.Forms.Button()
        Me.S1A = New System.Windows.Forms.Button()
        Me.S5A = New System.Windows.Forms.Button()
        Me.AutoA = New System.Windows.Forms.Button()
        Me.V7V = New System.Windows.Forms.Button()
        Me.S15V = New System.Windows.Forms.Button()
        Me.S30V = New System.Windows.Forms.Button()
        Me.AutoV = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.VoltChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.AmpsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 33)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "COM ports"
        '
        'btnScan
        '
        Me.btnScan.Location = New System.Drawing.Point(235, 28)
        Me.btnScan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(96, 27)
        Me.btnScan.TabIndex = 10
        Me.btnScan.Text = "Scan Ports"
        Me.btnScan.UseVisualStyleBackColor = True
        '
        'cmbBaud
        '
        Me.cmbBaud.FormattingEnabled = True
        Me.cmbBaud.Location = New System.Drawing.Point(430, 30)
        Me.cmbBaud.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbBaud.Name = "cmbBaud"
        Me.cmbBaud.Size = New System.Drawing.Size(116, 24)
        Me.cmbBaud.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(347, 33)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "BAUD rate"
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(554, 28)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(97, 27)
        Me.btnConnect.TabIndex = 7
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'cmbPort
        '
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(111, 30)
        Me.cmbPort.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(116, 24)
        Me.cmbPort.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnConnect)
        Me.GroupBox1.Controls.Add(Me.btnScan)
        Me.GroupBox1.Controls.Add(Me.cmbPort)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbBaud)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(658, 66)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Com Port Management"
        '
        'EndProgram
        '
        Me.EndProgram.Location = New System.Drawing.Point(577, 21)
        Me.EndProgram.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.EndProgram.Name = "EndProgram"
        Me.EndProgram.Size = New System.Drawing.Size(75, 27)
        Me.EndProgram.TabIndex = 13
        Me.EndProgram.Text = "Exit"
        Me.EndProgram.UseVisualStyleBackColor = True
        '
        'VoltageDisplay
        '
        Me.VoltageDisplay.BackColor = System.Drawing.SystemColors.InfoText
        Me.VoltageDisplay.Font = New System.Drawing.Font("Arial Rounded MT Bold", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoltageDisplay.ForeColor = System.Drawing.Color.Lime
        Me.VoltageDisplay.Location = New System.Drawing.Point(6, 21)
        Me.VoltageDisplay.Name = "VoltageDisplay"
        Me.VoltageDisplay.Size = New System.Drawing.Size(321, 100)
        Me.VoltageDisplay.TabIndex = 15
        Me.VoltageDisplay.Text = "00.00 V"
        Me.VoltageDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AmpereDisplay
        '
        Me.AmpereDisplay.BackColor = System.Drawing.SystemColors.InfoText
        Me.AmpereDisplay.Font = New System.Drawing.Font("Arial Rounded MT Bold", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmpereDisplay.ForeColor = System.Drawing.Color.Yellow
        Me.AmpereDisplay.Location = New System.Drawing.Point(330, 21)
        Me.AmpereDisplay.Name = "AmpereDisplay"
        Me.AmpereDisplay.Size = New System.Drawing.Size(321, 100)
        Me.AmpereDisplay.TabIndex = 16
        Me.AmpereDisplay.Text = "0.000 A"
        Me.AmpereDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Vup
        '
        Me.Vup.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Vup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vup.Location = New System.Drawing.Point(6, 127)
        Me.Vup.Name = "Vup"
        Me.Vup.Size = New System.Drawing.Size(59, 27)
        Me.Vup.TabIndex = 18
        Me.Vup.Text = "UP"
        Me.Vup.UseVisualStyleBackColor = False
        '
        'Vdn
        '
        Me.Vdn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Vdn.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vdn.Location = New System.Drawing.Point(71, 127)
        Me.Vdn.Name = "Vdn"
        Me.Vdn.Size = New System.Drawing.Size(59, 27)
        Me.Vdn.TabIndex = 19
        Me.Vdn.Text = "DOWN"
        Me.Vdn.UseVisualStyleBackColor = False
        '
        'Vv1
        '
        Me.Vv1.BackColor = System.Drawing.SystemColors.Window
        Me.Vv1.FormattingEnabled = True
        Me.Vv1.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.Vv1.Location = New System.Drawing.Point(141, 126)
        Me.Vv1.Name = "Vv1"
        Me.Vv1.Size = New System.Drawing.Size(40, 24)
        Me.Vv1.TabIndex = 21
        Me.Vv1.Text = "0"
        '
        'Vv2
        '
        Me.Vv2.FormattingEnabled = True
        Me.Vv2.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.Vv2.Location = New System.Drawing.Point(187, 126)
        Me.Vv2.Name = "Vv2"
        Me.Vv2.Size = New System.Drawing.Size(40, 24)
        Me.Vv2.TabIndex = 22
        Me.Vv2.Text = "0"
        '
        'Vv3
        '
        Me.Vv3.FormattingEnabled = True
        Me.Vv3.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.Vv3.Location = New System.Drawing.Point(238, 126)
        Me.Vv3.Name = "Vv3"
        Me.Vv3.Size = New System.Drawing.Size(40, 24)
        Me.Vv3.TabIndex = 23
        Me.Vv3.Text = "0"
        '
        'Vv4
        '
        Me.Vv4.FormattingEnabled = True
        Me.Vv4.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.Vv4.Location = New System.Drawing.Point(284, 126)
        Me.Vv4.Name = "Vv4"
        Me.Vv4.Size = New System.Drawing.Size(40, 24)
        Me.Vv4.TabIndex = 24
        Me.Vv4.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(222, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 34)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "."
        '
        'AmpereRead
        '
        Me.AmpereRead.BackColor = System.Drawing.SystemColors.InfoText
        Me.AmpereRead.Font = New System.Drawing.Font("Arial Rounded MT Bold", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmpereRead.ForeColor = System.Drawing.Color.Orange
        Me.AmpereRead.Location = New System.Drawing.Point(330, 21)
        Me.AmpereRead.Name = "AmpereRead"
        Me.AmpereRead.Size = New System.Drawing.Size(321, 100)
        Me.AmpereRead.TabIndex = 27
        Me.AmpereRead.Text = "0.000 A"
        Me.AmpereRead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VoltageRead
        '
        Me.VoltageRead.BackColor = System.Drawing.SystemColors.InfoText
        Me.VoltageRead.Font = New System.Drawing.Font("Arial Rounded MT Bold", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoltageRead.ForeColor = System.Drawing.Color.Red
        Me.VoltageRead.Location = New System.Drawing.Point(6, 21)
        Me.VoltageRead.Name = "VoltageRead"
        Me.VoltageRead.Size = New System.Drawing.Size(321, 100)
        Me.VoltageRead.TabIndex = 26
        Me.VoltageRead.Text = "00.00 V"
        Me.VoltageRead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.M4al)
        Me.GroupBox2.Controls.Add(Me.M3al)
        Me.GroupBox2.Controls.Add(Me.M2al)
        Me.GroupBox2.Controls.Add(Me.M1al)
        Me.GroupBox2.Controls.Add(Me.M4vl)
        Me.GroupBox2.Controls.Add(Me.M3vl)
        Me.GroupBox2.Controls.Add(Me.M2vl)
        Me.GroupBox2.Controls.Add(Me.M1vl)
        Me.GroupBox2.Controls.Add(Me.ma4)
        Me.GroupBox2.Controls.Add(Me.ma3)
        Me.GroupBox2.Controls.Add(Me.ma2)
        Me.GroupBox2.Controls.Add(Me.ma1)
        Me.GroupBox2.Controls.Add(Me.Button21)
        Me.GroupBox2.Controls.Add(Me.mv4)
        Me.GroupBox2.Controls.Add(Me.mv3)
        Me.GroupBox2.Controls.Add(Me.mv2)
        Me.GroupBox2.Controls.Add(Me.mv1)
        Me.GroupBox2.Controls.Add(Me.Button16)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Button8)
        Me.GroupBox2.Controls.Add(Me.Button9)
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Controls.Add(Me.Button11)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Av4)
        Me.GroupBox2.Controls.Add(Me.Aup)
        Me.GroupBox2.Controls.Add(Me.Adn)
        Me.GroupBox2.Controls.Add(Me.Av1)
        Me.GroupBox2.Controls.Add(Me.Av2)
        Me.GroupBox2.Controls.Add(Me.Av3)
        Me.GroupBox2.Controls.Add(Me.AmpereDisplay)
        Me.GroupBox2.Controls.Add(Me.VoltageDisplay)
        Me.GroupBox2.Controls.Add(Me.Vv4)
        Me.GroupBox2.Controls.Add(Me.Vup)
        Me.GroupBox2.Controls.Add(Me.Vdn)
        Me.GroupBox2.Controls.Add(Me.Vv1)
        Me.GroupBox2.Controls.Add(Me.Vv2)
        Me.GroupBox2.Controls.Add(Me.Vv3)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 85)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(658, 257)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SET Values"
        '
        'M4al
        '
        Me.M4al.AutoSize = True
        Me.M4al.BackColor = System.Drawing.Color.White
        Me.M4al.Location = New System.Drawing.Point(594, 223)
        Me.M4al.Name = "M4al"
        Me.M4al.Size = New System.Drawing.Size(49, 17)
        Me.M4al.TabIndex = 60
        Me.M4al.Text = "00.00"
        Me.M4al.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M3al
        '
        Me.M3al.AutoSize = True
        Me.M3al.BackColor = System.Drawing.Color.White
        Me.M3al.Location = New System.Drawing.Point(529, 223)
        Me.M3al.Name = "M3al"
        Me.M3al.Size = New System.Drawing.Size(49, 17)
        Me.M3al.TabIndex = 59
        Me.M3al.Text = "00.00"
        Me.M3al.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M2al
        '
        Me.M2al.AutoSize = True
        Me.M2al.BackColor = System.Drawing.Color.White
        Me.M2al.Location = New System.Drawing.Point(464, 223)
        Me.M2al.Name = "M2al"
        Me.M2al.Size = New System.Drawing.Size(49, 17)
        Me.M2al.TabIndex = 58
        Me.M2al.Text = "00.00"
        Me.M2al.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M1al
        '
        Me.M1al.AutoSize = True
        Me.M1al.BackColor = System.Drawing.Color.White
        Me.M1al.Location = New System.Drawing.Point(399, 223)
        Me.M1al.Name = "M1al"
        Me.M1al.Size = New System.Drawing.Size(49, 17)
        Me.M1al.TabIndex = 57
        Me.M1al.Text = "00.00"
        Me.M1al.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M4vl
        '
        Me.M4vl.AutoSize = True
        Me.M4vl.BackColor = System.Drawing.Color.White
        Me.M4vl.Location = New System.Drawing.Point(270, 223)
        Me.M4vl.Name = "M4vl"
        Me.M4vl.Size = New System.Drawing.Size(49, 17)
        Me.M4vl.TabIndex = 56
        Me.M4vl.Text = "00.00"
        Me.M4vl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M3vl
        '
        Me.M3vl.AutoSize = True
        Me.M3vl.BackColor = System.Drawing.Color.White
        Me.M3vl.Location = New System.Drawing.Point(205, 223)
        Me.M3vl.Name = "M3vl"
        Me.M3vl.Size = New System.Drawing.Size(49, 17)
        Me.M3vl.TabIndex = 55
        Me.M3vl.Text = "00.00"
        Me.M3vl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M2vl
        '
        Me.M2vl.AutoSize = True
        Me.M2vl.BackColor = System.Drawing.Color.White
        Me.M2vl.Location = New System.Drawing.Point(140, 223)
        Me.M2vl.Name = "M2vl"
        Me.M2vl.Size = New System.Drawing.Size(49, 17)
        Me.M2vl.TabIndex = 54
        Me.M2vl.Text = "00.00"
        Me.M2vl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M1vl
        '
        Me.M1vl.AutoSize = True
        Me.M1vl.BackColor = System.Drawing.Color.White
        Me.M1vl.Location = New System.Drawing.Point(75, 223)
        Me.M1vl.Name = "M1vl"
        Me.M1vl.Size = New System.Drawing.Size(49, 17)
        Me.M1vl.TabIndex = 53
        Me.M1vl.Text = "00.00"
        Me.M1vl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ma4
        '
        Me.ma4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ma4.Location = New System.Drawing.Point(589, 193)
        Me.ma4.Name = "ma4"
        Me.ma4.Size = New System.Drawing.Size(59, 27)
        Me.ma4.TabIndex = 52
        Me.ma4.Text = "M4"
        Me.ma4.UseVisualStyleBackColor = False
        '
        'ma3
        '
        Me.ma3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ma3.Location = New System.Drawing.Point(524, 193)
        Me.ma3.Name = "ma3"
        Me.ma3.Size = New System.Drawing.Size(59, 27)
        Me.ma3.TabIndex = 51
        Me.ma3.Text = "M3"
        Me.ma3.UseVisualStyleBackColor = False
        '
        'ma2
        '
        Me.ma2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ma2.Location = New System.Drawing.Point(459, 193)
        Me.ma2.Name = "ma2"
        Me.ma2.Size = New System.Drawing.Size(59, 27)
        Me.ma2.TabIndex = 50
        Me.ma2.Text = "M2"
        Me.ma2.UseVisualStyleBackColor = False
        '
        'ma1
        '
        Me.ma1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ma1.Location = New System.Drawing.Point(394, 193)
        Me.ma1.Name = "ma1"
        Me.ma1.Size = New System.Drawing.Size(59, 27)
        Me.ma1.TabIndex = 49
        Me.ma1.Text = "M1"
        Me.ma1.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Black
        Me.Button21.ForeColor = System.Drawing.Color.White
        Me.Button21.Location = New System.Drawing.Point(331, 193)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(59, 27)
        Me.Button21.TabIndex = 48
        Me.Button21.Text = "SET"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'mv4
        '
        Me.mv4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.mv4.Location = New System.Drawing.Point(266, 193)
        Me.mv4.Name = "mv4"
        Me.mv4.Size = New System.Drawing.Size(59, 27)
        Me.mv4.TabIndex = 47
        Me.mv4.Text = "M4"
        Me.mv4.UseVisualStyleBackColor = False
        '
        'mv3
        '
        Me.mv3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.mv3.Location = New System.Drawing.Point(201, 193)
        Me.mv3.Name = "mv3"
        Me.mv3.Size = New System.Drawing.Size(59, 27)
        Me.mv3.TabIndex = 46
        Me.mv3.Text = "M3"
        Me.mv3.UseVisualStyleBackColor = False
        '
        'mv2
        '
        Me.mv2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.mv2.Location = New System.Drawing.Point(136, 193)
        Me.mv2.Name = "mv2"
        Me.mv2.Size = New System.Drawing.Size(59, 27)
        Me.mv2.TabIndex = 45
        Me.mv2.Text = "M2"
        Me.mv2.UseVisualStyleBackColor = False
        '
        'mv1
        '
        Me.mv1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.mv1.Location = New System.Drawing.Point(71, 193)
        Me.mv1.Name = "mv1"
        Me.mv1.Size = New System.Drawing.Size(59, 27)
        Me.mv1.TabIndex = 44
        Me.mv1.Text = "M1"
        Me.mv1.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Black
        Me.Button16.ForeColor = System.Drawing.Color.White
        Me.Button16.Location = New System.Drawing.Point(6, 193)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(59, 27)
        Me.Button16.TabIndex = 43
        Me.Button16.Text = "SET"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button7.Location = New System.Drawing.Point(589, 160)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(59, 27)
        Me.Button7.TabIndex = 42
        Me.Button7.Text = "1A"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button8.Location = New System.Drawing.Point(524, 160)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(59, 27)
        Me.Button8.TabIndex = 41
        Me.Button8.Text = "0.5A"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button9.Location = New System.Drawing.Point(459, 160)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(59, 27)
        Me.Button9.TabIndex = 40
        Me.Button9.Text = "0.25A"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button10.Location = New System.Drawing.Point(394, 160)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(59, 27)
        Me.Button10.TabIndex = 39
        Me.Button10.Text = "0.1A"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button11.Location = New System.Drawing.Point(331, 160)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(59, 27)
        Me.Button11.TabIndex = 38
        Me.Button11.Text = "50mA"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button6.Location = New System.Drawing.Point(266, 160)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(59, 27)
        Me.Button6.TabIndex = 37
        Me.Button6.Text = "15V"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button5.Location = New System.Drawing.Point(201, 160)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(59, 27)
        Me.Button5.TabIndex = 36
        Me.Button5.Text = "12V"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(136, 160)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(59, 27)
        Me.Button4.TabIndex = 35
        Me.Button4.Text = "9V"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(71, 160)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(59, 27)
        Me.Button3.TabIndex = 34
        Me.Button3.Text = "5V"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(6, 160)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 27)
        Me.Button2.TabIndex = 33
        Me.Button2.Text = "3.3V"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Av4
        '
        Me.Av4.FormattingEnabled = True
        Me.Av4.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.Av4.Location = New System.Drawing.Point(608, 125)
        Me.Av4.Name = "Av4"
        Me.Av4.Size = New System.Drawing.Size(40, 24)
        Me.Av4.TabIndex = 31
        Me.Av4.Text = "0"
        '
        'Aup
        '
        Me.Aup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Aup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aup.Location = New System.Drawing.Point(330, 127)
        Me.Aup.Name = "Aup"
        Me.Aup.Size = New System.Drawing.Size(59, 27)
        Me.Aup.TabIndex = 26
        Me.Aup.Text = "UP"
        Me.Aup.UseVisualStyleBackColor = False
        '
        'Adn
        '
        Me.Adn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Adn.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Adn.Location = New System.Drawing.Point(395, 128)
        Me.Adn.Name = "Adn"
        Me.Adn.Size = New System.Drawing.Size(59, 27)
        Me.Adn.TabIndex = 27
        Me.Adn.Text = "DOWN"
        Me.Adn.UseVisualStyleBackColor = False
        '
        'Av1
        '
        Me.Av1.BackColor = System.Drawing.SystemColors.Window
        Me.Av1.FormattingEnabled = True
        Me.Av1.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.Av1.Location = New System.Drawing.Point(465, 125)
        Me.Av1.Name = "Av1"
        Me.Av1.Size = New System.Drawing.Size(40, 24)
        Me.Av1.TabIndex = 28
        Me.Av1.Text = "0"
        '
        'Av2
        '
        Me.Av2.FormattingEnabled = True
        Me.Av2.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.Av2.Location = New System.Drawing.Point(516, 125)
        Me.Av2.Name = "Av2"
        Me.Av2.Size = New System.Drawing.Size(40, 24)
        Me.Av2.TabIndex = 29
        Me.Av2.Text = "0"
        '
        'Av3
        '
        Me.Av3.FormattingEnabled = True
        Me.Av3.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.Av3.Location = New System.Drawing.Point(562, 125)
        Me.Av3.Name = "Av3"
        Me.Av3.Size = New System.Drawing.Size(40, 24)
        Me.Av3.TabIndex = 30
        Me.Av3.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(501, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 34)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VoltageRead)
        Me.GroupBox3.Controls.Add(Me.AmpereRead)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 348)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(658, 129)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "READ Values"
        '
        'AutoUpdateCheckBox
        '
        Me.AutoUpdateCheckBox.AutoSize = True
        Me.AutoUpdateCheckBox.Location = New System.Drawing.Point(6, 25)
        Me.AutoUpdateCheckBox.Name = "AutoUpdateCheckBox"
        Me.AutoUpdateCheckBox.Size = New System.Drawing.Size(109, 21)
        Me.AutoUpdateCheckBox.TabIndex = 30
        Me.AutoUpdateCheckBox.Text = "Auto Update"
        Me.AutoUpdateCheckBox.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(129, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 27)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Update"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Power
        '
        Me.Power.BackColor = System.Drawing.Color.White
        Me.Power.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Power.ForeColor = System.Drawing.Color.Red
        Me.Power.Location = New System.Drawing.Point(455, 21)
        Me.Power.Name = "Power"
        Me.Power.Size = New System.Drawing.Size(116, 27)
        Me.Power.TabIndex = 32
        Me.Power.Text = "POWER ON"
        Me.Power.UseVisualStyleBackColor = False
        '
        'Bocp
        '
        Me.Bocp.BackColor = System.Drawing.Color.Black
        Me.Bocp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bocp.ForeColor = System.Drawing.Color.Chartreuse
        Me.Bocp.Location = New System.Drawing.Point(379, 21)
        Me.Bocp.Name = "Bocp"
        Me.Bocp.Size = New System.Drawing.Size(70, 27)
        Me.Bocp.TabIndex = 36
        Me.Bocp.Text = "OCP"
        Me.Bocp.UseVisualStyleBackColor = False
        '
        'Balarm
        '
        Me.Balarm.BackColor = System.Drawing.Color.Black
        Me.Balarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Balarm.ForeColor = System.Drawing.Color.Chartreuse
        Me.Balarm.Location = New System.Drawing.Point(303, 21)
        Me.Balarm.Name = "Balarm"
        Me.Balarm.Size = New System.Drawing.Size(70, 27)
        Me.Balarm.TabIndex = 35
        Me.Balarm.Text = "Alarm"
        Me.Balarm.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.EndProgram)
        Me.GroupBox4.Controls.Add(Me.AutoUpdateCheckBox)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.Balarm)
        Me.GroupBox4.Controls.Add(Me.Bocp)
        Me.GroupBox4.Controls.Add(Me.Power)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 483)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(658, 57)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Control"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(120, 543)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(444, 17)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "v1.0b (c) 2014 Jane Doe - www.jdoe.example/arduino"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 543)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 17)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Label6"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.VoltChart)
        Me.GroupBox5.Location = New System.Drawing.Point(687, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(540, 230)
        Me.GroupBox5.TabIndex = 40
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Voltage Graph"
        '
        'VoltChart
        '
        Me.VoltChart.BackColor = System.Drawing.Color.Black
        ChartArea1.AxisX.LabelStyle.Enabled = False
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea1.BackColor = System.Drawing.Color.DimGray
        ChartArea1.BorderColor = System.Drawing.Color.White
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 90.0!
        ChartArea1.InnerPlotPosition.Width = 90.0!
        ChartArea1.InnerPlotPosition.X = 10.0!
        ChartArea1.InnerPlotPosition.Y = 5.0!
        ChartArea1.Name = "ChartArea1"
        Me.VoltChart.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.VoltChart.Legends.Add(Legend1)
        Me.VoltChart.Location = New System.Drawing.Point(13, 22)
        Me.VoltChart.Name = "VoltChart"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Chartreuse
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.VoltChart.Series.Add(Series1)
        Me.VoltChart.Size = New System.Drawing.Size(515, 200)
        Me.VoltChart.TabIndex = 0
        Me.VoltChart.Text = "Chart1"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.AmpsChart)
        Me.GroupBox6.Location = New System.Drawing.Point(687, 245)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(540, 230)
        Me.GroupBox6.TabIndex = 41
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ampere Graph"
        '
        'AmpsChart
        '
        Me.AmpsChart.BackColor = System.Drawing.Color.Black
        ChartArea2.AxisX.LabelStyle.Enabled = False
        ChartArea2.AxisX.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.LightGray
        ChartArea2.AxisY.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisY.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea2.BackColor = System.Drawing.Color.DimGray
        ChartArea2.BorderColor = System.Drawing.Color.White
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 90.0!
        ChartArea2.InnerPlotPosition.Width = 90.0!
        ChartArea2.InnerPlotPosition.X = 10.0!
        ChartArea2.InnerPlotPosition.Y = 5.0!
        ChartArea2.Name = "ChartArea1"
        Me.AmpsChart.ChartAreas.Add(ChartArea2)
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.AmpsChart.Legends.Add(Legend2)
        Me.AmpsChart.Location = New System.Drawing.Point(13, 21)
        Me.AmpsChart.Name = "AmpsChart"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Chartreuse
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.AmpsChart.Series.Add(Series2)
        Me.AmpsChart.Size = New System.Drawing.Size(515, 200)
        Me.AmpsChart.TabIndex = 1
        Me.AmpsChart.Text = "Chart1"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.S100mA)
        Me.GroupBox7.Controls.Add(Me.S1A)
        Me.GroupBox7.Controls.Add(Me.S5A)
        Me.GroupBox7.Controls.Add(Me.AutoA)
        Me.GroupBox7.Controls.Add(Me.V7V)
        Me.GroupBox7.Controls.Add(Me.S15V)
        Me.GroupBox7.Controls.Add(Me.S30V)
        Me.GroupBox7.Controls.Add(Me.AutoV)
        Me.GroupBox7.Location = New System.Drawing.Point(687, 484)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(540, 56)
        Me.GroupBox7.TabIndex = 42
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Y-Axis Scaling"
        '
        'S100mA
        '
        Me.S100mA.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.S100mA.Location = New System.Drawing.Point(468, 22)
        Me.S100mA.Name = "S100mA"
        Me.S100mA.Size = New System.Drawing.Size(60, 27)
        Me.S100mA.TabIndex = 7
        Me.S100mA.Text = "0.1A"
        Me.S100mA.UseVisualStyleBackColor = False
        '
        'S1A
        '
        Me.S1A.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.S1A.Location = New System.Drawing.Point(402, 22)
        Me.S1A.Name = "S1A"
        Me.S1A.Size = New System.Drawing.Size(60, 27)
        Me.S1A.TabIndex = 6
        Me.S1A.Text = "1 A"
        Me.S1A.UseVisualStyleBackColor = False
        '
        'S5A
        '
        Me.S5A.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.S5A.Location = New System.Drawing.Point(336, 22)
        Me.S5A.Name = "S5A"
        Me.S5A.Size = New System.Drawing.Size(60, 27)
        Me.S5A.TabIndex = 5
        Me.S5A.Text = "5 A"
        Me.S5A.UseVisualStyleBackColor = False
        '
        'AutoA
        '
        Me.AutoA.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AutoA.Location = New System.Drawing.Point(270, 22)
        Me.AutoA.Name = "AutoA"
        Me.AutoA.Size = New System.Drawing.Size(60, 27)
        Me.AutoA.TabIndex = 4
        Me.AutoA.Text = "Auto A"
        Me.AutoA.UseVisualStyleBackColor = False
        '
        'V7V
        '
        Me.V7V.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.V7V.Location = New System.Drawing.Point(204, 22)
        Me.V7V.Name = "V7V"
        Me.V7V.Size = New System.Drawing.Size(60, 27)
        Me.V7V.TabIndex = 3
        Me.V7V.Text = "7.5 V"
        Me.V7V.UseVisualStyleBackColor = False
        '
        'S15V
        '
        Me.S15V.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.S15V.Location = New System.Drawing.Point(138, 22)
        Me.S15V.Name = "S15V"
        Me.S15V.Size = New System.Drawing.Size(60, 27)
        Me.S15V.TabIndex = 2
        Me.S15V.Text = "15 V"
        Me.S15V.UseVisualStyleBackColor = False
        '
        'S30V
        '
        Me.S30V.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.S30V.Location = New System.Drawing.Point(72, 22)
        Me.S30V.Name = "S30V"
        Me.S30V.Size = New System.Drawing.Size(60, 27)
        Me.S30V.TabIndex = 1
        Me.S30V.Text = "30 V"
        Me.S30V.UseVisualStyleBackColor = False
        '
        'AutoV
        '
        Me.AutoV.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AutoV.Location = New System.Drawing.Point(6, 22)
        Me.AutoV.Name = "AutoV"
        Me.AutoV.Size = New System.Drawing.Size(60, 27)
        Me.AutoV.TabIndex = 0
        Me.AutoV.Text = "Auto V"
        Me.AutoV.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1239, 566)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Form1"
        Me.Text = "PPS3005S Control"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.VoltChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.AmpsChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents cmbBaud As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents cmbPort As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents EndProgram As System.Windows.Forms.Button
    Friend WithEvents VoltageDisplay As System.Windows.Forms.TextBox
    Friend WithEvents AmpereDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Vup As System.Windows.Forms.Button
    Friend WithEvents Vdn As System.Windows.Forms.Button
    Friend WithEvents Vv1 As System.Windows.Forms.ComboBox
    Friend WithEvents Vv2 As System.Windows.Forms.ComboBox
    Friend WithEvents Vv3 As System.Windows.Forms.ComboBox
    Friend WithEvents Vv4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AmpereRead As System.Windows.Forms.TextBox
    Friend WithEvents VoltageRead As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Av4 As System.Windows.Forms.ComboBox
    Friend WithEvents Aup As System.Windows.Forms.Button
    Friend WithEvents Adn As System.Windows.Forms.Button
    Friend WithEvents Av1 As System.Windows.Forms.ComboBox
    Friend WithEvents Av2 As System.Windows.Forms.ComboBox
    Friend WithEvents Av3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mv4 As System.Windows.Forms.Button
    Friend WithEvents mv3 As System.Windows.Forms.Button
    Friend WithEvents mv2 As System.Windows.Forms.Button
    Friend WithEvents mv1 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ma4 As System.Windows.Forms.Button
    Friend WithEvents ma3 As System.Windows.Forms.Button
    Friend WithEvents ma2 As System.Windows.Forms.Button
    Friend WithEvents ma1 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents AutoUpdateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Power As System.Windows.Forms.Button
    Friend WithEvents Bocp As System.Windows.Forms.Button
    Friend WithEvents Balarm As System.Windows.Forms.Button
    Friend WithEvents M4al As System.Windows.Forms.Label
    Friend WithEvents M3al As System.Windows.Forms.Label
    Friend WithEvents M2al As System.Windows.Forms.Label
    Friend WithEvents M1al As System.Windows.Forms.Label
    Friend WithEvents M4vl As System.Windows.Forms.Label
    Friend WithEvents M3vl As System.Windows.Forms.Label
    Friend WithEvents M2vl As System.Windows.Forms.Label
    Friend WithEvents M1vl As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents VoltChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents AmpsChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents S100mA As System.Windows.Forms.Button
    Friend WithEvents S1A As System.Windows.Forms.Button
    Friend WithEvents S5A As System.Windows.Forms.Button
    Friend WithEvents AutoA As System.Windows.Forms.Button
    Friend WithEvents V7V As System.Windows.Forms.Button
    Friend WithEvents S15V As System.Windows.Forms.Button
    Friend WithEvents S30V As System.Windows.Forms.Button
    Friend WithEvents AutoV As System.Windows.Forms.Button

End Class
