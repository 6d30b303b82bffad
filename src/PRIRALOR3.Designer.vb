Partial Class PRIRALOR3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.COMM_1_Label = New System.Windows.Forms.ToolStripLabel()
        Me.Light1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.COMM_2_Label = New System.Windows.Forms.ToolStripLabel()
        Me.Light2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.COMM_3_Label = New System.Windows.Forms.ToolStripLabel()
        Me.Light3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.COMM_4_Label = New System.Windows.Forms.ToolStripLabel()
        Me.Light4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.Trit_Interval = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.NumAdd = New System.Windows.Forms.ToolStripComboBox()
        Me.RunTrit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.Flow_Cell = New System.Windows.Forms.TabPage()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.SelectFile1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Run1 = New System.Windows.Forms.ToolStripButton()
        Me.Stop1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.RunCalib1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.Time1_text = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.HeatFlow_1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Trit_Opt1 = New System.Windows.Forms.ToolStripComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Event_1 = New System.Windows.Forms.TextBox()
        Me.Appen_1 = New System.Windows.Forms.Button()
        Me.Events_1 = New System.Windows.Forms.ListBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TAM_1 = New System.Windows.Forms.TabPage()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.SelectFile2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Run2 = New System.Windows.Forms.ToolStripButton()
        Me.Stop2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.RunCalib2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel()
        Me.Time2_text = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.HeatFlow_2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel12 = New System.Windows.Forms.ToolStripLabel()
        Me.Trit_Opt2 = New System.Windows.Forms.ToolStripComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Event_2 = New System.Windows.Forms.TextBox()
        Me.Appen_2 = New System.Windows.Forms.Button()
        Me.Events_2 = New System.Windows.Forms.ListBox()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TAM_2 = New System.Windows.Forms.TabPage()
        Me.Tool3 = New System.Windows.Forms.ToolStrip()
        Me.SelectFile3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Run3 = New System.Windows.Forms.ToolStripButton()
        Me.Stop3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel13 = New System.Windows.Forms.ToolStripLabel()
        Me.RunCalib3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel15 = New System.Windows.Forms.ToolStripLabel()
        Me.Time3_text = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel16 = New System.Windows.Forms.ToolStripLabel()
        Me.HeatFlow_3 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel17 = New System.Windows.Forms.ToolStripLabel()
        Me.Trit_Opt3 = New System.Windows.Forms.ToolStripComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Event_3 = New System.Windows.Forms.TextBox()
        Me.Appen_3 = New System.Windows.Forms.Button()
        Me.Events_3 = New System.Windows.Forms.ListBox()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TAM_4 = New System.Windows.Forms.TabPage()
        Me.Tool4 = New System.Windows.Forms.ToolStrip()
        Me.SelectFile4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.Run4 = New System.Windows.Forms.ToolStripButton()
        Me.Stop4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel18 = New System.Windows.Forms.ToolStripLabel()
        Me.RunCalib4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel20 = New System.Windows.Forms.ToolStripLabel()
        Me.Time4_text = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel21 = New System.Windows.Forms.ToolStripLabel()
        Me.HeatFlow_4 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel22 = New System.Windows.Forms.ToolStripLabel()
        Me.Trit_Opt4 = New System.Windows.Forms.ToolStripComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Event_4 = New System.Windows.Forms.TextBox()
        Me.Appen_4 = New System.Windows.Forms.Button()
        Me.Events_4 = New System.Windows.Forms.ListBox()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xval = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.yval = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Errors_Broad = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataCollectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Calib_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTit = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFile1 = New System.Windows.Forms.SaveFileDialog()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.Flow_Cell.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TAM_1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TAM_2.SuspendLayout()
        Me.Tool3.SuspendLayout()
        Me.TAM_4.SuspendLayout()
        Me.Tool4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ConfigToolStripMenuItem, Me.HelpToolStripMenuItem})
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ConfigToolStripMenuItem
        '
        Me.ConfigToolStripMenuItem.Text = "Config"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.COMM_1_Label, Me.Light1, Me.ToolStripSeparator2, Me.COMM_2_Label, Me.Light2, Me.ToolStripSeparator3, Me.COMM_3_Label, Me.Light3, Me.ToolStripSeparator4, Me.COMM_4_Label, Me.Light4, Me.ToolStripLabel2, Me.Trit_Interval, Me.ToolStripLabel3, Me.NumAdd, Me.RunTrit})
        '
        'Light1
        '
        Me.Light1.Image = Global.ZENLALIA.My.Resources.Resources.botton_old
        '
        'Light2
        '
        Me.Light2.Image = Global.ZENLALIA.My.Resources.Resources.botton_old
        '
        'Light3
        '
        Me.Light3.Image = Global.ZENLALIA.My.Resources.Resources.botton_old
        '
        'Light4
        '
        Me.Light4.Image = Global.ZENLALIA.My.Resources.Resources.botton_old
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Text = "Titration interval /s"
        '
        'Trit_Interval
        '
        Me.Trit_Interval.TextBox.MinimumSize = New System.Drawing.Size(50, 0)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Text = "Additions"
        '
        'NumAdd
        '
        Me.NumAdd.Items.AddRange(New Object() {"1", "2", "5", "10", "20"})
        Me.NumAdd.Size = New System.Drawing.Size(50, 25)
        '
        'RunTrit
        '
        Me.RunTrit.Image = Global.ZENLALIA.My.Resources.Resources.Start
        Me.RunTrit.Text = "Titration"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.Flow_Cell)
        Me.TabControl.Controls.Add(Me.TAM_1)
        Me.TabControl.Controls.Add(Me.TAM_2)
        Me.TabControl.Controls.Add(Me.TAM_4)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Flow_Cell
        '
        Me.Flow_Cell.Controls.Add(Me.Chart1)
        Me.Flow_Cell.Controls.Add(Me.Events_1)
        Me.Flow_Cell.Controls.Add(Me.Appen_1)
        Me.Flow_Cell.Controls.Add(Me.Event_1)
        Me.Flow_Cell.Controls.Add(Me.Label1)
        Me.Flow_Cell.Controls.Add(Me.ToolStrip2)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectFile1, Me.ToolStripSeparator5, Me.Run1, Me.Stop1, Me.ToolStripSeparator1, Me.ToolStripLabel5, Me.RunCalib1, Me.ToolStripSeparator6, Me.ToolStripLabel7, Me.Time1_text, Me.ToolStripLabel8, Me.HeatFlow_1, Me.ToolStripSeparator7, Me.ToolStripLabel1, Me.Trit_Opt1})
        '
        'SelectFile1
        '
        Me.SelectFile1.Text = "Select File"
        '
        'Run1
        '
        Me.Run1.Enabled = False
        Me.Run1.Text = "Run"
        '
        'Stop1
        '
        Me.Stop1.Enabled = False
        Me.Stop1.Text = "Stop"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Text = "Calibration"
        '
        'RunCalib1
        '
        Me.RunCalib1.Enabled = False
        Me.RunCalib1.Image = Global.ZENLALIA.My.Resources.Resources.Start
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Text = "Time /s"
        '
        'Time1_text
        '
        Me.Time1_text.ReadOnly = True
        Me.Time1_text.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Text = "Heat flow /uV"
        '
        'HeatFlow_1
        '
        Me.HeatFlow_1.ReadOnly = True
        Me.HeatFlow_1.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Text = "Titration"
        '
        'Trit_Opt1
        '
        Me.Trit_Opt1.Items.AddRange(New Object() {"Yes", "No"})
        Me.Trit_Opt1.Size = New System.Drawing.Size(50, 25)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Text = "Event:"
        '
        'Event_1
        '
        Me.Event_1.Enabled = False
        Me.Event_1.Location = New System.Drawing.Point(56, 33)
        Me.Event_1.Size = New System.Drawing.Size(400, 20)
        '
        'Appen_1
        '
        Me.Appen_1.Enabled = False
        Me.Appen_1.Location = New System.Drawing.Point(462, 31)
        Me.Appen_1.Text = "Append"
        '
        'Events_1
        '
        Me.Events_1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.Events_1.HorizontalScrollbar = True
        Me.Events_1.Location = New System.Drawing.Point(8, 62)
        Me.Events_1.Size = New System.Drawing.Size(330, 420)
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Series1.Name = "SerieVal"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Location = New System.Drawing.Point(345, 62)
        Me.Chart1.Size = New System.Drawing.Size(630, 420)
        Me.Chart1.Visible = False
        '
        'TAM_1
        '
        Me.TAM_1.Controls.Add(Me.Chart2)
        Me.TAM_1.Controls.Add(Me.Events_2)
        Me.TAM_1.Controls.Add(Me.Appen_2)
        Me.TAM_1.Controls.Add(Me.Event_2)
        Me.TAM_1.Controls.Add(Me.Label2)
        Me.TAM_1.Controls.Add(Me.ToolStrip3)
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectFile2, Me.ToolStripSeparator8, Me.Run2, Me.Stop2, Me.ToolStripSeparator9, Me.ToolStripLabel4, Me.RunCalib2, Me.ToolStripSeparator10, Me.ToolStripLabel10, Me.Time2_text, Me.ToolStripLabel11, Me.HeatFlow_2, Me.ToolStripSeparator11, Me.ToolStripLabel12, Me.Trit_Opt2})
        '
        'SelectFile2
        '
        Me.SelectFile2.Text = "Select File"
        '
        'Run2
        '
        Me.Run2.Enabled = False
        Me.Run2.Text = "Run"
        '
        'Stop2
        '
        Me.Stop2.Enabled = False
        Me.Stop2.Text = "Stop"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Text = "Calibration"
        '
        'RunCalib2
        '
        Me.RunCalib2.Enabled = False
        Me.RunCalib2.Image = Global.ZENLALIA.My.Resources.Resources.Start
        '
        'ToolStripLabel10
        '
        Me.ToolStripLabel10.Text = "Time /s"
        '
        'Time2_text
        '
        Me.Time2_text.ReadOnly = True
        Me.Time2_text.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
        '
        'ToolStripLabel11
        '
        Me.ToolStripLabel11.Text = "Heat flow /uV"
        '
        'HeatFlow_2
        '
        Me.HeatFlow_2.ReadOnly = True
        Me.HeatFlow_2.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        '
        'ToolStripLabel12
        '
        Me.ToolStripLabel12.Text = "Titration"
        '
        'Trit_Opt2
        '
        Me.Trit_Opt2.Items.AddRange(New Object() {"Yes", "No"})
        Me.Trit_Opt2.Size = New System.Drawing.Size(50, 25)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Text = "Event:"
        '
        'Event_2
        '
        Me.Event_2.Enabled = False
        Me.Event_2.Location = New System.Drawing.Point(56, 33)
        Me.Event_2.Size = New System.Drawing.Size(400, 20)
        '
        'Appen_2
        '
        Me.Appen_2.Enabled = False
        Me.Appen_2.Location = New System.Drawing.Point(462, 31)
        Me.Appen_2.Text = "Append"
        '
        'Events_2
        '
        Me.Events_2.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.Events_2.HorizontalScrollbar = True
        Me.Events_2.Location = New System.Drawing.Point(8, 62)
        Me.Events_2.Size = New System.Drawing.Size(330, 420)
        '
        'Chart2
        '
        Me.Chart2.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Series2.Name = "SerieVal"
        Me.Chart2.Series.Add(Series2)
        Me.Chart2.Location = New System.Drawing.Point(345, 62)
        Me.Chart2.Size = New System.Drawing.Size(630, 420)
        Me.Chart2.Visible = False
        '
        'TAM_2
        '
        Me.TAM_2.Controls.Add(Me.Chart3)
        Me.TAM_2.Controls.Add(Me.Events_3)
        Me.TAM_2.Controls.Add(Me.Appen_3)
        Me.TAM_2.Controls.Add(Me.Event_3)
        Me.TAM_2.Controls.Add(Me.Label3)
        Me.TAM_2.Controls.Add(Me.Tool3)
        '
        'Tool3
        '
        Me.Tool3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectFile3, Me.ToolStripSeparator12, Me.Run3, Me.Stop3, Me.ToolStripSeparator13, Me.ToolStripLabel13, Me.RunCalib3, Me.ToolStripSeparator14, Me.ToolStripLabel15, Me.Time3_text, Me.ToolStripLabel16, Me.HeatFlow_3, Me.ToolStripSeparator15, Me.ToolStripLabel17, Me.Trit_Opt3})
        '
        'SelectFile3
        '
        Me.SelectFile3.Text = "Select File"
        '
        'Run3
        '
        Me.Run3.Enabled = False
        Me.Run3.Text = "Run"
        '
        'Stop3
        '
        Me.Stop3.Enabled = False
        Me.Stop3.Text = "Stop"
        '
        'ToolStripLabel13
        '
        Me.ToolStripLabel13.Text = "Calibration"
        '
        'RunCalib3
        '
        Me.RunCalib3.Enabled = False
        Me.RunCalib3.Image = Global.ZENLALIA.My.Resources.Resources.Start
        '
        'ToolStripLabel15
        '
        Me.ToolStripLabel15.Text = "Time /s"
        '
        'Time3_text
        '
        Me.Time3_text.ReadOnly = True
        Me.Time3_text.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
        '
        'ToolStripLabel16
        '
        Me.ToolStripLabel16.Text = "Heat flow /uV"
        '
        'HeatFlow_3
        '
        Me.HeatFlow_3.ReadOnly = True
        Me.HeatFlow_3.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        '
        'ToolStripLabel17
        '
        Me.ToolStripLabel17.Text = "Titration"
        '
        'Trit_Opt3
        '
        Me.Trit_Opt3.Items.AddRange(New Object() {"Yes", "No"})
        Me.Trit_Opt3.Size = New System.Drawing.Size(50, 25)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 36)
        Me.Label3.Text = "Event:"
        '
        'Event_3
        '
        Me.Event_3.Enabled = False
        Me.Event_3.Location = New System.Drawing.Point(56, 33)
        Me.Event_3.Size = New System.Drawing.Size(400, 20)
        '
        'Appen_3
        '
        Me.Appen_3.Enabled = False
        Me.Appen_3.Location = New System.Drawing.Point(462, 31)
        Me.Appen_3.Text = "Append"
        '
        'Events_3
        '
        Me.Events_3.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.Events_3.HorizontalScrollbar = True
        Me.Events_3.Location = New System.Drawing.Point(8, 62)
        Me.Events_3.Size = New System.Drawing.Size(330, 420)
        '
        'Chart3
        '
        Me.Chart3.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart3.ChartAreas.Add(ChartArea3)
        Series3.Name = "SerieVal"
        Me.Chart3.Series.Add(Series3)
        Me.Chart3.Location = New System.Drawing.Point(345, 62)
        Me.Chart3.Size = New System.Drawing.Size(630, 420)
        Me.Chart3.Visible = False
        '
        'TAM_4
        '
        Me.TAM_4.Controls.Add(Me.Chart4)
        Me.TAM_4.Controls.Add(Me.Events_4)
        Me.TAM_4.Controls.Add(Me.Appen_4)
        Me.TAM_4.Controls.Add(Me.Event_4)
        Me.TAM_4.Controls.Add(Me.Label4)
        Me.TAM_4.Controls.Add(Me.Tool4)
        '
        'Tool4
        '
        Me.Tool4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectFile4, Me.ToolStripSeparator16, Me.Run4, Me.Stop4, Me.ToolStripSeparator17, Me.ToolStripLabel18, Me.RunCalib4, Me.ToolStripSeparator18, Me.ToolStripLabel20, Me.Time4_text, Me.ToolStripLabel21, Me.HeatFlow_4, Me.ToolStripSeparator19, Me.ToolStripLabel22, Me.Trit_Opt4})
        '
        'SelectFile4
        '
        Me.SelectFile4.Text = "Select File"
        '
        'Run4
        '
        Me.Run4.Enabled = False
        Me.Run4.Text = "Run"
        '
        'Stop4
        '
        Me.Stop4.Enabled = False
        Me.Stop4.Text = "Stop"
        '
        'ToolStripLabel18
        '
        Me.ToolStripLabel18.Text = "Calibration"
        '
        'RunCalib4
        '
        Me.RunCalib4.Enabled = False
        Me.RunCalib4.Image = Global.ZENLALIA.My.Resources.Resources.Start
        '
        'ToolStripLabel20
        '
        Me.ToolStripLabel20.Text = "Time /s"
        '
        'Time4_text
        '
        Me.Time4_text.ReadOnly = True
        Me.Time4_text.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
        '
        'ToolStripLabel21
        '
        Me.ToolStripLabel21.Text = "Heat flow /uV"
        '
        'HeatFlow_4
        '
        Me.HeatFlow_4.ReadOnly = True
        Me.HeatFlow_4.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        '
        'ToolStripLabel22
        '
        Me.ToolStripLabel22.Text = "Titration"
        '
        'Trit_Opt4
        '
        Me.Trit_Opt4.Items.AddRange(New Object() {"Yes", "No"})
        Me.Trit_Opt4.Size = New System.Drawing.Size(50, 25)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 36)
        Me.Label4.Text = "Event:"
        '
        'Event_4
        '
        Me.Event_4.Enabled = False
        Me.Event_4.Location = New System.Drawing.Point(56, 33)
        Me.Event_4.Size = New System.Drawing.Size(400, 20)
        '
        'Appen_4
        '
        Me.Appen_4.Enabled = False
        Me.Appen_4.Location = New System.Drawing.Point(462, 31)
        Me.Appen_4.Text = "Append"
        '
        'Events_4
        '
        Me.Events_4.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.Events_4.HorizontalScrollbar = True
        Me.Events_4.Location = New System.Drawing.Point(8, 62)
        Me.Events_4.Size = New System.Drawing.Size(330, 420)
        '
        'Chart4
        '
        Me.Chart4.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart4.ChartAreas.Add(ChartArea4)
        Series4.Name = "SerieVal"
        Me.Chart4.Series.Add(Series4)
        Me.Chart4.Location = New System.Drawing.Point(345, 62)
        Me.Chart4.Size = New System.Drawing.Size(630, 420)
        Me.Chart4.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.xval, Me.ToolStripStatusLabel3, Me.yval, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel7, Me.ToolStripStatusLabel8, Me.ToolStripStatusLabel9, Me.ToolStripStatusLabel10, Me.ToolStripStatusLabel2, Me.StatusLabel, Me.Errors_Broad})
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Text = "X:"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Text = "Y:"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Text = "|"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Text = "V /mV:"
        Me.ToolStripStatusLabel7.Visible = False
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Visible = False
        '
        'ToolStripStatusLabel9
        '
        Me.ToolStripStatusLabel9.Text = "I /mA:"
        Me.ToolStripStatusLabel9.Visible = False
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.Visible = False
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Text = "Status:"
        '
        'StatusLabel
        '
        Me.StatusLabel.Image = Global.ZENLALIA.My.Resources.Resources.OK
        '
        'DataCollectTimer
        '
        Me.DataCollectTimer.Interval = 1000
        '
        'TimerTit
        '
        Me.TimerTit.Interval = 1000
        '
        'PRIRALOR3
        '
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Text = "PRIRALOR3"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabControl.PerformLayout()
        Me.Flow_Cell.ResumeLayout(False)
        Me.Flow_Cell.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TAM_1.ResumeLayout(False)
        Me.TAM_1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TAM_2.ResumeLayout(False)
        Me.TAM_2.PerformLayout()
        Me.Tool3.ResumeLayout(False)
        Me.Tool3.PerformLayout()
        Me.TAM_4.ResumeLayout(False)
        Me.TAM_4.PerformLayout()
        Me.Tool4.ResumeLayout(False)
        Me.Tool4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents Flow_Cell As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents Event_1 As TextBox
    Friend WithEvents Appen_1 As Button
    Friend WithEvents Events_1 As ListBox
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents TAM_1 As TabPage
    Friend WithEvents TAM_2 As TabPage
    Friend WithEvents TAM_4 As TabPage
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfigToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents Run1 As ToolStripButton
    Friend WithEvents Stop1 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents SelectFile1 As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
    Friend WithEvents RunCalib1 As ToolStripButton
    Friend WithEvents COMM_1_Label As ToolStripLabel
    Friend WithEvents Light1 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents COMM_2_Label As ToolStripLabel
    Friend WithEvents Light2 As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents COMM_3_Label As ToolStripLabel
    Friend WithEvents Light3 As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents COMM_4_Label As ToolStripLabel
    Friend WithEvents Light4 As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripLabel7 As ToolStripLabel
    Friend WithEvents Time1_text As ToolStripTextBox
    Friend WithEvents ToolStripLabel8 As ToolStripLabel
    Friend WithEvents HeatFlow_1 As ToolStripTextBox
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents xval As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel9 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As ToolStripStatusLabel
    Friend WithEvents yval As ToolStripStatusLabel
    Friend WithEvents SaveFile1 As SaveFileDialog
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents Trit_Opt1 As ToolStripComboBox
    Friend WithEvents DataCollectTimer As Timer
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents Trit_Interval As ToolStripTextBox
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents NumAdd As ToolStripComboBox
    Friend WithEvents RunTrit As ToolStripButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Event_2 As TextBox
    Friend WithEvents Appen_2 As Button
    Friend WithEvents Events_2 As ListBox
    Friend WithEvents Chart2 As DataVisualization.Charting.Chart
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents SelectFile2 As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
End Class
