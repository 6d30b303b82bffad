''' <summary>
''' A settings dialog for up to four measurement channels. Done_Click checks the entries, writes
''' each one to the registry through SaveSetting and copies it to a global. It then pushes the
''' channel labels and tab states to the PRIRALOR3 form and restarts its communications.
''' Cancel_Click reloads the stored values into the controls without touching the globals. Changing
''' the multimeter count or either COM number rebuilds the four COM drop-downs through Update_COMMS.
''' BtnConnect toggles PRIRALOR3's serial port Sp, using its own caption as the open/closed state.
''' </summary>
Public Class Setup

        ''' <summary>
        ''' Each value is written to the registry and copied to its global. Int throws on
        ''' non-numeric text, and a Ch or Endo box with no item selected has a null SelectedItem.
        ''' Both are checked first, so either case saves nothing.
        ''' </summary>
        Private Sub Done_Click(sender As Object, e As EventArgs) Handles Done.Click
        Try
            ' CShort also throws for a number outside the Short range, such as 40000, so that case
            ' is rejected too. Int drops any fraction first, so "3.7" passes: the registry then
            ' keeps the text "3.7" while the global gets 3. Both arrays are thrown away, because
            ' only the exception matters.
            Dim Numbers = {CShort(Int(ComboBox1.Text)), CShort(Int(COM1.Text)), CShort(Int(COM2.Text)), CShort(Int(COM3.Text)), CShort(Int(COM4.Text))}
            Dim Items = {Ch1, Ch2, Ch3, Ch4, Endo1, Endo2, Endo3, Endo4}.Select(Function(Box) Box.SelectedItem.ToString).ToArray
        Catch
            MsgBox("COM values must be numbers, and Channel and Endothermic values chosen from their lists!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        SaveSetting("MyApp", "SETUP", "ComboBox1", ComboBox1.Text)
        NumMultimeters = Int(ComboBox1.Text)
        SaveSetting("MyApp", "SETUP", "COMMS1", COMMS1.Value)
        COMMS_1 = Int(COMMS1.Value)
        SaveSetting("MyApp", "SETUP", "COMMS2", COMMS2.Value)
        COMMS_2 = Int(COMMS2.Value)

        SaveSetting("MyApp", "SETUP", "COM1", COM1.Text)
        COMM1 = Int(COM1.Text)
        SaveSetting("MyApp", "SETUP", "COM2", COM2.Text)
        COMM2 = Int(COM2.Text)
        SaveSetting("MyApp", "SETUP", "COM3", COM3.Text)
        COMM3 = Int(COM3.Text)
        SaveSetting("MyApp", "SETUP", "COM4", COM4.Text)
        COMM4 = Int(COM4.Text)

        SaveSetting("MyApp", "SETUP", "CHAN1", Ch1.SelectedItem.ToString)
        CHAN1 = Ch1.SelectedItem.ToString
        SaveSetting("MyApp", "SETUP", "CHAN2", Ch2.SelectedItem.ToString)
        CHAN2 = Ch2.SelectedItem.ToString
        SaveSetting("MyApp", "SETUP", "CHAN3", Ch3.SelectedItem.ToString)
        CHAN3 = Ch3.SelectedItem.ToString
        SaveSetting("MyApp", "SETUP", "CHAN4", Ch4.SelectedItem.ToString)
        CHAN4 = Ch4.SelectedItem.ToString

        SaveSetting("MyApp", "SETUP", "LABL1", ChLabel1.Text)
        Label_1 = ChLabel1.Text
        SaveSetting("MyApp", "SETUP", "LABL2", ChLabel2.Text)
        Label_2 = ChLabel2.Text
        SaveSetting("MyApp", "SETUP", "LABL3", ChLabel3.Text)
        Label_3 = ChLabel3.Text
        SaveSetting("MyApp", "SETUP", "LABL4", ChLabel4.Text)
        Label_4 = ChLabel4.Text

        SaveSetting("MyApp", "SETUP", "ENDO1", Endo1.SelectedItem.ToString)
        ENDO_1 = Endo1.SelectedItem.ToString
        SaveSetting("MyApp", "SETUP", "ENDO2", Endo2.SelectedItem.ToString)
        ENDO_2 = Endo2.SelectedItem.ToString
        SaveSetting("MyApp", "SETUP", "ENDO3", Endo3.SelectedItem.ToString)
        ENDO_3 = Endo3.SelectedItem.ToString
        SaveSetting("MyApp", "SETUP", "ENDO4", Endo4.SelectedItem.ToString)
        ENDO_4 = Endo4.SelectedItem.ToString

        ' SaveSetting stores a Boolean as the text "True" or "False", which Cancel_Click later
        ' turns back into Checked.
        SaveSetting("MyApp", "SETUP", "CALIB1", Calib1.Checked)
        CALIB_1 = Calib1.Checked
        SaveSetting("MyApp", "SETUP", "CALIB2", Calib2.Checked)
        CALIB_2 = Calib2.Checked
        SaveSetting("MyApp", "SETUP", "CALIB3", Calib3.Checked)
        CALIB_3 = Calib3.Checked
        SaveSetting("MyApp", "SETUP", "CALIB4", Calib4.Checked)
        CALIB_4 = Calib4.Checked

        SaveSetting("MyApp", "SETUP", "Chn1_Use", UseChn1.Checked)
        Ch1Use = UseChn1.Checked
        SaveSetting("MyApp", "SETUP", "Chn2_Use", UseChn2.Checked)
        Ch2Use = UseChn2.Checked
        SaveSetting("MyApp", "SETUP", "Chn3_Use", UseChn3.Checked)
        Ch3Use = UseChn3.Checked
        SaveSetting("MyApp", "SETUP", "Chn4_Use", UseChn4.Checked)
        Ch4Use = UseChn4.Checked

        SaveSetting("MyApp", "SETUP", "DCCOM", DCCOM.Value)
        DC_COM = DCCOM.Value
        SaveSetting("MyApp", "SETUP", "MULTICOM", MULTCOM.Value)
        MULTI_COM = MULTCOM.Value

        ' No global is set here because CheckTRIT_CheckedChanged already keeps Trit_Mem equal to
        ' the box.
        SaveSetting("MyApp", "SETUP", "TRIT", CheckTRIT.Checked)

        ' Tab pages 0 to 3 stand for channels 1 to 4, so PRIRALOR3's TabControl needs at least
        ' four pages or these indexers throw.
        PRIRALOR3.COMM_1_Label.Text = Label_1
        PRIRALOR3.TabControl.TabPages(0).Text = Label_1
        PRIRALOR3.COMM_2_Label.Text = Label_2
        PRIRALOR3.TabControl.TabPages(1).Text = Label_2
        PRIRALOR3.COMM_3_Label.Text = Label_3
        PRIRALOR3.TabControl.TabPages(2).Text = Label_3
        PRIRALOR3.COMM_4_Label.Text = Label_4
        PRIRALOR3.TabControl.TabPages(3).Text = Label_4
        ' TABs_Control reads the Ch1Use to Ch4Use globals, so it must run after they are assigned
        ' above.
        TABs_Control ' this enables or disables tabs depending on which channels are used

        Settings_Calib() ' updates the electrical calibration

        ' The closing handler runs first and Start_Communications second, each in its own empty
        ' Try. Any exception from either is dropped, so the dialog still hides.
        Try
            PRIRALOR3.PRIRALOR3_FormClosing(sender, e)
        Catch
        End Try
        Try
            PRIRALOR3.Start_Communications()
        Catch
        End Try
        ' Hide rather than Close keeps the form and its control values for the next time it is
        ' shown.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Discards edits by reloading the last saved values, with the given defaults when none exist.
    ''' The globals are left unchanged, but for Trit_Mem, which follows the reloaded TRIT box.
    ''' </summary>
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click

        ' Setting the count may fire ComboBox1_SelectedIndexChanged, and setting COMMS1 or COMMS2
        ' fires Update_COMMS. Either one rewrites COM1 to COM4, so those four are reloaded after
        ' these lines. A stored value that is not numeric makes Int throw, and this method has no
        ' Try.
        ComboBox1.Text = Int(GetSetting("MyApp", "SETUP", "ComboBox1", "2"))
        COMMS1.Value = Int(GetSetting("MyApp", "SETUP", "COMMS1", "10"))
        COMMS2.Value = Int(GetSetting("MyApp", "SETUP", "COMMS2", "20"))

        COM1.Text = Int(GetSetting("MyApp", "SETUP", "COM1", "10"))
        COM2.Text = Int(GetSetting("MyApp", "SETUP", "COM2", "20"))
        COM3.Text = Int(GetSetting("MyApp", "SETUP", "COM3", "20"))
        COM4.Text = Int(GetSetting("MyApp", "SETUP", "COM4", "10"))

        ' Setting Text on these boxes does not check the value against their lists. An invalid
        ' value only surfaces when Done_Click finds no SelectedItem.
        Ch1.Text = GetSetting("MyApp", "SETUP", "CHAN1", "Ch1")
        Ch2.Text = GetSetting("MyApp", "SETUP", "CHAN2", "Ch2")
        Ch3.Text = GetSetting("MyApp", "SETUP", "CHAN3", "Ch3")
        Ch4.Text = GetSetting("MyApp", "SETUP", "CHAN4", "Ch4")

        ChLabel1.Text = GetSetting("MyApp", "SETUP", "LABL1", "Flow Cell")
        ChLabel2.Text = GetSetting("MyApp", "SETUP", "LABL2", "TAM 1")
        ChLabel3.Text = GetSetting("MyApp", "SETUP", "LABL3", "TAM 2")
        ChLabel4.Text = GetSetting("MyApp", "SETUP", "LABL4", "TAM 4")

        Endo1.Text = GetSetting("MyApp", "SETUP", "ENDO1", "YES")
        Endo2.Text = GetSetting("MyApp", "SETUP", "ENDO2", "YES")
        Endo3.Text = GetSetting("MyApp", "SETUP", "ENDO3", "YES")
        Endo4.Text = GetSetting("MyApp", "SETUP", "ENDO4", "YES")

        Calib1.Checked = GetSetting("MyApp", "SETUP", "CALIB1", "true")
        Calib2.Checked = GetSetting("MyApp", "SETUP", "CALIB2", "false")
        Calib3.Checked = GetSetting("MyApp", "SETUP", "CALIB3", "true")
        Calib4.Checked = GetSetting("MyApp", "SETUP", "CALIB4", "false")

        ' After ComboBox1, whose change re-checks channels 3 and 4. Reloading CheckTRIT also puts
        ' Trit_Mem back through CheckTRIT_CheckedChanged.
        UseChn1.Checked = GetSetting("MyApp", "SETUP", "Chn1_Use", "true")
        UseChn2.Checked = GetSetting("MyApp", "SETUP", "Chn2_Use", "true")
        UseChn3.Checked = GetSetting("MyApp", "SETUP", "Chn3_Use", "true")
        UseChn4.Checked = GetSetting("MyApp", "SETUP", "Chn4_Use", "true")
        CheckTRIT.Checked = GetSetting("MyApp", "SETUP", "TRIT", "False")

        DCCOM.Value = Int(GetSetting("MyApp", "SETUP", "DCCOM", "6"))
        MULTCOM.Value = Int(GetSetting("MyApp", "SETUP", "MULTICOM", "7"))

        ' The globals are unchanged here, so the tabs and calibration keep matching the last saved
        ' state.
        TABs_Control ' this disables or enables tabs depending on which channels are used
        Settings_Calib() ' updates the electrical calibration

        Me.Hide()

    End Sub

    ''' <summary>
    ''' The port name and baud rate are saved only after Open succeeds. They go to the "Setting"
    ''' section, not "SETUP".
    ''' </summary>
    Private Sub BtnConnect_Click(sender As Object, e As EventArgs) Handles BtnConnect.Click

        With PRIRALOR3
            If BtnConnect.Text = "Connect" Then
                Try
                    ' With no baud or port selected, SelectedItem is Nothing and ToString throws.
                    ' The same Catch handles that as well as a failed Open.
                    .Sp.BaudRate = CInt(cmbBaud.SelectedItem.ToString)
                    .Sp.PortName = cmbPort.SelectedItem.ToString
                    .Sp.Encoding = System.Text.Encoding.Default
                    ' The line format is fixed at 8 data bits, no parity, one stop bit, no
                    ' handshake, with RTS raised.
                    .Sp.DataBits = 8
                    .Sp.Parity = System.IO.Ports.Parity.None
                    .Sp.StopBits = System.IO.Ports.StopBits.One
                    .Sp.Handshake = System.IO.Ports.Handshake.None
                    .Sp.RtsEnable = True

                    .Sp.Open()
                    If .Sp.IsOpen Then
                        cmbPort.Enabled = False
                        cmbBaud.Enabled = False
                        BtnConnect.Enabled = True
                        BtnConnect.Text = "Disconnect"
                        SaveSetting("MyApp", "Setting",
                        "cmbBaud", cmbBaud.Text)
                        SaveSetting("MyApp", "Setting",
                        "cmbPort", cmbPort.Text)
                    End If
                Catch
                    MsgBox("Error connecting!", MsgBoxStyle.Critical)
                    .Sp.Close()
                End Try
            Else
                .Sp.Close()
                BtnConnect.Text = "Connect"
                cmbPort.Enabled = True
                cmbBaud.Enabled = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Trit_Mem is set before Settings_trit runs in both branches, so Settings_trit always sees the
    ''' new state.
    ''' </summary>
    Private Sub CheckTRIT_CheckedChanged(sender As Object, e As EventArgs) Handles CheckTRIT.CheckedChanged

        If CheckTRIT.Checked = True Then
            GroupTrit.Enabled = True
            Trit_Mem = True
            Settings_trit()
        Else
            GroupTrit.Enabled = False
            Trit_Mem = False
            Settings_trit()
        End If

    End Sub

    ''' <summary>
    ''' Val reads the leading number of the text. Only exactly 1 takes the first branch; an empty
    ''' box gives 0 and takes the second branch, enabling everything.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        If Val(ComboBox1.Text) = 1 Then
            COMMS2.Enabled = False

            COM3.Enabled = False
            COM4.Enabled = False

            Ch3.Enabled = False
            Ch4.Enabled = False

            ChLabel3.Enabled = False
            ChLabel4.Enabled = False

            UseChn3.Enabled = False
            UseChn4.Enabled = False

            ' Only the checkboxes are cleared here. Ch3Use and Ch4Use change only when Done_Click
            ' saves.
            UseChn3.Checked = False
            UseChn4.Checked = False

            Calib3.Enabled = False
            Calib4.Enabled = False

            Endo3.Enabled = False
            Endo4.Enabled = False

        Else
            COMMS2.Enabled = True

            COM3.Enabled = True
            COM4.Enabled = True

            Ch3.Enabled = True
            Ch4.Enabled = True

            ChLabel3.Enabled = True
            ChLabel4.Enabled = True

            UseChn3.Enabled = True
            UseChn4.Enabled = True

            ' Any count other than 1 re-checks channels 3 and 4, overriding earlier unchecks of
            ' those boxes.
            UseChn3.Checked = True
            UseChn4.Checked = True

            Calib3.Enabled = True
            Calib4.Enabled = True

            Endo3.Enabled = True
            Endo4.Enabled = True

        End If

        ' This runs after the enabling step so the COM lists match the new count.
        Update_COMMS()

    End Sub

    ''' <summary>
    ''' All four lists are cleared and rebuilt, so any earlier pick in COM1 to COM4 is replaced by a
    ''' default.
    ''' </summary>
    Public Sub Update_COMMS()

        COM1.Items.Clear()
        COM2.Items.Clear()
        COM3.Items.Clear()
        COM4.Items.Clear()

        ' With one multimeter, COM1 and COM2 both offer only COMMS1, and COM3 and COM4 get no
        ' items.
        If Val(ComboBox1.Text) = 1 Then
            COM1.Items.Add(COMMS1.Value)
            COM1.Text = COMMS1.Value

            COM2.Items.Add(COMMS1.Value)
            COM2.Text = COMMS1.Value
        Else

            ' Example: COMMS1 = 10 and COMMS2 = 20 give every box the choices 10 and 20. COM1 and
            ' COM2 show 10, and COM3 and COM4 show 20.
            COM1.Items.Add(COMMS1.Value)
            COM1.Items.Add(COMMS2.Value)
            COM1.Text = COMMS1.Value

            COM2.Items.Add(COMMS1.Value)
            COM2.Items.Add(COMMS2.Value)
            COM2.Text = COMMS1.Value

            COM3.Items.Add(COMMS1.Value)
            COM3.Items.Add(COMMS2.Value)
            COM3.Text = COMMS2.Value

            COM4.Items.Add(COMMS1.Value)
            COM4.Items.Add(COMMS2.Value)
            COM4.Text = COMMS2.Value
        End If

    End Sub

    ''' <summary>
    ''' Each tab's Enabled simply copies its channel's global flag, so unsaved edits in the dialog
    ''' have no effect here.
    ''' </summary>
    Public Sub TABs_Control()
        If Ch1Use Then
            PRIRALOR3.TabControl.TabPages(0).Enabled = True
        Else
            PRIRALOR3.TabControl.TabPages(0).Enabled = False
        End If
        If Ch2Use Then
            PRIRALOR3.TabControl.TabPages(1).Enabled = True
        Else
            PRIRALOR3.TabControl.TabPages(1).Enabled = False
        End If
        If Ch3Use Then
            PRIRALOR3.TabControl.TabPages(2).Enabled = True
        Else
            PRIRALOR3.TabControl.TabPages(2).Enabled = False
        End If
        If Ch4Use Then
            PRIRALOR3.TabControl.TabPages(3).Enabled = True
        Else
            PRIRALOR3.TabControl.TabPages(3).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Any change to either COM number rebuilds the lists, resetting the per-channel COM choices.
    ''' </summary>
    Private Sub COMMS1_ValueChanged(sender As Object, e As EventArgs) Handles COMMS1.ValueChanged
        Update_COMMS()
    End Sub

    Private Sub COMMS2_ValueChanged(sender As Object, e As EventArgs) Handles COMMS2.ValueChanged
        Update_COMMS()
    End Sub
End Class
