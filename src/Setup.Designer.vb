<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Setup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setup))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Ch1 = New System.Windows.Forms.ComboBox()
        Me.Calib1 = New System.Windows.Forms.CheckBox()
        Me.Calib2 = New System.Windows.Forms.CheckBox()
        Me.Ch2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Calib3 = New System.Windows.Forms.CheckBox()
        Me.Ch3 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Endo1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Endo3 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Endo4 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Calib4 = New System.Windows.Forms.CheckBox()
        Me.Ch4 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ChLabel1 = New System.Windows.Forms.TextBox()
        Me.ChLabel2 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Endo2 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ChLabel3 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ChLabel4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DCCOM = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.MULTCOM = New System.Windows.Forms.NumericUpDown()
        Me.Done = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.CheckTRIT = New System.Windows.Forms.CheckBox()
        Me.GroupTrit = New System.Windows.Forms.GroupBox()
        Me.BtnConnect = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbBaud = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.UseChn1 = New System.Windows.Forms.CheckBox()
        Me.UseChn2 = New System.Windows.Forms.CheckBox()
        Me.UseChn3 = New System.Windows.Forms.CheckBox()
        Me.UseChn4 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.COMMS2 = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.COMMS1 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.COM1 = New System.Windows.Forms.ComboBox()
        Me.COM2 = New System.Windows.Forms.ComboBox()
        Me.COM3 = New System.Windows.Forms.ComboBox()
        Me.COM4 = New System.Windows.Forms.ComboBox()
        CType(Me.DCCOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MULTCOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupTrit.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.COMMS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.COMMS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Channel 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(115, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "COM"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(229, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Channel"
        '
        'Ch1
        '
        Me.Ch1.FormattingEnabled = True
        Me.Ch1.Items.AddRange(New Object() {"Ch1", "Ch2"})
        Me.Ch1.Location = New System.Drawing.Point(292, 74)
        Me.Ch1.Name = "Ch1"
        Me.Ch1.Size = New System.Drawing.Size(53, 21)
        Me.Ch1.TabIndex = 4
        Me.Ch1.Text = "Ch1"
        '
        'Calib1
        '
        Me.Calib1.AutoSize = True
        Me.Calib1.BackColor = System.Drawing.Color.Silver
        Me.Calib1.Checked = True
        Me.Calib1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Calib1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calib1.Location = New System.Drawing.Point(232, 108)
        Me.Calib1.Name = "Calib1"
        Me.Calib1.Size = New System.Drawing.Size(88, 20)
        Me.Calib1.TabIndex = 5
        Me.Calib1.Text = "Use Calib."
        Me.Calib1.UseVisualStyleBackColor = False
        '
        'Calib2
        '
        Me.Calib2.AutoSize = True
        Me.Calib2.BackColor = System.Drawing.Color.Silver
        Me.Calib2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calib2.Location = New System.Drawing.Point(231, 191)
        Me.Calib2.Name = "Calib2"
        Me.Calib2.Size = New System.Drawing.Size(88, 20)
        Me.Calib2.TabIndex = 12
        Me.Calib2.Text = "Use Calib."
        Me.Calib2.UseVisualStyleBackColor = False
        '
        'Ch2
        '
        Me.Ch2.FormattingEnabled = True
        Me.Ch2.Items.AddRange(New Object() {"Ch1", "Ch2"})
        Me.Ch2.Location = New System.Drawing.Point(292, 157)
        Me.Ch2.Name = "Ch2"
        Me.Ch2.Size = New System.Drawing.Size(53, 21)
        Me.Ch2.TabIndex = 11
        Me.Ch2.Text = "Ch1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(229, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Channel"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(115, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "COM"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 20)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Channel 2"
        '
        'Calib3
        '
        Me.Calib3.AutoSize = True
        Me.Calib3.BackColor = System.Drawing.Color.Silver
        Me.Calib3.Checked = True
        Me.Calib3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Calib3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calib3.Location = New System.Drawing.Point(231, 266)
        Me.Calib3.Name = "Calib3"
        Me.Calib3.Size = New System.Drawing.Size(88, 20)
        Me.Calib3.TabIndex = 19
        Me.Calib3.Text = "Use Calib."
        Me.Calib3.UseVisualStyleBackColor = False
        '
        'Ch3
        '
        Me.Ch3.FormattingEnabled = True
        Me.Ch3.Items.AddRange(New Object() {"Ch1", "Ch2"})
        Me.Ch3.Location = New System.Drawing.Point(292, 234)
        Me.Ch3.Name = "Ch3"
        Me.Ch3.Size = New System.Drawing.Size(53, 21)
        Me.Ch3.TabIndex = 18
        Me.Ch3.Text = "Ch2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Silver
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(229, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Channel"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(115, 236)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "COM"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Silver
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 233)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 20)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Channel 3"
        '
        'Endo1
        '
        Me.Endo1.FormattingEnabled = True
        Me.Endo1.Items.AddRange(New Object() {"YES", "NO"})
        Me.Endo1.Location = New System.Drawing.Point(510, 106)
        Me.Endo1.Name = "Endo1"
        Me.Endo1.Size = New System.Drawing.Size(53, 21)
        Me.Endo1.TabIndex = 22
        Me.Endo1.Text = "YES"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Silver
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(392, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Endothermic corr."
        '
        'Endo3
        '
        Me.Endo3.FormattingEnabled = True
        Me.Endo3.Items.AddRange(New Object() {"YES", "NO"})
        Me.Endo3.Location = New System.Drawing.Point(510, 265)
        Me.Endo3.Name = "Endo3"
        Me.Endo3.Size = New System.Drawing.Size(53, 21)
        Me.Endo3.TabIndex = 24
        Me.Endo3.Text = "YES"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Silver
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(392, 268)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Endothermic corr."
        '
        'Endo4
        '
        Me.Endo4.FormattingEnabled = True
        Me.Endo4.Items.AddRange(New Object() {"YES", "NO"})
        Me.Endo4.Location = New System.Drawing.Point(510, 342)
        Me.Endo4.Name = "Endo4"
        Me.Endo4.Size = New System.Drawing.Size(53, 21)
        Me.Endo4.TabIndex = 35
        Me.Endo4.Text = "YES"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Silver
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(392, 345)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(111, 16)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Endothermic corr."
        '
        'Calib4
        '
        Me.Calib4.AutoSize = True
        Me.Calib4.BackColor = System.Drawing.Color.Silver
        Me.Calib4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calib4.Location = New System.Drawing.Point(231, 342)
        Me.Calib4.Name = "Calib4"
        Me.Calib4.Size = New System.Drawing.Size(88, 20)
        Me.Calib4.TabIndex = 32
        Me.Calib4.Text = "Use Calib."
        Me.Calib4.UseVisualStyleBackColor = False
        '
        'Ch4
        '
        Me.Ch4.FormattingEnabled = True
        Me.Ch4.Items.AddRange(New Object() {"Ch1", "Ch2"})
        Me.Ch4.Location = New System.Drawing.Point(292, 313)
        Me.Ch4.Name = "Ch4"
        Me.Ch4.Size = New System.Drawing.Size(53, 21)
        Me.Ch4.TabIndex = 31
        Me.Ch4.Text = "Ch2"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Silver
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(229, 315)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 16)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Channel"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Silver
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(115, 315)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 16)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "COM"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Silver
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 312)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 20)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Channel 4"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Silver
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(376, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 16)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Panel Label"
        '
        'ChLabel1
        '
        Me.ChLabel1.Location = New System.Drawing.Point(463, 73)
        Me.ChLabel1.Name = "ChLabel1"
        Me.ChLabel1.Size = New System.Drawing.Size(100, 20)
        Me.ChLabel1.TabIndex = 37
        Me.ChLabel1.Text = "Text 1"
        '
        'ChLabel2
        '
        Me.ChLabel2.Location = New System.Drawing.Point(463, 156)
        Me.ChLabel2.Name = "ChLabel2"
        Me.ChLabel2.Size = New System.Drawing.Size(100, 20)
        Me.ChLabel2.TabIndex = 41
        Me.ChLabel2.Text = "Text 2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Silver
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(376, 159)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 16)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "Panel Label"
        '
        'Endo2
        '
        Me.Endo2.FormattingEnabled = True
        Me.Endo2.Items.AddRange(New Object() {"YES", "NO"})
        Me.Endo2.Location = New System.Drawing.Point(510, 190)
        Me.Endo2.Name = "Endo2"
        Me.Endo2.Size = New System.Drawing.Size(53, 21)
        Me.Endo2.TabIndex = 39
        Me.Endo2.Text = "YES"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Silver
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(392, 193)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(111, 16)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "Endothermic corr."
        '
        'ChLabel3
        '
        Me.ChLabel3.Location = New System.Drawing.Point(463, 233)
        Me.ChLabel3.Name = "ChLabel3"
        Me.ChLabel3.Size = New System.Drawing.Size(100, 20)
        Me.ChLabel3.TabIndex = 43
        Me.ChLabel3.Text = "Text 3"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Silver
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(376, 236)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 16)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Panel Label"
        '
        'ChLabel4
        '
        Me.ChLabel4.Location = New System.Drawing.Point(463, 311)
        Me.ChLabel4.Name = "ChLabel4"
        Me.ChLabel4.Size = New System.Drawing.Size(100, 20)
        Me.ChLabel4.TabIndex = 45
        Me.ChLabel4.Text = "Text 4"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Silver
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(376, 314)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 16)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Panel Label"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(7, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 20)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "Electric Calibration"
        '
        'DCCOM
        '
        Me.DCCOM.Location = New System.Drawing.Point(326, 392)
        Me.DCCOM.Name = "DCCOM"
        Me.DCCOM.Size = New System.Drawing.Size(43, 20)
        Me.DCCOM.TabIndex = 47
        Me.DCCOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DCCOM.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.LightGray
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(216, 393)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(103, 16)
        Me.Label23.TabIndex = 49
        Me.Label23.Text = "DC Power  COM"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.LightGray
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(412, 394)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 16)
        Me.Label22.TabIndex = 51
        Me.Label22.Text = "Multimeter COM"
        '
        'MULTCOM
        '
        Me.MULTCOM.Location = New System.Drawing.Point(520, 392)
        Me.MULTCOM.Name = "MULTCOM"
        Me.MULTCOM.Size = New System.Drawing.Size(43, 20)
        Me.MULTCOM.TabIndex = 50
        Me.MULTCOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MULTCOM.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Done
        '
        Me.Done.Location = New System.Drawing.Point(493, 552)
        Me.Done.Name = "Done"
        Me.Done.Size = New System.Drawing.Size(81, 24)
        Me.Done.TabIndex = 52
        Me.Done.Text = "Done"
        Me.Done.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(406, 552)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(81, 24)
        Me.Cancel.TabIndex = 53
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'CheckTRIT
        '
        Me.CheckTRIT.AutoSize = True
        Me.CheckTRIT.BackColor = System.Drawing.Color.LightGray
        Me.CheckTRIT.Checked = True
        Me.CheckTRIT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckTRIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckTRIT.Location = New System.Drawing.Point(42, 439)
        Me.CheckTRIT.Name = "CheckTRIT"
        Me.CheckTRIT.Size = New System.Drawing.Size(165, 24)
        Me.CheckTRIT.TabIndex = 54
        Me.CheckTRIT.Text = "Use COM system"
        Me.CheckTRIT.UseVisualStyleBackColor = False
        '
        'GroupTrit
        '
        Me.GroupTrit.BackColor = System.Drawing.Color.LightGray
        Me.GroupTrit.Controls.Add(Me.BtnConnect)
        Me.GroupTrit.Controls.Add(Me.Label24)
        Me.GroupTrit.Controls.Add(Me.cmbBaud)
        Me.GroupTrit.Controls.Add(Me.Label25)
        Me.GroupTrit.Controls.Add(Me.cmbPort)
        Me.GroupTrit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupTrit.Location = New System.Drawing.Point(42, 469)
        Me.GroupTrit.Name = "GroupTrit"
        Me.GroupTrit.Size = New System.Drawing.Size(503, 60)
        Me.GroupTrit.TabIndex = 55
        Me.GroupTrit.TabStop = False
        Me.GroupTrit.Text = "Communications"
        '
        'BtnConnect
        '
        Me.BtnConnect.Location = New System.Drawing.Point(368, 23)
        Me.BtnConnect.Name = "BtnConnect"
        Me.BtnConnect.Size = New System.Drawing.Size(121, 23)
        Me.BtnConnect.TabIndex = 42
        Me.BtnConnect.Text = "Connect"
        Me.BtnConnect.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(161, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 16)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "BAUD"
        '
        'cmbBaud
        '
        Me.cmbBaud.FormattingEnabled = True
        Me.cmbBaud.Location = New System.Drawing.Point(212, 22)
        Me.cmbBaud.Name = "cmbBaud"
        Me.cmbBaud.Size = New System.Drawing.Size(91, 24)
        Me.cmbBaud.TabIndex = 39
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(9, 27)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 16)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "COM"
        '
        'cmbPort
        '
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(51, 22)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(98, 24)
        Me.cmbPort.TabIndex = 37
        '
        'UseChn1
        '
        Me.UseChn1.AutoSize = True
        Me.UseChn1.BackColor = System.Drawing.Color.Silver
        Me.UseChn1.Checked = True
        Me.UseChn1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UseChn1.Location = New System.Drawing.Point(108, 43)
        Me.UseChn1.Name = "UseChn1"
        Me.UseChn1.Size = New System.Drawing.Size(87, 17)
        Me.UseChn1.TabIndex = 56
        Me.UseChn1.Text = "Use Channel"
        Me.UseChn1.UseVisualStyleBackColor = False
        '
        'UseChn2
        '
        Me.UseChn2.AutoSize = True
        Me.UseChn2.BackColor = System.Drawing.Color.Silver
        Me.UseChn2.Checked = True
        Me.UseChn2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UseChn2.Location = New System.Drawing.Point(118, 194)
        Me.UseChn2.Name = "UseChn2"
        Me.UseChn2.Size = New System.Drawing.Size(87, 17)
        Me.UseChn2.TabIndex = 57
        Me.UseChn2.Text = "Use Channel"
        Me.UseChn2.UseVisualStyleBackColor = False
        '
        'UseChn3
        '
        Me.UseChn3.AutoSize = True
        Me.UseChn3.BackColor = System.Drawing.Color.Silver
        Me.UseChn3.Checked = True
        Me.UseChn3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UseChn3.Location = New System.Drawing.Point(108, 46)
        Me.UseChn3.Name = "UseChn3"
        Me.UseChn3.Size = New System.Drawing.Size(87, 17)
        Me.UseChn3.TabIndex = 58
        Me.UseChn3.Text = "Use Channel"
        Me.UseChn3.UseVisualStyleBackColor = False
        '
        'UseChn4
        '
        Me.UseChn4.AutoSize = True
        Me.UseChn4.BackColor = System.Drawing.Color.Silver
        Me.UseChn4.Checked = True
        Me.UseChn4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UseChn4.Location = New System.Drawing.Point(108, 44)
        Me.UseChn4.Name = "UseChn4"
        Me.UseChn4.Size = New System.Drawing.Size(87, 17)
        Me.UseChn4.TabIndex = 59
        Me.UseChn4.Text = "Use Channel"
        Me.UseChn4.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.COM1)
        Me.Panel1.Controls.Add(Me.UseChn1)
        Me.Panel1.Location = New System.Drawing.Point(12, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(562, 72)
        Me.Panel1.TabIndex = 60
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Controls.Add(Me.COM2)
        Me.Panel2.Location = New System.Drawing.Point(12, 144)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(562, 72)
        Me.Panel2.TabIndex = 61
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Controls.Add(Me.COM3)
        Me.Panel3.Controls.Add(Me.UseChn3)
        Me.Panel3.Location = New System.Drawing.Point(12, 222)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(562, 72)
        Me.Panel3.TabIndex = 62
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Controls.Add(Me.COM4)
        Me.Panel4.Controls.Add(Me.UseChn4)
        Me.Panel4.Location = New System.Drawing.Point(12, 300)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(562, 72)
        Me.Panel4.TabIndex = 63
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightGray
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Location = New System.Drawing.Point(12, 378)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(562, 45)
        Me.Panel5.TabIndex = 64
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightGray
        Me.Panel6.Location = New System.Drawing.Point(12, 429)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(562, 113)
        Me.Panel6.TabIndex = 65
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.DarkGray
        Me.Panel7.Controls.Add(Me.Label28)
        Me.Panel7.Controls.Add(Me.COMMS2)
        Me.Panel7.Controls.Add(Me.Label27)
        Me.Panel7.Controls.Add(Me.COMMS1)
        Me.Panel7.Controls.Add(Me.ComboBox1)
        Me.Panel7.Controls.Add(Me.Label26)
        Me.Panel7.Location = New System.Drawing.Point(12, 12)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(562, 34)
        Me.Panel7.TabIndex = 61
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.DarkGray
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(440, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 16)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "COM 2nd"
        '
        'COMMS2
        '
        Me.COMMS2.Location = New System.Drawing.Point(504, 8)
        Me.COMMS2.Name = "COMMS2"
        Me.COMMS2.Size = New System.Drawing.Size(46, 20)
        Me.COMMS2.TabIndex = 8
        Me.COMMS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.COMMS2.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.DarkGray
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(321, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(57, 16)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "COM 1st"
        '
        'COMMS1
        '
        Me.COMMS1.Location = New System.Drawing.Point(383, 7)
        Me.COMMS1.Name = "COMMS1"
        Me.COMMS1.Size = New System.Drawing.Size(46, 20)
        Me.COMMS1.TabIndex = 6
        Me.COMMS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.COMMS1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2"})
        Me.ComboBox1.Location = New System.Drawing.Point(271, 6)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(38, 21)
        Me.ComboBox1.TabIndex = 5
        Me.ComboBox1.Text = "2"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.DarkGray
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(7, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(248, 20)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Number of Multimeters to Use"
        '
        'COM1
        '
        Me.COM1.FormattingEnabled = True
        Me.COM1.Items.AddRange(New Object() {"10", "20"})
        Me.COM1.Location = New System.Drawing.Point(146, 8)
        Me.COM1.Name = "COM1"
        Me.COM1.Size = New System.Drawing.Size(53, 21)
        Me.COM1.TabIndex = 66
        Me.COM1.Text = "10"
        '
        'COM2
        '
        Me.COM2.FormattingEnabled = True
        Me.COM2.Items.AddRange(New Object() {"10", "20"})
        Me.COM2.Location = New System.Drawing.Point(146, 14)
        Me.COM2.Name = "COM2"
        Me.COM2.Size = New System.Drawing.Size(53, 21)
        Me.COM2.TabIndex = 67
        Me.COM2.Text = "10"
        '
        'COM3
        '
        Me.COM3.FormattingEnabled = True
        Me.COM3.Items.AddRange(New Object() {"10", "20"})
        Me.COM3.Location = New System.Drawing.Point(146, 9)
        Me.COM3.Name = "COM3"
        Me.COM3.Size = New System.Drawing.Size(53, 21)
        Me.COM3.TabIndex = 68
        Me.COM3.Text = "10"
        '
        'COM4
        '
        Me.COM4.FormattingEnabled = True
        Me.COM4.Items.AddRange(New Object() {"10", "20"})
        Me.COM4.Location = New System.Drawing.Point(146, 13)
        Me.COM4.Name = "COM4"
        Me.COM4.Size = New System.Drawing.Size(53, 21)
        Me.COM4.TabIndex = 69
        Me.COM4.Text = "10"
        '
        'Setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 583)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.UseChn2)
        Me.Controls.Add(Me.GroupTrit)
        Me.Controls.Add(Me.CheckTRIT)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Done)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.MULTCOM)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.DCCOM)
        Me.Controls.Add(Me.ChLabel4)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ChLabel3)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ChLabel2)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Endo2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.ChLabel1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Endo4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Calib4)
        Me.Controls.Add(Me.Ch4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Endo3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Endo1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Calib3)
        Me.Controls.Add(Me.Ch3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Calib2)
        Me.Controls.Add(Me.Ch2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Calib1)
        Me.Controls.Add(Me.Ch1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Communications Setup"
        CType(Me.DCCOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MULTCOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupTrit.ResumeLayout(False)
        Me.GroupTrit.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.COMMS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.COMMS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Ch1 As ComboBox
    Friend WithEvents Calib1 As CheckBox
    Friend WithEvents Calib2 As CheckBox
    Friend WithEvents Ch2 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Calib3 As CheckBox
    Friend WithEvents Ch3 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Endo1 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Endo3 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Endo4 As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Calib4 As CheckBox
    Friend WithEvents Ch4 As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents ChLabel1 As TextBox
    Friend WithEvents ChLabel2 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Endo2 As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents ChLabel3 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents ChLabel4 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents DCCOM As NumericUpDown
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents MULTCOM As NumericUpDown
    Friend WithEvents Done As Button
    Friend WithEvents Cancel As Button
    Friend WithEvents CheckTRIT As CheckBox
    Friend WithEvents GroupTrit As GroupBox
    Friend WithEvents BtnConnect As Button
    Friend WithEvents Label24 As Label
    Friend WithEvents cmbBaud As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents cmbPort As ComboBox
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents UseChn1 As CheckBox
    Friend WithEvents UseChn2 As CheckBox
    Friend WithEvents UseChn3 As CheckBox
    Friend WithEvents UseChn4 As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents COMMS2 As NumericUpDown
    Friend WithEvents Label27 As Label
    Friend WithEvents COMMS1 As NumericUpDown
    Friend WithEvents COM1 As ComboBox
    Friend WithEvents COM2 As ComboBox
    Friend WithEvents COM3 As ComboBox
    Friend WithEvents COM4 As ComboBox
End Class
