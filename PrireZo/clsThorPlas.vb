''' <summary>
''' Computes interference, clearances, wall-thickness limits and groove sizes for a sleeve from
''' input fields a caller sets first: shaft and housing diameters, housing length, service type,
''' groove style, maximum temperature, bearing pressure, velocity and thermal coefficient.
''' ThorPlasCalc is the only public entry; it runs the private steps in a fixed order, and each step
''' writes a public tpl field that later steps read back, so those fields are the shared state.
''' Shaft diameter sets the wall limits and interference bands, and the wall left after grooving
''' picks the final interference. The constructor only labels the groove fields.
''' </summary>
Public Class clsThorPlas

    ''' <summary>
    ''' Set by DiaInterference; a service code outside 1 to 9 leaves it at whatever value it held
    ''' before, and ThorPlasCalc still scales that value into tplDiaBoreClosure.
    ''' </summary>
    Public tplInterference As New clsDimension
    ''' <summary>
    ''' Increased and normal interference come in pairs, one pair per pressure level;
    ''' DiaInterference applies the normal value at the ideal wall and the increased value at the
    ''' minimum wall.
    ''' </summary>
    Public tplIncreasedInterLowPress As New clsDimension
    Public tplIncreasedInterMiddlePress As New clsDimension
    Public tplIncreasedInterHighPress As New clsDimension
    Public tplNormInterLowPress As New clsDimension
    Public tplNormInterMiddlePress As New clsDimension
    Public tplNormInterHighPress As New clsDimension
    Public tplDiaThermalExpan As New clsDimension
    Public tplDiaWaterSwell As New clsDimension
    Public tplDiaBoreClosure As New clsDimension
    Public tplBoreCloseFactor As New clsNumber
    Public tplDiaRunClearance As New clsDimension
    Public tplMinWallThickness As New clsDimension
    Public tplidealWallThickness As New clsDimension
    Public tplMaxWallThickness As New clsDimension
    Public tplActualWallThickness As New clsDimension
    ''' <summary>
    ''' Filled by ThorPlasDefaultPress; no later step in this class reads it, because
    ''' DiaInterference chooses its own fallback pressure.
    ''' </summary>
    Public tplDefaultPress As New clsPressure
    Public tplAxialThermalExpan As New clsDimension
    Public tplAxialWaterSwell As New clsDimension
    Public tplNumberOfGrooves As Integer
    ''' <summary>
    ''' Declared without a type, so it holds an Object; ThorPlasCalc stores pressure times velocity
    ''' times 60 in it.
    ''' </summary>
    Public tplPV

    Public tplGrooveRadius As New clsDimension
    Public tplGrooveDepth As New clsDimension
    Public tplRadiusEdgeGroove As New clsDimension

    Public tplShaftDia As New clsDimension
    Public tplHousDia As New clsDimension
    Public tplHousLength As New clsDimension
    Public tplBearingPressure As New clsPressure
    Public tplCoefficientThermal As New clsNumber
    Public tplVelocity As New clsSpeed
    ''' <summary>
    ''' Service code 1 to 9; it selects the fallback pressure, how many pressure bands apply and the
    ''' clearance factor. Any other value makes DiaInterference and ThorPlasDefaultPress return
    ''' without writing.
    ''' </summary>
    Public tplTypeOfService As Integer
    ''' <summary>
    ''' Groove style; 1 sets the groove depth to 0 and keeps ActualWall from subtracting any depth.
    ''' </summary>
    Public tplStylOfGroov As Integer
    Public tplMaxOperTemp As New clsTemperature
    Public tplMinOperTemp As New clsTemperature

    Public tplMachShopTemp As New clsTemperature

    ''' <summary>
    ''' The increased value is linear in housing diameter, with constants picked by the shaft
    ''' diameter read through Geti. Example: a shaft of 5 on that reading and a housing of 100 give
    ''' 0.125 + 0.002984 × 100 = 0.4234, against a normal value of 0.05 + 0.002 × 100 = 0.25.
    ''' </summary>
    Private Sub IncreasedInterferenceLowPress()
        Dim IncreasedInter As New clsDimension
        Dim sngShaftDiaI As Single = tplShaftDia.Geti
        If sngShaftDiaI <= 3 Then
            IncreasedInter.SetM(0.05 + 0.00397 * tplHousDia.GetM)
        ElseIf sngShaftDiaI <= 9 Then
            IncreasedInter.SetM(0.125 + 0.002984 * tplHousDia.GetM)
        ElseIf sngShaftDiaI <= 16 Then
            IncreasedInter.SetM(0.1574 + 0.002843 * tplHousDia.GetM)
        ElseIf sngShaftDiaI > 16 Then
            IncreasedInter.SetM(0.5 + 0.002 * tplHousDia.GetM)
        End If
        tplIncreasedInterLowPress.SetM(IncreasedInter.GetM)
        tplNormInterLowPress.SetM(0.05 + 0.002 * tplHousDia.GetM)
    End Sub
    ''' <summary>
    ''' Increased and normal use the same formula here, so at middle pressure the interpolation in
    ''' DiaInterference adds nothing, and the interference is 0.05 + 0.0034 × housing diameter
    ''' whatever the wall.
    ''' </summary>
    Private Sub IncreasedInterferenceMiddlePress()
        tplIncreasedInterMiddlePress.SetM(0.05 + 0.0034 * tplHousDia.GetM)
        tplNormInterMiddlePress.SetM(0.05 + 0.0034 * tplHousDia.GetM)
    End Sub
    ''' <summary>
    ''' High-pressure counterpart with three shaft ranges. The middle range has no constant term, so
    ''' a housing of 100 gives 0.7125.
    ''' </summary>
    Private Sub IncreasedInterferenceHighPress()
        Dim IncreasedInter As New clsDimension
        Dim sngShaftDiaI As Single = tplShaftDia.Geti
        If sngShaftDiaI <= 3 Then
            IncreasedInter.SetM(0.05 + 0.00647 * tplHousDia.GetM)
        ElseIf sngShaftDiaI <= 9 Then
            IncreasedInter.SetM(0.007125 * tplHousDia.GetM)
        ElseIf sngShaftDiaI > 9 Then
            IncreasedInter.SetM(0.6 + 0.0045 * tplHousDia.GetM)
        End If
        tplIncreasedInterHighPress.SetM(IncreasedInter.GetM)
        tplNormInterHighPress.SetM(0.05 + 0.0045 * tplHousDia.GetM)
    End Sub
    ''' <summary>
    ''' Picks a pressure band from the bearing pressure, or from a per-service fallback when the
    ''' input is 0, then sets the interference. A wall at or above ideal gets the band's normal
    ''' formula. A thinner wall interpolates from normal at the ideal wall toward increased at the
    ''' minimum wall, and a wall below the minimum extrapolates past the increased value.
    ''' </summary>
    Private Sub DiaInterference()
        Dim bearingpressure As New clsPressure
        Select Case tplTypeOfService
            Case 1, 2 'piston
                ' IIf evaluates both arms and returns Object; only an input of exactly 0 switches
                ' to the fallback. Band edges are strict, so a pressure equal to a threshold falls
                ' into the next band up.
                bearingpressure.SetM(IIf((tplBearingPressure.GetM = 0), SternTubeBrgPress, tplBearingPressure.GetM))
                If bearingpressure.GetM < ThorPlasBrgPressLow Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        ' The fraction (actual − ideal)/(minimum − ideal) is 0 at the ideal wall
                        ' and 1 at the minimum. Example: ideal 3, minimum 2, actual 2.5, normal
                        ' 0.25 and increased 0.4234 give 0.25 + 0.1734 × 0.5 = 0.3367.
                        tplInterference.SetM(tplNormInterLowPress.GetM + (tplIncreasedInterLowPress.GetM - tplNormInterLowPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.002 * tplHousDia.GetM)
                    End If
                ElseIf bearingpressure.GetM < ThorPlasBrgPressMiddle Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterMiddlePress.GetM + (tplIncreasedInterMiddlePress.GetM - tplNormInterMiddlePress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0034 * tplHousDia.GetM)
                    End If
                Else
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterHighPress.GetM + (tplIncreasedInterHighPress.GetM - tplNormInterHighPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0045 * tplHousDia.GetM)
                    End If
                End If
            ' These services have only two bands. Any pressure below the middle threshold uses the
            ' middle band, so the low band never applies.
            Case 3, 4 ' Rotating
                bearingpressure.SetM(IIf((tplBearingPressure.GetM = 0), ThorPlasRudderPress, tplBearingPressure.GetM))
                If bearingpressure.GetM < ThorPlasBrgPressMiddle Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterMiddlePress.GetM + (tplIncreasedInterMiddlePress.GetM - tplNormInterMiddlePress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0034 * tplHousDia.GetM)
                    End If
                Else
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterHighPress.GetM + (tplIncreasedInterHighPress.GetM - tplNormInterHighPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0045 * tplHousDia.GetM)
                    End If
                End If
            Case 5, 6 'Oscillating
                bearingpressure.SetM(IIf((tplBearingPressure.GetM = 0), PumpBrgPress, tplBearingPressure.GetM))
                If bearingpressure.GetM < ThorPlasBrgPressLow Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterLowPress.GetM + (tplIncreasedInterLowPress.GetM - tplNormInterLowPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.002 * tplHousDia.GetM)
                    End If
                ElseIf bearingpressure.GetM < ThorPlasBrgPressMiddle Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterMiddlePress.GetM + (tplIncreasedInterMiddlePress.GetM - tplNormInterMiddlePress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0034 * tplHousDia.GetM)
                    End If
                Else
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterHighPress.GetM + (tplIncreasedInterHighPress.GetM - tplNormInterHighPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0045 * tplHousDia.GetM)
                    End If
                End If
            Case 7 'Reciprocating
                ' The fallback here is the literal 31, the same value ThorPlasDefaultPress stores
                ' for service 7.
                bearingpressure.SetM(IIf((tplBearingPressure.GetM = 0), 31, tplBearingPressure.GetM))
                If bearingpressure.GetM < ThorPlasBrgPressMiddle Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterMiddlePress.GetM + (tplIncreasedInterMiddlePress.GetM - tplNormInterMiddlePress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0034 * tplHousDia.GetM)
                    End If
                Else
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterHighPress.GetM + (tplIncreasedInterHighPress.GetM - tplNormInterHighPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0045 * tplHousDia.GetM)
                    End If
                End If
            Case 8 'Bushing
                bearingpressure.SetM(IIf((tplBearingPressure.GetM = 0), FullRotationPress, tplBearingPressure.GetM))
                If bearingpressure.GetM < ThorPlasBrgPressLow Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterLowPress.GetM + (tplIncreasedInterLowPress.GetM - tplNormInterLowPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.002 * tplHousDia.GetM)
                    End If
                ElseIf bearingpressure.GetM < ThorPlasBrgPressMiddle Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterMiddlePress.GetM + (tplIncreasedInterMiddlePress.GetM - tplNormInterMiddlePress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0034 * tplHousDia.GetM)
                    End If
                Else
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterHighPress.GetM + (tplIncreasedInterHighPress.GetM - tplNormInterHighPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0045 * tplHousDia.GetM)
                    End If
                End If
            Case 9 'Bushing
                bearingpressure.SetM(IIf((tplBearingPressure.GetM = 0), VerticalTurbinePress, tplBearingPressure.GetM))
                If bearingpressure.GetM < ThorPlasBrgPressLow Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterLowPress.GetM + (tplIncreasedInterLowPress.GetM - tplNormInterLowPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.002 * tplHousDia.GetM)
                    End If
                ElseIf bearingpressure.GetM < ThorPlasBrgPressMiddle Then
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterMiddlePress.GetM + (tplIncreasedInterMiddlePress.GetM - tplNormInterMiddlePress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0034 * tplHousDia.GetM)
                    End If
                Else
                    If tplActualWallThickness.GetM < tplidealWallThickness.GetM Then
                        tplInterference.SetM(tplNormInterHighPress.GetM + (tplIncreasedInterHighPress.GetM - tplNormInterHighPress.GetM) * (tplActualWallThickness.GetM - tplidealWallThickness.GetM) / (tplMinWallThickness.GetM - tplidealWallThickness.GetM))
                    Else
                        tplInterference.SetM(0.05 + 0.0045 * tplHousDia.GetM)
                    End If
                End If
            Case Else
                Exit Sub

        End Select

    End Sub
    ''' <summary>
    ''' (housing − shaft) × coefficient × (GetC reading − 21). Example: 100 and 80 with a
    ''' coefficient of 0.0001 at 61 give 20 × 0.0001 × 40 = 0.08.
    ''' </summary>
    Private Sub DiaThermalExpansion()
        tplDiaThermalExpan.SetM((tplHousDia.GetM - tplShaftDia.GetM) * tplCoefficientThermal.GetValue * (tplMaxOperTemp.GetC - 21))
        ' Below 21 the product turns negative. The floor of 0.001, checked and set through
        ' Geti/Seti, keeps it positive.
        If tplDiaThermalExpan.Geti < 0.001 Then
            tplDiaThermalExpan.Seti(0.001)
        End If
    End Sub
    ''' <summary>
    ''' Swell on the radial wall (housing − shaft)/2. Its factor is 0.00313 at or below 21 and rises
    ''' by 0.0000315 per degree above that. Example: a wall of 10 at 41 gives (0.00313 + 0.00063) ×
    ''' 10 = 0.0376. Both branches agree at exactly 21.
    ''' </summary>
    Private Sub DiaWaterSwell()
        If tplMaxOperTemp.GetC < 21 Then
            tplDiaWaterSwell.SetM(0.00313 * (tplHousDia.GetM - tplShaftDia.GetM) / 2)
        Else
            tplDiaWaterSwell.SetM((0.00313 + 0.0000315 * (tplMaxOperTemp.GetC - 21)) * (tplHousDia.GetM - tplShaftDia.GetM) / 2)
        End If

    End Sub
    ''' <summary>
    ''' Clearance is 0.15% of the shaft for services 1, 2, 5, 6, 8 and 9 and 0.1% otherwise, never
    ''' below 0.07. Example: a shaft of 40 gives 0.06, which is raised to 0.07; a shaft of 100 gives
    ''' 0.15.
    ''' </summary>
    Private Sub DiaRunClearance()
        Select Case tplTypeOfService
            Case 1, 2, 5, 6, 8, 9 'piston
                tplDiaRunClearance.SetM(0.0015 * tplShaftDia.GetM)
            Case Else
                tplDiaRunClearance.SetM(0.001 * tplShaftDia.GetM)
        End Select
        If tplDiaRunClearance.GetM < 0.07 Then tplDiaRunClearance.SetM(0.07)
    End Sub
    ''' <summary>
    ''' Unlike the diametral value, this has no floor and turns negative when the GetC reading is
    ''' below 21.
    ''' </summary>
    Private Sub AxialThermalExpansion()
        tplAxialThermalExpan.SetM(tplHousLength.GetM * tplCoefficientThermal.GetValue * (tplMaxOperTemp.GetC - 21))
    End Sub
    ''' <summary>
    ''' A fixed 0.15% of housing length, independent of temperature.
    ''' </summary>
    Private Sub AxialWaterSwell()
        tplAxialWaterSwell.SetM(0.0015 * tplHousLength.GetM)
    End Sub
    ''' <summary>
    ''' The radius is 3 up to a shaft of 80 and 4 above, and the depth equals the radius unless the
    ''' style is 1. If the wall (housing − shaft)/2 cannot hold the minimum wall plus that depth,
    ''' the depth becomes wall − minimum − half the sum of thermal expansion, swell and clearance,
    ''' never below 2. Those three steps and MinimumWallThickness must therefore run first.
    ''' </summary>
    Private Sub CalcGrooveRadiusDepth()

        tplGrooveDepth.SetM(0)
        tplGrooveRadius.SetM(0)
        Dim sngShaftDiaM As Single = tplShaftDia.GetM
        If sngShaftDiaM <= 30 Then
            tplGrooveRadius.SetM(3)
        ElseIf sngShaftDiaM <= 50 Then
            tplGrooveRadius.SetM(3)
        ElseIf sngShaftDiaM <= 80 Then
            tplGrooveRadius.SetM(3)
        ElseIf sngShaftDiaM <= 120 Then
            tplGrooveRadius.SetM(4)
        ElseIf sngShaftDiaM <= 200 Then
            tplGrooveRadius.SetM(4)
        Else
            tplGrooveRadius.SetM(4)
        End If
        If tplStylOfGroov = 1 Then
            tplGrooveDepth.SetM(0)
        Else
            tplGrooveDepth.SetM(tplGrooveRadius.GetM)
        End If

        ' Example: a wall of 5, a minimum of 3 and a depth of 3 fail this test; 5 − 3 − (0.08 +
        ' 0.0376 + 0.07)/2 ≈ 1.91, which is raised to 2. Style 1 can also reach this branch, but
        ' ActualWall ignores depth for that style.
        If (tplHousDia.GetM - tplShaftDia.GetM) / 2 < tplMinWallThickness.GetM + tplGrooveDepth.GetM Then
            tplGrooveDepth.SetM((tplHousDia.GetM - tplShaftDia.GetM) / 2 - tplMinWallThickness.GetM - (tplDiaThermalExpan.GetM + tplDiaWaterSwell.GetM + tplDiaRunClearance.GetM) / 2)
            If tplGrooveDepth.GetM < 2 Then tplGrooveDepth.SetM(2)
        End If
    End Sub
    ''' <summary>
    ''' The shaft is rounded to one decimal before banding, so 30.04 counts as 30 and gets 3
    ''' grooves, while 30.06 becomes 30.1 and gets 4. Anything above 160 gets 10.
    ''' </summary>
    Private Sub NumberOfGrooves()
        Dim dblShaftDiaM As Double = Math.Round(tplShaftDia.GetM, 1)
        If dblShaftDiaM <= 30 Then
            tplNumberOfGrooves = 3
        ElseIf dblShaftDiaM <= 50 Then
            tplNumberOfGrooves = 4
        ElseIf dblShaftDiaM <= 80 Then
            tplNumberOfGrooves = 6
        ElseIf dblShaftDiaM <= 120 Then
            tplNumberOfGrooves = 6
        ElseIf dblShaftDiaM <= 160 Then
            tplNumberOfGrooves = 8
        ElseIf dblShaftDiaM <= 200 Then
            tplNumberOfGrooves = 10
        ElseIf dblShaftDiaM <= 300 Then
            tplNumberOfGrooves = 10
        Else
            tplNumberOfGrooves = 10
        End If

    End Sub
    ''' <summary>
    ''' Uses the Geti reading: linear up to 3, a cubic up to 16, then flat at 0.768. At 3 the line
    ''' gives 0.21 and the cubic about 0.211. At 16 the cubic gives about 0.770, so the pieces
    ''' nearly meet.
    ''' </summary>
    Private Sub MaximumWallThickness()
        Dim sngShaftDiaI As Single = tplShaftDia.Geti
        If sngShaftDiaI <= 3 Then
            tplMaxWallThickness.Seti(0.03 * tplShaftDia.Geti + 0.12)
        ElseIf sngShaftDiaI <= 16 Then
            tplMaxWallThickness.Seti(-0.0002261 * tplShaftDia.Geti ^ 3 + 0.0047532 * tplShaftDia.Geti ^ 2 + 0.02345 * tplShaftDia.Geti + 0.104)
        ElseIf sngShaftDiaI > 16 Then
            tplMaxWallThickness.Seti(0.768)
        End If
    End Sub
    ''' <summary>
    ''' Uses the Geti reading: 0.1 up to 1, 0.109 up to 2, a cubic up to 18, then a rise of 0.03211
    ''' per unit from 0.578. The cubic gives about 0.109 at 2 and about 0.578 at 18, so the pieces
    ''' join.
    ''' </summary>
    Private Sub MinimumWallThickness()
        Dim sngShaftDiaI As Single = tplShaftDia.Geti
        If sngShaftDiaI <= 1 Then
            tplMinWallThickness.Seti(0.1)
        ElseIf sngShaftDiaI <= 2 Then
            tplMinWallThickness.Seti(0.109)
        ElseIf sngShaftDiaI <= 18 Then
            tplMinWallThickness.Seti(-0.000068924 * tplShaftDia.Geti ^ 3 + 0.0019718 * tplShaftDia.Geti ^ 2 + 0.014939 * tplShaftDia.Geti + 0.072)
        ElseIf sngShaftDiaI > 18 Then
            tplMinWallThickness.Seti(0.03211 * (tplShaftDia.Geti - 18) + 0.578)
        End If
    End Sub
    ''' <summary>
    ''' Uses the Geti reading: 0.112 up to 1, a cubic up to 16, then a rise of 0.03211 per unit from
    ''' 0.66. The cubic gives about 0.112 at 1 and about 0.660 at 16, so the pieces join.
    ''' </summary>
    Private Sub IdealWallThickness()
        Dim sngShaftDiaI As Single = tplShaftDia.Geti
        If sngShaftDiaI <= 1 Then
            tplidealWallThickness.Seti(0.112)
        ElseIf sngShaftDiaI <= 16 Then
            tplidealWallThickness.Seti(-0.00016232 * tplShaftDia.Geti ^ 3 + 0.0039114 * tplShaftDia.Geti ^ 2 + 0.014369 * tplShaftDia.Geti + 0.094)
        ElseIf sngShaftDiaI > 16 Then
            tplidealWallThickness.Seti(0.03211 * (tplShaftDia.Geti - 16) + 0.66)
        End If
        tplidealWallThickness.Seti(tplidealWallThickness.Geti)
    End Sub
    Private Sub ThorPlasDefaultPress()
        Select Case tplTypeOfService
            Case 1, 2 'piston
                tplDefaultPress.SetM(SternTubeBrgPress)
            Case 3, 4 ' Rotating
                tplDefaultPress.SetM(5.5)
            Case 5, 6 'Oscillating
                tplDefaultPress.SetM(PumpBrgPress)
            Case 7 'Reciprocating
                tplDefaultPress.SetM(31)
            Case 8
                tplDefaultPress.SetM(FullRotationPress)
            Case 9
                tplDefaultPress.SetM(VerticalTurbinePress)
            Case Else
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Radial wall (housing − shaft)/2, minus the groove depth unless the style is 1. Example:
    ''' housing 100, shaft 90 and depth 3 give 5 − 3 = 2. The method must follow
    ''' CalcGrooveRadiusDepth.
    ''' </summary>
    Private Sub ActualWall()
        tplActualWallThickness.SetM(0)
        If tplStylOfGroov = 1 Then
            tplActualWallThickness.SetM((tplHousDia.GetM - tplShaftDia.GetM) / 2)
        Else
            tplActualWallThickness.SetM((tplHousDia.GetM - tplShaftDia.GetM) / 2 - tplGrooveDepth.GetM)
        End If
    End Sub
    ''' <summary>
    ''' Order matters. The interference bands and wall limits feed DiaInterference. Clearance,
    ''' thermal expansion and swell feed the groove depth, which feeds ActualWall, which in turn
    ''' feeds DiaInterference, whose interference the bore closure takes.
    ''' </summary>
    Public Sub ThorPlasCalc()
        ThorPlasDefaultPress()
        IncreasedInterferenceLowPress()
        IncreasedInterferenceMiddlePress()
        IncreasedInterferenceHighPress()
        MaximumWallThickness()
        IdealWallThickness()
        MinimumWallThickness()
        DiaRunClearance()
        DiaThermalExpansion()
        DiaWaterSwell()
        ' Must precede the bore-closure line below, which reads this factor.
        BoreClosureFactor()

        CalcGrooveRadiusDepth()

        ActualWall()
        DiaInterference()
        ' The factor times the interference, e.g. 1.1 × 0.3367 ≈ 0.370.
        tplDiaBoreClosure.SetM(tplBoreCloseFactor.GetValue() * tplInterference.GetM)
        AxialThermalExpansion()
        AxialWaterSwell()

        ' Uses the raw input pressure, not the fallback, so an unset pressure gives a PV of 0.
        tplPV = tplBearingPressure.GetM * tplVelocity.GetM * 60
        ' Depends only on the shaft diameter, so its place in the sequence does not matter.
        NumberOfGrooves()
    End Sub
    Private Sub BoreClosureFactor()
        tplBoreCloseFactor.SetValue(1.1)
    End Sub

    ''' <summary>
    ''' Sets the labels and decimal places for the groove fields and an edge radius of 7, which
    ''' ThorPlasCalc never changes.
    ''' </summary>
    Public Sub New()
        tplGrooveRadius.SetText("Bottom Radius of Groove")
        tplGrooveRadius.SetDecLenI(3)
        tplGrooveRadius.SetDecLenM(2)

        tplGrooveDepth.SetText("Groove Depth")
        tplGrooveDepth.SetDecLenI(3)
        tplGrooveDepth.SetDecLenM(2)

        tplRadiusEdgeGroove.SetM(7)
        tplRadiusEdgeGroove.SetDecLenI(3)
        tplRadiusEdgeGroove.SetDecLenM(2)
        tplRadiusEdgeGroove.SetText("Edge Radius of Groove")
    End Sub
End Class
