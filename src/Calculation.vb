''' <summary>
''' Computes the total input energy for the calibration points 1 to Settings.PointCal by integrating
''' power (voltage times current) over time with the trapezoidal rule, storing it in Settings.Area.
''' For example, times 0 and 2 with powers 3 and 5 give 0.5*2*8 = 8. Slot 0 is unused. With fewer
''' than two points, Area stays 0.
''' </summary>
Module Calculation

    Public Sub Area_Calculator()


        Dim PotCount(Settings.PointCal) As Double ' CALCULATION OF THE TOTAL INPUT ENERGY

        Dim PotEnt(Settings.PointCal) As Double

        PotCount(0) = 0 : PotEnt(0) = 0


        For Settings.i = 1 To Settings.PointCal

            PotCount(Settings.i) = Settings.TimeCalib(Settings.i)

            PotEnt(Settings.i) = Settings.VoltCalib(Settings.i) * Settings.CurrCalib(Settings.i)

        Next Settings.i
        Settings.Area = 0

        For Settings.i = 1 To Settings.PointCal - 1

            Settings.Area = Settings.Area + 0.5 * (PotCount(Settings.i + 1) - PotCount(Settings.i)) * (PotEnt(Settings.i) + PotEnt(Settings.i + 1))

        Next Settings.i

    End Sub

End Module
