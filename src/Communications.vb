''' <summary>
''' Fills Settings with per-channel readings computed from each channel's Time field, while the
''' calibration calls store fixed numbers or do nothing.
''' </summary>
Module Communications

  'aqui solo simulo los datos de una senal 

  Public Sub ReadValues_old()

    ' Each term scales 1 ± cos of a harmonic of Time1, with 0.0174532925 turning degrees into
    ' radians; at Time1 = 0 this gives 2*2 + 0 + 0.15*2 + 0 = 4.3.
    Settings.CurrentVal1 = 2 * (1.0 + Math.Cos(Settings.Time1 * 0.0174532925)) + 3.2 * (1.0 - Math.Cos(2 * Settings.Time1 * 0.0174532925)) + 0.15 * (1.0 + Math.Cos(3 * Settings.Time1 * 0.0174532925)) + 1.5 * (1.0 - Math.Cos(4 * Settings.Time1 * 0.0174532925))
    Settings.CurrentVal2 = -1 * (1.0 + Math.Cos(Settings.Time2 * 0.0174532925)) + 2.2 * (1.0 - Math.Cos(2 * Settings.Time2 * 0.0174532925)) + 1.15 * (1.0 + Math.Cos(3 * Settings.Time2 * 0.0174532925)) + 3.5 * (1.0 - Math.Cos(4 * Settings.Time2 * 0.0174532925))
    Settings.CurrentVal3 = 1.4 * (1.0 + Math.Cos(Settings.Time3 * 0.0174532925)) - 5.32 * (1.0 - Math.Cos(2 * Settings.Time3 * 0.0174532925)) + 0.5 * (1.0 + Math.Cos(3 * Settings.Time3 * 0.0174532925)) + 5.5 * (1.0 - Math.Cos(4 * Settings.Time3 * 0.0174532925))
    ' Same form with other weights; at Time4 = 0 the negative third harmonic dominates: 0.2 - 20.3
    ' = -20.1.
    Settings.CurrentVal4 = 0.1 * (1.0 + Math.Cos(Settings.Time4 * 0.0174532925)) + 0.2 * (1.0 - Math.Cos(2 * Settings.Time4 * 0.0174532925)) - 10.15 * (1.0 + Math.Cos(3 * Settings.Time4 * 0.0174532925)) + 0.5 * (1.0 - Math.Cos(4 * Settings.Time4 * 0.0174532925))

  End Sub

  Public Sub StartCalib()
  End Sub

  Public Sub StopCalib()
  End Sub


  ''' <summary>
  ''' Every call stores the same constants, so calibration readings never vary.
  ''' </summary>
  Public Sub ReadCalib()

    Settings.Vcal = 0.1
    Settings.CurrCal = 0.001

  End Sub


End Module
