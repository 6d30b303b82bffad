' Runs the main form's startup, shutdown and the channel 1 recording controls. At load it reads
' stored values (GetSetting under "MyApp") into both the Setup and Calibration_Setup form controls
' and the Settings module. It then resets all run state, fills the port and baud lists, opens the
' serial port Sp, and finally calls Setup.TABs_Control and Start_Communications. Once a channel's
' Run button sets its Settings.Flag_n, DataCollectTimer plots that channel and saves it
' periodically. Stop and form closing both clear or check those flags and save data. The four
' Flag_n values, the Time_n counters and CalibRun are the shared state every handler here reads.
Imports System.IO.Ports

Partial Public Class PRIRALOR3
     Inherits Form

     ''' <summary>
     ''' Serial port configured and opened in PRIRALOR3_Load and closed in PRIRALOR3_FormClosing; it
     ''' is created with the form, so it is never Nothing.
     ''' </summary>
     Public WithEvents Sp As IO.Ports.SerialPort = New IO.Ports.SerialPort

     Public Sub New()
          InitializeComponent()
     End Sub

     ''' <summary>
     ''' 
     ''' Initalizes the main form
     ''' one file:
     ''' run and capture data
     ''' finally other files with running data after that
     ''' 
     ''' </summary>
     Private Sub PRIRALOR3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
          '' Reads the stored settings data
          Settings.File1 = GetSetting("MyApp", "Main", "File1", "c:\")
          Settings.File2 = GetSetting("MyApp", "Main", "File2", "c:\")
          Settings.File3 = GetSetting("MyApp", "Main", "File3", "c:\")
          Settings.File4 = GetSetting("MyApp", "Main", "File4", "c:\")
          ''' obtains setup information and stores it in module Settings
          With Setup
               ' ComboBox1's key feeds both the control and Settings.NumMultimeters. Int truncates
               ' toward negative infinity, so a stored "2" or "2.9" both give 2 multimeters.
               .ComboBox1.Text = Int(GetSetting("MyApp", "SETUP", "ComboBox1", "2"))
               Settings.NumMultimeters = Int(GetSetting("MyApp", "SETUP", "ComboBox1", "2"))
               .COMMS1.Value = Int(GetSetting("MyApp", "SETUP", "COMMS1", "10"))
               Settings.COMMS_1 = Int(GetSetting("MyApp", "SETUP", "COMMS1", "10"))
               .COMMS2.Value = Int(GetSetting("MyApp", "SETUP", "COMMS2", "20"))
               Settings.COMMS_2 = Int(GetSetting("MyApp", "SETUP", "COMMS2", "20"))
               .COM1.Text = Int(GetSetting("MyApp", "SETUP", "COM1", "10"))
               .COM2.Text = Int(GetSetting("MyApp", "SETUP", "COM2", "20"))
               .COM3.Text = Int(GetSetting("MyApp", "SETUP", "COM3", "20"))
               .COM4.Text = Int(GetSetting("MyApp", "SETUP", "COM4", "10"))
               .Ch1.Text = GetSetting("MyApp", "SETUP", "CHAN1", "Ch1")
               .Ch2.Text = GetSetting("MyApp", "SETUP", "CHAN2", "Ch2")
               .Ch3.Text = GetSetting("MyApp", "SETUP", "CHAN3", "Ch3")
               .Ch4.Text = GetSetting("MyApp", "SETUP", "CHAN4", "Ch4")
               ' Each label is written to the control, refreshed, and then copied back from the
               ' control into Settings, so Settings.Label_n holds exactly what the Setup form
               ' shows.
               .ChLabel1.Text = GetSetting("MyApp", "SETUP", "LABL1", "Flow Cell")
               .ChLabel1.Refresh()
               Settings.Label_1 = .ChLabel1.Text
               .ChLabel2.Text = GetSetting("MyApp", "SETUP", "LABL2", "TAM 1")
               .ChLabel2.Refresh()
               Settings.Label_2 = .ChLabel2.Text
               .ChLabel3.Text = GetSetting("MyApp", "SETUP", "LABL3", "TAM 2")
               .ChLabel3.Refresh()
               Settings.Label_3 = .ChLabel3.Text
               .ChLabel4.Text = GetSetting("MyApp", "SETUP", "LABL4", "TAM 4")
               .ChLabel4.Refresh()
               Settings.Label_4 = .ChLabel4.Text

               ' Tab pages 0 to 3 belong to channels 1 to 4; each page title and channel heading
               ' take the user's label for that channel.
               COMM_1_Label.Text = Settings.Label_1
               TabControl.TabPages(0).Text = Settings.Label_1
               COMM_2_Label.Text = Settings.Label_2
               TabControl.TabPages(1).Text = Settings.Label_2
               COMM_3_Label.Text = Settings.Label_3
               TabControl.TabPages(2).Text = Settings.Label_3
               COMM_4_Label.Text = Settings.Label_4
               TabControl.TabPages(3).Text = Settings.Label_4

               .Endo1.Text = GetSetting("MyApp", "SETUP", "ENDO1", "YES")
               .Endo2.Text = GetSetting("MyApp", "SETUP", "ENDO2", "YES")
               .Endo3.Text = GetSetting("MyApp", "SETUP", "ENDO3", "YES")
               .Endo4.Text = GetSetting("MyApp", "SETUP", "ENDO4", "YES")
               ' The stored string is converted to Boolean implicitly, so it must read as
               ' "True"/"False" in any case, or as a number; the defaults differ per channel (1
               ' and 3 true, 2 and 4 false).
               .Calib1.Checked = GetSetting("MyApp", "SETUP", "CALIB1", "true")
               .Calib2.Checked = GetSetting("MyApp", "SETUP", "CALIB2", "false")
               .Calib3.Checked = GetSetting("MyApp", "SETUP", "CALIB3", "true")
               .Calib4.Checked = GetSetting("MyApp", "SETUP", "CALIB4", "false")

               .DCCOM.Value = Int(GetSetting("MyApp", "SETUP", "DCCOM", "6"))
               .MULTCOM.Value = Int(GetSetting("MyApp", "SETUP", "MULTICOM", "7"))
               .UseChn1.Checked = GetSetting("MyApp", "SETUP", "Chn1_Use", "true")
               .UseChn1.Refresh()
               Settings.Ch1Use = .UseChn1.Checked
               .UseChn2.Checked = GetSetting("MyApp", "SETUP", "Chn2_Use", "true")
               .UseChn2.Refresh()
               Settings.Ch2Use = .UseChn2.Checked
               .UseChn3.Checked = GetSetting("MyApp", "SETUP", "Chn3_Use", "true")
               .UseChn3.Refresh()
               Settings.Ch3Use = .UseChn3.Checked
               .UseChn4.Checked = GetSetting("MyApp", "SETUP", "Chn4_Use", "true")
               .UseChn4.Refresh()
               Settings.Ch4Use = .UseChn4.Checked
               ' A channel marked unused gets its tab page disabled; each If/Else pair here
               ' amounts to assigning TabPages(n).Enabled = Settings.ChnUse.
               If Settings.Ch1Use Then
                    TabControl.TabPages(0).Enabled = True
               Else
                    TabControl.TabPages(0).Enabled = False
               End If
               If Settings.Ch2Use Then
                    TabControl.TabPages(1).Enabled = True
               Else
                    TabControl.TabPages(1).Enabled = False
               End If
               If Settings.Ch3Use Then
                    TabControl.TabPages(2).Enabled = True
               Else
                    TabControl.TabPages(2).Enabled = False
               End If
               If Settings.Ch4Use Then
                    TabControl.TabPages(3).Enabled = True
               Else
                    TabControl.TabPages(3).Enabled = False
               End If

               ' These read the same keys and defaults as the COM/CHAN controls above, so the
               ' Settings copies agree with what the Setup form displays.
               Settings.COMM1 = Int(GetSetting("MyApp", "SETUP", "COM1", "10"))
               Settings.COMM2 = Int(GetSetting("MyApp", "SETUP", "COM2", "20"))
               Settings.COMM3 = Int(GetSetting("MyApp", "SETUP", "COM3", "20"))
               Settings.COMM4 = Int(GetSetting("MyApp", "SETUP", "COM4", "10"))
               Settings.CHAN1 = GetSetting("MyApp", "SETUP", "CHAN1", "Ch1")
               Settings.CHAN2 = GetSetting("MyApp", "SETUP", "CHAN2", "Ch2")
               Settings.CHAN3 = GetSetting("MyApp", "SETUP", "CHAN3", "Ch3")
               Settings.CHAN4 = GetSetting("MyApp", "SETUP", "CHAN4", "Ch4")
               ' Re-reads the labels with the same keys and defaults used above, so the values set
               ' earlier from the controls are unchanged.
               Settings.Label_1 = GetSetting("MyApp", "SETUP", "LABL1", "Flow Cell")
               Settings.Label_2 = GetSetting("MyApp", "SETUP", "LABL2", "TAM 1")
               Settings.Label_3 = GetSetting("MyApp", "SETUP", "LABL3", "TAM 2")
               Settings.Label_4 = GetSetting("MyApp", "SETUP", "LABL4", "TAM 4")
               Settings.ENDO_1 = GetSetting("MyApp", "SETUP", "ENDO1", "YES")
               Settings.ENDO_2 = GetSetting("MyApp", "SETUP", "ENDO2", "YES")
               Settings.ENDO_3 = GetSetting("MyApp", "SETUP", "ENDO3", "YES")
               Settings.ENDO_4 = GetSetting("MyApp", "SETUP", "ENDO4", "YES")
               ' Run1_Click tests CALIB_1 as a condition, so this stored text decides whether
               ' channel 1 may start a calibration.
               Settings.CALIB_1 = GetSetting("MyApp", "SETUP", "CALIB1", "true")
               Settings.CALIB_2 = GetSetting("MyApp", "SETUP", "CALIB2", "false")
               Settings.CALIB_3 = GetSetting("MyApp", "SETUP", "CALIB3", "true")
               Settings.CALIB_4 = GetSetting("MyApp", "SETUP", "CALIB4", "false")
               Settings.DC_COM = Int(GetSetting("MyApp", "SETUP", "DCCOM", "6"))
               Settings.MULTI_COM = Int(GetSetting("MyApp", "SETUP", "MULTICOM", "7"))

          End With

          ''' obtains the titration experiment setups
          Trit_Interval.Text = Int(GetSetting("MyApp", "TIT", "TitInt", "1500"))
          NumAdd.Text = Int(GetSetting("MyApp", "TIT", "Adds", "10"))
          Trit_Opt1.Text = GetSetting("MyApp", "TIT", "Trit_Opt1", "No")
          Trit_Opt2.Text = GetSetting("MyApp", "TIT", "Trit_Opt2", "No")
          Trit_Opt3.Text = GetSetting("MyApp", "TIT", "Trit_Opt3", "No")
          Trit_Opt4.Text = GetSetting("MyApp", "TIT", "Trit_Opt4", "No")

          With Setup
               ' The stored titration flag both enables the titration group on Setup and is
               ' mirrored into Settings.Trit_Mem.
               .CheckTRIT.Checked = GetSetting("MyApp", "SETUP", "TRIT", "False")
               .CheckTRIT.Refresh()
               If .CheckTRIT.Checked Then
                    .GroupTrit.Enabled = True
                    Settings.Trit_Mem = True
               Else
                    .GroupTrit.Enabled = False
                    Settings.Trit_Mem = False
               End If
          End With

          '''' Obtains the calibration inforamtion:
          With Calibration_Setup
               ' Each calibration value is stored in Settings and shown in its Calibration_Setup
               ' text box, so both start equal.
               Settings.NumCal = Int(GetSetting("MyApp", "CALIB", "NUMBER_CAL", "1"))
               .TextBox1.Text = Settings.NumCal

               Settings.Volt_i = Int(GetSetting("MyApp", "CALIB", "VOLT_I", "500"))
               .TextBox6.Text = Settings.Volt_i
               Settings.Volt = Int(GetSetting("MyApp", "CALIB", "VOLTAGE", "1500"))
               .TextBox2.Text = Settings.Volt
               Settings.Fore = Int(GetSetting("MyApp", "CALIB", "FORE", "10"))
               .TextBox3.Text = Settings.Fore
               Settings.Main = Int(GetSetting("MyApp", "CALIB", "MAIN", "5"))
               .TextBox4.Text = Settings.Main
               Settings.After = Int(GetSetting("MyApp", "CALIB", "AFTER", "90"))
               .TextBox5.Text = Settings.After
          End With
          ' Startup state: no calibration running, all time counters at zero and no channel
          ' recording. With no flag set, the timer tick plots nothing and closing the form asks no
          ' question.
          Settings.CalibRun = False
          Settings.OldCalibNumber = 0

          Settings.Time1 = 0
          Settings.Time2 = 0
          Settings.Time3 = 0
          Settings.Time4 = 0

          Settings.RunningTrit = False
          Settings.Flag_1 = False
          Settings.Flag_2 = False
          Settings.Flag_3 = False
          Settings.Flag_4 = False

          ''Start communications with multimeters and establish ports:
          Dim ListBaud As String()
          ' Standard baud rates; index 4 is "9600", the same as the stored-value default read
          ' below.
          ListBaud = {"300", "1200", "2400", "4800", "9600", "14400", "19200", "28800", "38400", "57600", "115200"}

          With Setup
               .cmbBaud.Items.AddRange(ListBaud)
               .cmbBaud.SelectedIndex = 4 '' Like the old one

               ' With no serial ports present, SelectedIndex = 0 on the empty list throws, and the
               ' outer Catch takes over; the message appears only when titration is enabled.
               Try
                    ''' Establish ports:
                    For Each portname As String In My.Computer.Ports.SerialPortNames
                         Setup.cmbPort.Items.Add(portname)
                    Next
                    .cmbPort.SelectedIndex = 0
                    .cmbBaud.Text = GetSetting("MyApp", "Setting", "cmbBaud", "9600")
                    .cmbBaud.Refresh()
                    .cmbPort.Text = GetSetting("MyApp", "Setting", "cmbPort", "")
                    .cmbPort.Refresh()

                    ' A stored port name that is empty (the default) leaves Sp closed; Exit Try
                    ' leaves the outer Try, so control goes on to TABs_Control.
                    If .cmbPort.Text = "" Then Exit Try

                    ' Sp is closed first because PortName cannot be changed while the port is
                    ' open. Close on an already closed port does nothing.
                    Try
                         Sp.Close()
                         ' The port and baud are taken from the combos' SelectedItem, not their
                         ' Text; the line is 8 data bits, no parity, one stop bit and no
                         ' handshake, with RTS raised and a 10 second read timeout.
                         Sp.BaudRate = CInt(.cmbBaud.SelectedItem.ToString)
                         Sp.PortName = .cmbPort.SelectedItem.ToString
                         Sp.Encoding = System.Text.Encoding.Default
                         Sp.DataBits = 8
                         Sp.Parity = Parity.None
                         Sp.StopBits = StopBits.One
                         Sp.Handshake = Handshake.None
                         Sp.RtsEnable = True
                         Sp.ReadTimeout = 10000
                         Sp.Open()
                         If Sp.IsOpen Then
                              .cmbPort.Enabled = False
                              .cmbBaud.Enabled = False
                         End If
                         .BtnConnect.Text = "Disconnect"
                         .BtnConnect.Enabled = True

                    Catch

                         ' Any open or setup failure (port busy, missing, bad baud) closes Sp
                         ' again; the user is told only when titration is enabled.
                         Sp.Close()

                         If .CheckTRIT.Checked Then
                              MsgBox("No ports connected.", MsgBoxStyle.Critical)
                         End If

                    End Try

               Catch
                    If .CheckTRIT.Checked Then
                         MsgBox("No ports connected.")
                    End If

               End Try

          End With

          ' Called only after every Settings value and the port state above are in place.
          Setup.TABs_Control()
          Start_Communications()

     End Sub

     ''' <summary>
     ''' Asks for confirmation only when a channel is recording. On Yes it saves each active
     ''' channel, stops a running calibration and closes the instrument connections and Sp; on No,
     ''' e.Cancel keeps the form open.
     ''' </summary>
     Public Sub PRIRALOR3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
          ''' Some security information
          Dim Value As MsgBoxResult

          ' No channel recording means the form closes with no prompt and no saving, even if a
          ' calibration is running.
          If Not Settings.Flag_1 And Not Settings.Flag_2 And Not Settings.Flag_3 And Not Settings.Flag_4 Then
               Exit Sub
          Else
               Value = MsgBox("Experiment still running. Do you really want to quit?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
               If Value = MsgBoxResult.No Then
                    e.Cancel = True
               Else
                    ' The flags are not cleared after these saves; the form is closing anyway.
                    If Settings.Flag_1 = True Then     ' The channel flag is still ON
                         Save_Data(1)
                    End If
                    If Settings.Flag_2 = True Then     ' The channel flag is still ON
                         Save_Data(2)
                    End If
                    If Settings.Flag_3 = True Then     ' The channel flag is still ON
                         Save_Data(3)
                    End If
                    If Settings.Flag_4 = True Then     ' The channel flag is still ON
                         Save_Data(4)
                    End If
                    If Settings.CalibRun = True Then     ' The calibration is still running
                         StopCalib()
                    End If

                    ''Then closes ports and ends the program
                    Try
                         ' Equip2 is closed only in the two-multimeter setup. Errors from either
                         ' close are swallowed so the form can still close.
                         Equip1.IO.Close()
                         If Settings.NumMultimeters = 2 Then
                              Equip2.IO.Close()
                         End If

                    Catch

                    End Try
                    ''' This code is for the heat flow controller
                    If Sp.IsOpen Then
                         ' A failure to close Sp is reported, but the form still closes because
                         ' e.Cancel is left False.
                         Try
                              Sp.Close()

                         Catch
                              MessageBox.Show("Some kind of problem.")
                         End Try
                         Exit Sub
                    End If

               End If

          End If

     End Sub

     Private Sub ConfigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigToolStripMenuItem.Click
          Setup.Visible = True
     End Sub

     ''' <summary>
     ''' Runs for all channels from one timer. ReadValues runs first, then each recording channel
     ''' gets a chart point, the time and a value shown to 3 decimals (1.23456 shows "1.235").
     ''' </summary>
     Private Sub DataCollectTimer_Tick(sender As Object, e As EventArgs) Handles DataCollectTimer.Tick
          Dim ModT As Double
          ReadValues()

          If Settings.Flag_1 Then   '' A channel running
               ' chart settings 
               Chart1.Series("SerieVal").Points.AddXY(Settings.Time1, Settings.CurrentVal1)
               Time1_text.Text = Settings.Time1
               HeatFlow_1.Text = FormatNumber((Settings.CurrentVal1), 3)
               ' A save happens only when the counter lands exactly on a multiple of 600. For
               ' example, Time1 = 1800 gives 0 and saves, while 1805 gives 5 and does not; a
               ' counter of 0 on a tick also saves.
               ModT = Settings.Time1 Mod 600
               If ModT = 0 Then
                    Save_Data(1)

               End If
          End If

          If Settings.Flag_2 Then
               Chart2.Series("SerieVal").Points.AddXY(Settings.Time2, Settings.CurrentVal2)
               Time2_text.Text = Settings.Time2
               HeatFlow_2.Text = FormatNumber((Settings.CurrentVal2), 3)
               ModT = Settings.Time2 Mod 600
               If ModT = 0 Then
                    Save_Data(2)

               End If
          End If

          If Settings.Flag_3 Then

               Chart3.Series("SerieVal").Points.AddXY(Settings.Time3, Settings.CurrentVal3)
               Time3_text.Text = Settings.Time3
               HeatFlow_3.Text = FormatNumber((Settings.CurrentVal3), 3)
               ModT = Settings.Time3 Mod 600
               If ModT = 0 Then
                    Save_Data(3)

               End If
          End If

          If Settings.Flag_4 Then

               Chart4.Series("SerieVal").Points.AddXY(Settings.Time4, Settings.CurrentVal4)
               Time4_text.Text = Settings.Time4
               HeatFlow_4.Text = FormatNumber((Settings.CurrentVal4), 3)
               ModT = Settings.Time4 Mod 600
               If ModT = 0 Then
                    Save_Data(4)

               End If
          End If
     End Sub

     ''' <summary>
     ''' Starts recording channel 1. It locks file selection, logs a numbered start event and resets
     ''' Time1 and Start_1. Setting Flag_1 is what lets the shared timer tick plot and save this
     ''' channel.
     ''' </summary>
     Private Sub Run1_Click(sender As Object, e As EventArgs) Handles Run1.Click '' Now run channel 1
          SelectFile1.Enabled = False
          Run1.Enabled = False
          Stop1.Enabled = True
          ' The calibration button is offered only if channel 1 is configured for calibration and
          ' no calibration is already running, so one runs at a time.
          If Settings.CALIB_1 Then
               If Settings.CalibRun = False Then
                    RunCalib1.Enabled = True
               End If
          End If
          Light1.Image = My.Resources.botton_ok
          Chart1.Visible = True
          Appen_1.Enabled = True
          Event_1.Enabled = True
          Settings.EventCount_1 = Settings.EventCount_1 + 1
          Events_1.Items.Add(Settings.EventCount_1 & ":  RECORD START: " & DateString & " ; " & TimeOfDay)
          Events_1.SelectedIndex = Events_1.Items.Count - 1
          ' The timer is shared by all channels; enabling it again while another channel records
          ' changes nothing.
          DataCollectTimer.Enabled = True
          Settings.Time1 = 0
          Settings.Start_1 = Now
          Settings.Flag_1 = True   ' RECORDING = True
          ' The configuration menu stays disabled while any channel records, so port and channel
          ' settings cannot change mid-run.
          ConfigToolStripMenuItem.Enabled = False
          ' Adds cursor options
          Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
          Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
          ' Very small cursor steps let a selection on the chart follow the data points almost
          ' continuously.
          Chart1.ChartAreas(0).CursorX.Interval = 0.00001
          Chart1.ChartAreas(0).CursorY.Interval = 0.00001
     End Sub

     ''' <summary>
     ''' Stops channel 1. Flag_1 is cleared before Save_Data(1), so the timer no longer adds points
     ''' once this final save is made. Run1 stays disabled; only SelectFile1 is re-enabled.
     ''' </summary>
     Private Sub Stop1_Click(sender As Object, e As EventArgs) Handles Stop1.Click
          SelectFile1.Enabled = True
          Run1.Enabled = False
          Stop1.Enabled = False
          RunCalib1.Enabled = False
          Light1.Image = My.Resources.botton_old
          Settings.EventCount_1 = Settings.EventCount_1 + 1
          Events_1.Items.Add(Settings.EventCount_1 & ":  RECORD STOP: " & DateString & " ; " & TimeOfDay)
          Events_1.SelectedIndex = Events_1.Items.Count - 1
          Appen_1.Enabled = False
          Event_1.Enabled = False
          Settings.Flag_1 = False
          Save_Data(1)
          ''''''''' ADD a security in case calibration is running.
          If Settings.CalibRun = True And Settings.CalibrationChannel = 1 Then
               Calib_Timer.Enabled = False
               Settings.CalibRun = False
               StopCalib()
               Call Settings.Settings_Calib()
          End If
          ' The timer and the config menu stay active while any other channel records. The rest of
          ' this sub runs only when channel 1 was the last channel recording.
          If Settings.Flag_2 Then
               Exit Sub

          End If
          If Settings.Flag_3 Then
               Exit Sub

          End If
          If Settings.Flag_4 Then
               Exit Sub

          End If
          ' With all channels stopped, the shared timer goes off, configuration is allowed again
          ' and the calibration count and error display are reset.
          DataCollectTimer.Enabled = False
          ConfigToolStripMenuItem.Enabled = True
          StatusLabel.Image = My.Resources.OK
          Settings.OldCalibNumber = 0  '''start over
          Errors_Broad.Text = ""

     End Sub

     ''' <summary>
     ''' Adds the typed note to channel 1's event list, stamped with the elapsed time, e.g. "5:
     ''' TIME = 1200s: sample added". An empty note is ignored and the box is cleared after use.
     ''' </summary>
     Private Sub Appen_1_Click(sender As Object, e As EventArgs) Handles Appen_1.Click
          If Event_1.Text = "" Then
               Exit Sub
          End If
          Settings.EventCount_1 = Settings.EventCount_1 + 1
          Events_1.Items.Add(Settings.EventCount_1 & ":  TIME = " & Settings.Time1 & "s: " & Event_1.Text)
          Events_1.SelectedIndex = Events_1.Items.Count - 1
          Event_1.Text = ""
     End Sub

End Class
