' Computes how a dimension changes when a part moves from its installation ambient temperature to
' a working temperature, using linear expansion coefficients chosen by the grade that GradOfThor
' returns. A first pass scales DimValue by one or two coefficient segments split at 30 °C. A
' second, optional pass recomputes the result from a combined strain and the housing-to-shaft
' diameter ratio. Both passes read the shared GradOfThor, InstAmbTemp, CompositeCustom and
' composite coefficient members, so these must be set before the call. The parameters have no
' declared type, so they are Object and their arithmetic is bound at run time under Option Strict
' Off.
Option Strict Off
Option Explicit On

Partial Public Class clsElreria

    ''' <summary>
    ''' Returns dimension DimValue scaled from InstAmbTemp to working temperature WorkTemp (°C),
    ''' with 30 °C as the break between the two coefficients. When isInstalled is set and the
    ''' conditions below hold, the housing correction replaces this result rather than being applied
    ''' on top of it.
    ''' </summary>
    Public Function TemperatureConverter2(ByVal DimValue, ByVal WorkTemp, ByVal isInstalled)
        ' ExpFactor holds a total strain (coefficient times temperature difference), not a
        ' coefficient.
        Dim DiaRatio, ExpFactor As Double


        ' Every branch below assigns a result, so the function has a value even when the installed
        ' correction later leaves it unchanged.
        Select Case GradOfThor.GetValue()
            Case 1, 2, 3 'light oil, water Or synthetics
                ' Below 30 °C one coefficient, looked up at the working temperature itself, covers
                ' the whole span from ambient, whether that span heats or cools.
                If WorkTemp < 30 Then
                    If WorkTemp < 0 Then
                        TemperatureConverter2 = (1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                    Else
                        TemperatureConverter2 = (1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                    End If
                Else
                    If InstAmbTemp.GetC() < 30 Then 'if temp is less than standard
                        ' The two segments compound as a product. For ambient 20 and WorkTemp 50
                        ' this gives (1 + a(50)·20)·(1 + a1·10)·DimValue.
                        TemperatureConverter2 = ((1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - 30))) * (1 + (GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.Low) * (30 - InstAmbTemp.GetC())))) * DimValue
                    Else
                        ' An ambient of 30 or more puts the whole span above the break, so one
                        ' coefficient taken at WorkTemp is used.
                        TemperatureConverter2 = (1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                    End If
                End If
            Case 5 ' custom composite
                ' A custom composite takes its coefficients from the LowCompositeTherExp and
                ' HighCompositeTherExp members instead of the grade lookup. For ambient 20 and
                ' WorkTemp 40 this gives (1 + High·10)·(1 + Low·10)·DimValue.
                If CompositeCustom = True Then
                    If WorkTemp < 30 Then
                        TemperatureConverter2 = (1 + (LowCompositeTherExp * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                    Else
                        If InstAmbTemp.GetC() < 30 Then 'if temp is less than standard
                            TemperatureConverter2 = ((1 + (HighCompositeTherExp * (WorkTemp - 30))) * (1 + (LowCompositeTherExp * (30 - InstAmbTemp.GetC())))) * DimValue
                        Else
                            TemperatureConverter2 = (1 + (HighCompositeTherExp * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                        End If
                    End If
                Else
                    ' Without custom values, the composite grade uses the same lookups as the
                    ' default case.
                    If WorkTemp < 30 Then
                        TemperatureConverter2 = (1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                    Else
                        If InstAmbTemp.GetC() < 30 Then 'if temp is less than standard
                            TemperatureConverter2 = ((1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - 30))) * (1 + (GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.Low) * (30 - InstAmbTemp.GetC())))) * DimValue
                        Else
                            TemperatureConverter2 = (1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                        End If
                    End If
                End If
            Case Else
                If WorkTemp < 30 Then
                    TemperatureConverter2 = (1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                Else
                    If InstAmbTemp.GetC() < 30 Then 'if temp is less than standard
                        TemperatureConverter2 = ((1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - 30))) * (1 + (GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.Low) * (30 - InstAmbTemp.GetC())))) * DimValue
                    Else
                        TemperatureConverter2 = (1 + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC()))) * DimValue
                    End If
                End If
        End Select

        ' The correction needs groove style 1, an installation type below 4 and any grade but 7.
        ' VB's And evaluates all three calls, so each one runs even when an earlier test is false.
        If isInstalled = True Then
            If (StylOfGroov.GetValue() = 1 And TypeOfInst.GetValue() < 4 And (Not GradOfThor.GetValue() = 7)) Then
                ' Here the segments are summed into one strain instead of multiplied. Grades
                ' outside 1 to 3 use the Low and High type coefficients rather than the
                ' per-temperature lookup. For ambient 20 and WorkTemp 50 the strain is Low·10 +
                ' High·20.
                Select Case GradOfThor.GetValue()
                    Case 1, 2, 3 'light oil, water Or synthetics
                        ' The break test in this block is WorkTemp <= 30, so at exactly 30 the
                        ' single-segment form applies, while the first pass takes its two-segment
                        ' branch.
                        If WorkTemp <= 0 Then
                            ExpFactor = GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC())
                        ElseIf WorkTemp <= 30 Then
                            ExpFactor = GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - InstAmbTemp.GetC())
                        Else
                            ExpFactor = (GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.Low) * (30 - InstAmbTemp.GetC())) + (GetThermalCoefficientByTemperature(GradOfThor.GetValue(), WorkTemp) * (WorkTemp - 30))
                        End If
                    Case 5 ' custom composite
                        If CompositeCustom = True Then
                            If WorkTemp <= 30 Then
                                ExpFactor = (LowCompositeTherExp * (WorkTemp - InstAmbTemp.GetC()))
                            Else
                                ExpFactor = (LowCompositeTherExp * (30 - InstAmbTemp.GetC())) + (HighCompositeTherExp * (WorkTemp - 30))
                            End If
                        Else
                            If WorkTemp <= 30 Then
                                ExpFactor = GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.Low) * (WorkTemp - InstAmbTemp.GetC())
                            Else
                                ExpFactor = (GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.Low) * (30 - InstAmbTemp.GetC())) + (GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.High) * (WorkTemp - 30)) 'Running temperature
                            End If
                        End If
                    Case Else
                        If WorkTemp <= 30 Then
                            ExpFactor = GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.Low) * (WorkTemp - InstAmbTemp.GetC())
                        Else
                            ExpFactor = (GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.Low) * (30 - InstAmbTemp.GetC())) + (GetThermalCoefficientByTemperatureType(GradOfThor.GetValue(), e_TemperatureType.High) * (WorkTemp - 30)) 'Running temperature
                        End If
                End Select
                ' A zero shaft diameter would divide by zero, so the first-pass result is kept
                ' instead.
                If MaxShaftDia.GetM <> 0 Then
                    DiaRatio = MaxHousDia.GetM / MaxShaftDia.GetM
                    ' The square root needs a positive radicand. With ratio R and strain E the
                    ' radicand is R² − (R²−1)(1+E)^1.5, which falls to zero or below once E is
                    ' large enough, and then the first-pass result stands.
                    If Not ((DiaRatio ^ 2 - ((DiaRatio ^ 2 - 1) * (1 + ExpFactor) ^ (3 / 2))) <= 0) Then
                        ' Only heating above ambient applies the correction. Cooling, or a working
                        ' temperature equal to ambient, keeps the first-pass value.
                        If WorkTemp > InstAmbTemp.GetC() Then
                            ' With zero strain the radicand is R² − (R²−1) = 1, the root is 1 and
                            ' the result is DimValue. For R = 2, E = 0.01, shaft 0.1 and wall
                            ' 0.01, the radicand is about 0.9549 and the root about 0.9772. The
                            ' term shaft/wall/2 evaluates left to right to 5, so the factor is 1 +
                            ' 5·0.0228 ≈ 1.114.
                            TemperatureConverter2 = DimValue * (1 + ((MaxShaftDia.GetM / BearWallthick.GetM / 2) * (1 - Math.Sqrt(DiaRatio ^ 2 - ((DiaRatio ^ 2 - 1) * (1 + (ExpFactor)) ^ (3 / 2))))))
                        End If
                    End If
                End If
            End If
        End If


    End Function


End Class
