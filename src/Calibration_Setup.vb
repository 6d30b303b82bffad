Public Class Calibration_Setup

    Private Sub Start_Click(sender As Object, e As EventArgs) Handles Start.Click

        ' Int reads the text and drops any fraction. Every field is checked before any is saved, so
        ' text that is not a number, or a value that a Short cannot hold (above 32767), saves none.
        Try
            Dim Values = {TextBox1, TextBox6, TextBox2, TextBox3, TextBox4, TextBox5}.Select(Function(Box) CShort(Int(Box.Text))).ToArray
        Catch
            MsgBox("Calibration values must be numbers up to 32767!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        SaveSetting("MyApp", "CALIB", "NUMBER_CAL", Int(TextBox1.Text))
        Settings.NumCal = CShort(Int(TextBox1.Text))

        SaveSetting("MyApp", "CALIB", "VOLT_I", Int(TextBox6.Text))
        Settings.Volt_i = CShort(Int(TextBox6.Text))

        SaveSetting("MyApp", "CALIB", "VOLTAGE", Int(TextBox2.Text))
        Settings.Volt = CShort(Int(TextBox2.Text))

        SaveSetting("MyApp", "CALIB", "FORE", Int(TextBox3.Text))
        Settings.Fore = CShort(Int(TextBox3.Text))

        SaveSetting("MyApp", "CALIB", "MAIN", Int(TextBox4.Text))
        Settings.Main = CShort(Int(TextBox4.Text))

        SaveSetting("MyApp", "CALIB", "AFTER", Int(TextBox5.Text))
        Settings.After = CShort(Int(TextBox5.Text))


        ' Only the chosen channel's button stays enabled, now as a stop button. A channel outside
        ' 1 to 4 changes no button, yet the timer still starts.
        If Settings.CalibrationChannel = 1 Then
            PRIRALOR3.RunCalib1.Enabled = True
            PRIRALOR3.RunCalib1.Image = My.Resources._Stop
            PRIRALOR3.Light1.Image = My.Resources.botton_calib
            PRIRALOR3.RunCalib2.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
            PRIRALOR3.RunCalib3.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
            PRIRALOR3.RunCalib4.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente

        End If


        If Settings.CalibrationChannel = 2 Then
            PRIRALOR3.RunCalib2.Enabled = True
            PRIRALOR3.RunCalib2.Image = My.Resources._Stop
            PRIRALOR3.Light2.Image = My.Resources.botton_calib
            PRIRALOR3.RunCalib1.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
            PRIRALOR3.RunCalib3.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
            PRIRALOR3.RunCalib4.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
        End If

        If Settings.CalibrationChannel = 3 Then
            PRIRALOR3.RunCalib3.Enabled = True
            PRIRALOR3.RunCalib3.Image = My.Resources._Stop
            PRIRALOR3.Light3.Image = My.Resources.botton_calib
            PRIRALOR3.RunCalib1.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
            PRIRALOR3.RunCalib2.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
            PRIRALOR3.RunCalib4.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
        End If

        If Settings.CalibrationChannel = 4 Then
            PRIRALOR3.RunCalib4.Enabled = True
            PRIRALOR3.RunCalib4.Image = My.Resources._Stop
            PRIRALOR3.Light4.Image = My.Resources.botton_calib
            PRIRALOR3.RunCalib1.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
            PRIRALOR3.RunCalib2.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
            PRIRALOR3.RunCalib3.Enabled = False  ' deshabilito los otro botones para que no puedan ser activados simultaneamente
        End If

        Dim Period As Integer
        ' Main minutes become seconds, divided by 9000 and truncated, e.g. Main 5 gives 300/9000 =
        ' 0 and Main 300 gives 2.
        Period = Int(Settings.Main * 60 / (15 * 600)) 'creo el timer para leer el sensor para calibrar

        ' Keeps the tick at least one second; any Main below 150 minutes lands here.
        If Period = 0 Then Period = 1

        PRIRALOR3.Calib_Timer.Interval = Period * 1000

        PRIRALOR3.ToolStripStatusLabel7.Visible = True
        PRIRALOR3.ToolStripStatusLabel8.Visible = True
        PRIRALOR3.ToolStripStatusLabel9.Visible = True
        PRIRALOR3.ToolStripStatusLabel10.Visible = True
        ' State is reset and Init_Calib runs before the timer is enabled, so the first tick starts
        ' at point 0 of calibration 1.
        Settings.Calib_State = 1
        Settings.Start_Calib = Now
        Settings.CalibRun = True   ' aqui en True (funcionando) porque recibo los datos para hacer la calibracion
        Settings.CalibTime = 0
        Settings.PointCal = 0
        Settings.Current_Calib_Number = 1 

        PRIRALOR3.Init_Calib()

        PRIRALOR3.Calib_Timer.Enabled = True


        ' Hidden, not closed, so the same instance and its text box values are reused.
        Me.Hide()

    End Sub


    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click

     
        ' Drops edits by reloading the current values; nothing is saved.
        TextBox1.Text = Settings.NumCal
        TextBox2.Text = Settings.Volt
        TextBox3.Text = Settings.Fore
        TextBox4.Text = Settings.Main
        TextBox5.Text = Settings.After
        TextBox6.Text = Settings.Volt_i

        If Settings.CalibrationChannel = 1 Then PRIRALOR3.RunCalib1.Enabled = True
        If Settings.CalibrationChannel = 2 Then PRIRALOR3.RunCalib2.Enabled = True
        If Settings.CalibrationChannel = 3 Then PRIRALOR3.RunCalib3.Enabled = True
        If Settings.CalibrationChannel = 4 Then PRIRALOR3.RunCalib4.Enabled = True

        Me.Hide()

    End Sub

End Class
