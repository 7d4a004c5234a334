' Computes geometry for the Elreria: radial and axial water swell, axial thermal growth, machined
' length, installation clearance, adhesive quantity, groove count and depth, and required wall
' thickness. The methods read selections and dimensions held as class members (TypeOfLube,
' GradOfThor, TypeOfInst, StylOfGroov, TypeOfServ, temperatures and diameters). They write results
' into other members such as DiaWatSwell, CalcMachBearLen, MinInstDiaClear, DepthOfGroov and
' ReqdMinWallThick. Calc03 uses Calc03a and Calc03b, Calc06 uses Calc06a, and Calc07 uses Calc07b,
' Calc07a and Calc09, so all of them share this member state. Problems are reported by appending
' entries of Warnings to the shared Warning string, with a WarningsSet flag checked first so that
' a message is not added twice, and in several methods GradOfThor 7 substitutes values from
' NewThorPlas.
Option Strict Off
Option Explicit On

Imports System.Math


Partial Public Class clsElreria

#Region " Public Methods "

    ''' <summary>
    ''' calculates the radial water swell of the Elreria
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Calc02d() As Single
        Dim TypeLube As Single

        ' Only lube values 1 to 5 are handled. Any other value leaves DiaWatSwell untouched, so
        ' the method then returns whatever DiaWatSwell already held.
        TypeLube = TypeOfLube.GetValue()
        ' Lube 1 picks its coefficient by material. Grade 7 takes the NewThorPlas value up to 80
        ' C. GradeOfElreriaMaterialID 11 or 21 uses 0.0103 plus 0.0001383 per degree above 21 C,
        ' and other materials use 0.011 plus 0.000154 per degree. Above 60 C (80 C for grade 7)
        ' only warning 2 is raised and no swell is stored.
        If TypeLube = 1 Then
            If GradOfThor.GetValue = 7 Then
                If MaxOperTemp.GetC > 80 Then
                    If Not WarningsSet(2) Then Warning = Warning & Warnings(2)
                    WarningsSet(2) = True
                Else
                    DiaWatSwell.Seti(NewThorPlas.tplDiaWaterSwell.Geti())
                End If
            ElseIf BearingData.GradeOfElreriaMaterialID.GetValue = 11 Or BearingData.GradeOfElreriaMaterialID.GetValue = 21 Then
                If MaxOperTemp.GetC < 21 Then
                    ' Swell is the coefficient times the radial wall, which is half of housing
                    ' minus shaft diameter. For installation type 3, twice BondAgentThick is
                    ' removed from the diameter difference first. IIf evaluates both arms and then
                    ' returns the chosen one.
                    DiaWatSwell.Seti(CSng(IIf(TypeOfInst.GetValue = 3, 0.0103 * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) / 2, 0.0103 * (MaxHousDia.Geti - MaxShaftDia.Geti) / 2)))
                ElseIf MaxOperTemp.GetC > 60 Then
                    If Not WarningsSet(2) Then Warning = Warning & Warnings(2)
                    WarningsSet(2) = True
                Else
                    ' The temperature term is linear from 21 C, so at exactly 21 C it equals the
                    ' value above. For example, at 41 C the coefficient is 0.0103 + 0.0001383 × 20
                    ' = 0.012066.
                    DiaWatSwell.Seti(CSng(IIf(TypeOfInst.GetValue = 3, (0.0103 + 0.0001383 * (MaxOperTemp.GetC - 21)) * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) / 2, (0.0103 + 0.0001383 * (MaxOperTemp.GetC - 21)) * (MaxHousDia.Geti - MaxShaftDia.Geti) / 2)))
                End If
            ElseIf MaxOperTemp.GetC < 21 Then
                DiaWatSwell.Seti(CSng(IIf(TypeOfInst.GetValue = 3, 0.011 * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) / 2, 0.011 * (MaxHousDia.Geti - MaxShaftDia.Geti) / 2)))
            ElseIf MaxOperTemp.GetC > 60 Then
                If Not WarningsSet(2) Then Warning = Warning & Warnings(2)
                WarningsSet(2) = True
            Else
                ' Worked case: 41 C gives 0.011 + 0.000154 × 20 = 0.01408. With housing 5, shaft 4
                ' and installation type 1, the wall is (5 − 4) / 2 = 0.5, so DiaWatSwell becomes
                ' 0.00704.
                DiaWatSwell.Seti(CSng(IIf(TypeOfInst.GetValue = 3, (0.011 + 0.000154 * (MaxOperTemp.GetC - 21)) * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) / 2, (0.011 + 0.000154 * (MaxOperTemp.GetC - 21)) * (MaxHousDia.Geti - MaxShaftDia.Geti) / 2)))
            End If
        ElseIf TypeLube = 2 Then
            ' Lube 2 stores zero swell regardless of grade or temperature.
            DiaWatSwell.Seti(0)
        ElseIf TypeLube = 3 Or TypeLube = 4 Then
            If GradOfThor.GetValue = 7 Then
                If MaxOperTemp.GetC > 80 Then
                    If Not WarningsSet(2) Then Warning = Warning & Warnings(2)
                    WarningsSet(2) = True
                Else
                    DiaWatSwell.Seti(NewThorPlas.tplDiaWaterSwell.Geti())
                End If
            Else
                If MaxOperTemp.GetC < 21 Then
                    DiaWatSwell.Seti(CSng(IIf(TypeOfInst.GetValue = 3, 0.011 * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) / 2, 0.011 * (MaxHousDia.Geti - MaxShaftDia.Geti) / 2)))
                ElseIf MaxOperTemp.GetC > 80 Then
                    If Not WarningsSet(17) Then Warning = Warning & Warnings(17)
                    WarningsSet(17) = True
                Else
                    DiaWatSwell.Seti(CSng(IIf(TypeOfInst.GetValue = 3, (0.011 + 0.000154 * (MaxOperTemp.GetC - 21)) * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) / 2, (0.011 + 0.000154 * (MaxOperTemp.GetC - 21)) * (MaxHousDia.Geti - MaxShaftDia.Geti) / 2)))
                End If
            End If
        ElseIf TypeLube = 5 Then
            ' Lube 5 uses the steepest curve, 0.0139 plus 0.000314 per degree above 21 C, with the
            ' 60 C limit and warning 2.
            If GradOfThor.GetValue = 7 Then
                If MaxOperTemp.GetC > 80 Then
                    If Not WarningsSet(2) Then Warning = Warning & Warnings(2)
                    WarningsSet(2) = True
                Else
                    DiaWatSwell.Seti(NewThorPlas.tplDiaWaterSwell.Geti())
                End If
            ElseIf MaxOperTemp.GetC < 21 Then
                DiaWatSwell.Seti(CSng(IIf(TypeOfInst.GetValue = 3, 0.0139 * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) / 2, 0.0139 * (MaxHousDia.Geti - MaxShaftDia.Geti) / 2)))
            ElseIf MaxOperTemp.GetC > 60 Then
                If Not WarningsSet(2) Then Warning = Warning & Warnings(2)
                WarningsSet(2) = True
            Else
                DiaWatSwell.Seti(CSng(IIf(TypeOfInst.GetValue = 3, (0.0139 + 0.000314 * (MaxOperTemp.GetC - 21)) * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) / 2, (0.0139 + 0.000314 * (MaxOperTemp.GetC - 21)) * (MaxHousDia.Geti - MaxShaftDia.Geti) / 2)))
            End If
        Else
        End If
        ' The result is read back from DiaWatSwell, so on warning branches it is the value left
        ' there before the call.
        Calc02d = DiaWatSwell.Geti()
    End Function

    ''' <summary>
    ''' calculates the machined length of the Elreria
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Calc03()
        ' Both axial terms are cleared first, so a term skipped below reads as cleared rather than
        ' as a value from an earlier run.
        AxiWatSwell.Clear()
        AxiTherExp.Clear()
        ' Lubes 1, 3, 4 and 5 subtract axial water swell, and the other lubes skip it. Thermal
        ' growth is subtracted only when max operating temperature exceeds installation ambient.
        ' For example, HousLen 10 with lube 1 and no heating gives 10 − 0.05 = 9.95.
        If TypeOfLube.GetValue = 1 Or TypeOfLube.GetValue = 3 Or TypeOfLube.GetValue = 4 Or TypeOfLube.GetValue = 5 Then
            If MaxOperTemp.GetC > InstAmbTemp.GetC Then
                CalcMachBearLen.Seti(HousLen.Geti - Calc03a() - Calc03b())
            Else
                CalcMachBearLen.Seti(HousLen.Geti - Calc03a())
            End If
        Else
            If MaxOperTemp.GetC > InstAmbTemp.GetC Then
                CalcMachBearLen.Seti(HousLen.Geti - Calc03b())
            Else
                CalcMachBearLen.Seti(HousLen.Geti)
            End If
        End If
    End Sub

    ''' <summary>
    ''' calculates the Axial water swell
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Calc03a() As Single
        Dim TypeLube As Single

        ' Swell is 0.5% of housing length for lubes 1, 3 and 4 and 0.7% for lube 5, rounded to 8
        ' decimals, so a length of 10 gives 0.05 or 0.07.
        TypeLube = TypeOfLube.GetValue()
        If TypeLube = 1 Or TypeLube = 3 Or TypeLube = 4 Then
            AxiWatSwell.Seti(CSng(System.Math.Round(HousLen.Geti() * 0.005, 8)))
        ElseIf TypeLube = 2 Then
            AxiWatSwell.Seti(0)
        ElseIf TypeLube = 5 Then
            AxiWatSwell.Seti(CSng(System.Math.Round(HousLen.Geti() * 0.007, 8)))
        End If

        ' Grade 7 replaces whatever was computed above, including the zero for lube 2, with the
        ' NewThorPlas axial swell.
        If GradOfThor.GetValue = 7 Then
            AxiWatSwell.Seti(NewThorPlas.tplAxialWaterSwell.Geti())
        End If
        Calc03a = AxiWatSwell.Geti()
    End Function

    ''' <summary>
    ''' calculates the Axial thermal expantion
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Calc03b() As Single
        Dim ExpFactor As Single


        ' ExpFactor is AverageTherExpCo times the rise from installation ambient to max operating
        ' temperature. Calc03 calls this only when that rise is positive.
        ExpFactor = AverageTherExpCo() * (MaxOperTemp.GetC() - InstAmbTemp.GetC())
        ' Style 1 grows length by (1 + ExpFactor)^1.5 − 1. For example, ExpFactor 0.01 and HousLen
        ' 10 give 10 × 0.015037, about 0.1504. Other styles ignore ExpFactor and use a linear
        ' coefficient times the rise: HighCompositeTherExp for custom grade 5, otherwise the
        ' grade's high-temperature coefficient.
        If StylOfGroov.GetValue = 1 Then
            AxiTherExp.Seti(CSng(HousLen.Geti * ((1 + ExpFactor) ^ 1.5 - 1)))
        Else
            If GradOfThor.GetValue = 5 And CompositeCustom Then
                AxiTherExp.Seti(HousLen.Geti * HighCompositeTherExp * (MaxOperTemp.GetC - InstAmbTemp.GetC))
            Else
                AxiTherExp.Seti(HousLen.Geti * GetThermalCoefficientByTemperatureType(CInt(GradOfThor.GetValue), e_TemperatureType.High) * (MaxOperTemp.GetC - InstAmbTemp.GetC))
            End If
        End If

        ' Grade 7 overrides either result with the NewThorPlas axial expansion.
        If GradOfThor.GetValue = 7 Then
            AxiTherExp.Seti(NewThorPlas.tplAxialThermalExpan.Geti())
        End If
        Calc03b = AxiTherExp.Geti
    End Function

    ''' <summary>
    ''' calculates the minimum installation clearance
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Calc04()
        ' Installation types 1 and 2 also deduct BoreClosAmt from the bore-minus-shaft gap; other
        ' types use the plain gap.
        If TypeOfInst.GetValue = 1 Or TypeOfInst.GetValue = 2 Then
            MinInstDiaClear.Seti(BearInDia.Geti - MaxShaftDia.Geti - BoreClosAmt.Geti())
        Else
            MinInstDiaClear.Seti(BearInDia.Geti - MaxShaftDia.Geti())
        End If

        ' Service 3 enforces a metric minimum of 1.5. The shortfall is added to DiaRunClear and
        ' BearInDia before MinInstDiaClear is raised, so both get the same amount; for example,
        ' 1.2 adds 0.3 to each. Setting MinInstDiaClear first would make both additions zero.
        If TypeOfServ.GetValue = 3 Then
            If MinInstDiaClear.GetM() < 1.5 Then
                DiaRunClear.SetM(DiaRunClear.GetM() + Round(1.5 - MinInstDiaClear.GetM(), 8))
                BearInDia.SetM(BearInDia.GetM() + Round(1.5 - MinInstDiaClear.GetM(), 8))
                MinInstDiaClear.SetM(1.5)
            End If
        End If
    End Sub

    ''' <summary>
    ''' calculates the recommended quantity of Adhesive
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Calc05()
        If TypeOfInst.GetValue() = 3 Then
            ' The quantity is MaxHousDia × 3.14 × (BondAgentThick + 0.0025) × HousLen × 0.0492,
            ' rounded to 2 decimals. For example, diameter 4, thickness 0.01 and length 5 give
            ' 0.0386, stored as 0.04. Results below 0.01 are raised to 0.01, so type 3 never
            ' reports zero.
            RecQtyOfAdh.SetValue(Round(MaxHousDia.Geti() * 3.14 * (BondAgentThick.Geti() + 0.0025) * HousLen.Geti() * 0.0492, 2))
            If RecQtyOfAdh.GetValue() < 0.01 Then
                RecQtyOfAdh.SetValue(0.01)
            End If
        Else
            RecQtyOfAdh.SetValue(0)
        End If
    End Sub

    ''' <summary>
    ''' calculates the depth of the groove
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Calc06(ByVal WallThick As clsDimension)
        ' GrooveRow indexes rows of the groove tables, where column 1 feeds the count, column 2
        ' the width and column 3 the depth. GrooveRowMax is the row that the depth check walks
        ' down from.
        Dim GrooveRow As Integer
        Dim GrooveRowMax As Integer

        'reset the values being calculated
        NoOfGroov.SetValue(0)
        ' Outputs are reset so that style 1, which skips everything below, ends with no grooves.
        AdjNoOfGroov.SetValue(0)
        WidthOfGroov.Clear()
        DepthOfGroov.Clear()

        If StylOfGroov.GetValue() > 1 Then
            ' DimScale 2 bands the shaft by its Geti value; other scales band it by GetM. Both
            ' give rows 1 to 9; for example, GetM 100 falls in the <= 127 band, which is row 3.
            If DimScale = 2 Then
                Select Case MaxShaftDia.Geti()
                    Case Is <= 1
                        GrooveRow = 1
                    Case Is <= 2
                        GrooveRow = 2
                    Case Is <= 5
                        GrooveRow = 3
                    Case Is <= 7
                        GrooveRow = 4
                    Case Is <= 12
                        GrooveRow = 5
                    Case Is <= 15
                        GrooveRow = 6
                    Case Is <= 20
                        GrooveRow = 7
                    Case Is <= 28
                        GrooveRow = 8
                    Case Else
                        GrooveRow = 9
                End Select
            Else
                Select Case MaxShaftDia.GetM()
                    Case Is <= 25
                        GrooveRow = 1
                    Case Is <= 51
                        GrooveRow = 2
                    Case Is <= 127
                        GrooveRow = 3
                    Case Is <= 175
                        GrooveRow = 4
                    Case Is <= 305
                        GrooveRow = 5
                    Case Is <= 381
                        GrooveRow = 6
                    Case Is <= 506
                        GrooveRow = 7
                    Case Is <= 711
                        GrooveRow = 8
                    Case Else
                        GrooveRow = 9
                End Select
            End If

            ' Count, width and depth come from row GrooveRow, with width and depth set in both
            ' units from paired tables. The count is then replaced by the adjusted count from
            ' Calc06a.
            NoOfGroov.SetValue(NWDGroovI(GrooveRow, 1))
            WidthOfGroov.Seti(NWDGroovI(GrooveRow, 2))
            WidthOfGroov.SetM(NWDGroovM(GrooveRow, 2))
            DepthOfGroov.Seti(NWDGroovI(GrooveRow, 3))
            DepthOfGroov.SetM(NWDGroovM(GrooveRow, 3))
            NoOfGroov.SetValue(Calc06a())

            ' Service 9 re-bands the metric shaft diameter into 8 rows of the turbine tables. It
            ' overwrites count, width, depth and fillet, and again passes the count through
            ' Calc06a.
            If TypeOfServ.GetValue = 9 Then
                Select Case MaxShaftDia.GetM()
                    Case Is <= 50
                        GrooveRow = 1
                    Case Is <= 100
                        GrooveRow = 2
                    Case Is <= 200
                        GrooveRow = 3
                    Case Is <= 300
                        GrooveRow = 4
                    Case Is <= 400
                        GrooveRow = 5
                    Case Is <= 600
                        GrooveRow = 6
                    Case Is <= 700
                        GrooveRow = 7
                    Case Else
                        GrooveRow = 8
                End Select

                NoOfGroov.SetValue(NewVerticalTurbine.TurbineGrooveImperial(GrooveRow, 1))
                WidthOfGroov.Seti(NewVerticalTurbine.TurbineGrooveImperial(GrooveRow, 2))
                WidthOfGroov.SetM(NewVerticalTurbine.TurbineGrooveMetric(GrooveRow, 2))
                DepthOfGroov.Seti(NewVerticalTurbine.TurbineGrooveImperial(GrooveRow, 3))
                DepthOfGroov.SetM(NewVerticalTurbine.TurbineGrooveMetric(GrooveRow, 3))
                FilletOfGroov.Seti(NewVerticalTurbine.TurbineGrooveImperial(GrooveRow, 4))
                FilletOfGroov.SetM(NewVerticalTurbine.TurbineGrooveMetric(GrooveRow, 4))
                NoOfGroov.SetValue(Calc06a())
            End If

            ' Service 2 fixes the count at 2 and sets the metric depth from 5 to 10 by shaft band,
            ' with the Geti value being that number divided by 25.4. The count is not passed
            ' through Calc06a, so AdjNoOfGroov keeps the value set above.
            If TypeOfServ.GetValue = 2 Then
                NoOfGroov.SetValue(2)

                Select Case MaxShaftDia.GetM()
                    Case Is <= 200
                        DepthOfGroov.SetM(5)
                        DepthOfGroov.Seti(5 / 25.4)
                    Case Is <= 300
                        DepthOfGroov.SetM(6)
                        DepthOfGroov.Seti(6 / 25.4)
                    Case Is <= 400
                        DepthOfGroov.SetM(7)
                        DepthOfGroov.Seti(7 / 25.4)
                    Case Is <= 500
                        DepthOfGroov.SetM(8)
                        DepthOfGroov.Seti(8 / 25.4)
                    Case Is <= 600
                        DepthOfGroov.SetM(9)
                        DepthOfGroov.Seti(9 / 25.4)
                    Case Is > 600
                        DepthOfGroov.SetM(10)
                        DepthOfGroov.Seti(10 / 25.4)
                End Select
            End If

            ' The depth check starts from the last row chosen. It steps down NWDGroov rows toward
            ' row 1 until the Geti depth falls below a limit.
            GrooveRowMax = GrooveRow

            ' Custom grade 5 limits depth to GM2401ThickNess less 0.07874. If row 1 is still too
            ' deep, depth becomes half that thickness in both units.
            If GradOfThor.GetValue = 5 Then
                If CompositeCustom Then
                    Do While DepthOfGroov.Geti >= Round(GM2401ThickNess.Geti - 0.07874, 4)
                        If GrooveRowMax = 1 Then
                            DepthOfGroov.SetM(0)
                            DepthOfGroov.SetM(Round(0.5 * GM2401ThickNess.GetM(), 4))
                            DepthOfGroov.Seti(0)
                            DepthOfGroov.Seti(Round(0.5 * GM2401ThickNess.Geti(), 4))
                            Exit Do
                        Else
                            GrooveRowMax = GrooveRowMax - 1
                            DepthOfGroov.SetM(NWDGroovM(GrooveRowMax, 3))
                            DepthOfGroov.Seti(NWDGroovI(GrooveRowMax, 3))
                        End If
                    Loop
                Else
                    ' Non-custom grade 5 limits depth to half the wall less 0.07874, falling back
                    ' to a quarter of the wall at row 1.
                    Do While DepthOfGroov.Geti >= Round(WallThick.Geti / 2 - 0.07874, 4)
                        If GrooveRowMax = 1 Then
                            DepthOfGroov.SetM(0)
                            DepthOfGroov.SetM(WallThick.GetM() / 4)
                            DepthOfGroov.Seti(0)
                            DepthOfGroov.Seti(WallThick.Geti() / 4)
                            Exit Do
                        Else
                            GrooveRowMax = GrooveRowMax - 1
                            DepthOfGroov.SetM(NWDGroovM(GrooveRowMax, 3))
                            DepthOfGroov.Seti(NWDGroovI(GrooveRowMax, 3))
                        End If
                    Loop
                End If
            Else
                ' Other grades allow a depth up to half the wall. For example, a wall of 0.5 sets
                ' the limit at 0.25, so a row depth of 0.3 steps down one row. At row 1 the
                ' imperial depth keeps the row-1 value, while the metric depth is the row-1 value
                ' only if the metric wall is at least twice it, otherwise half the metric wall.
                Do While DepthOfGroov.Geti >= Round(WallThick.Geti / 2, 4)
                    If GrooveRowMax = 1 Then
                        DepthOfGroov.SetM(0)
                        DepthOfGroov.Seti(0)
                        DepthOfGroov.Seti(NWDGroovI(GrooveRowMax, 3))
                        If WallThick.GetM() >= (2 * NWDGroovM(GrooveRowMax, 3)) Then
                            DepthOfGroov.SetM(NWDGroovM(GrooveRowMax, 3))
                        Else
                            DepthOfGroov.SetM(WallThick.GetM() / 2)
                        End If
                        Exit Do
                    Else
                        GrooveRowMax = GrooveRowMax - 1
                        DepthOfGroov.SetM(NWDGroovM(GrooveRowMax, 3))
                        DepthOfGroov.Seti(NWDGroovI(GrooveRowMax, 3))
                    End If
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' calculates the adjusted number of grooves
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Calc06a() As Single
        ' Style 3 uses half the count plus one, rounded by Math.Round's default ties-to-even rule:
        ' 8 gives 5, and 7 gives 4.5, which rounds to 4. It also sets flag 4 without appending a
        ' message.
        If StylOfGroov.GetValue() = 3 Then
            AdjNoOfGroov.SetValue(Round(NoOfGroov.GetValue() / 2 + 1, 0))
            WarningsSet(4) = True
        Else
            AdjNoOfGroov.SetValue(NoOfGroov.GetValue())
        End If

        ' Grade 7 takes the count from NewThorPlas whatever the style.
        If GradOfThor.GetValue = 7 Then
            AdjNoOfGroov.SetValue(NewThorPlas.tplNumberOfGrooves)
        End If
        Calc06a = AdjNoOfGroov.GetValue
    End Function

    ''' <summary>
    ''' calculates the recommended minimum wall thickness
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Calc07() As Boolean
        Dim MinWallExceed As Boolean
        Dim LowStaxlWidth As Single
        Dim HighStaxlWidth As Single

        ReqdMinWallThick.Clear()
        MinWallExceed = False
        LowStaxlWidth = 0
        HighStaxlWidth = 0

        ' The wall is reported as OK by default, and only Calc07a rewrites this output.
        strOutputValues(out31IsWallOk) = CStr(True)
        'Weak Data Warnings - IOH, OOH, THT, GL2342
        If GradOfThor.GetValue = 5 Then
            If TypeOfInst.GetValue() = 1 Or TypeOfInst.GetValue() = 2 Then
                If CompositeCustom Then
                    If Not WarningsSet(14) Then Warning = Warning & Warnings(14)
                    WarningsSet(14) = True
                Else
                    If Not WarningsSet(10) Then Warning = Warning & Warnings(10)
                    WarningsSet(10) = True
                End If
            End If
            If TypeOfLube.GetValue() = 2 Then
                If Not WarningsSet(11) Then Warning = Warning & Warnings(11)
                WarningsSet(11) = True
            End If
        End If
        If TypeOfLube.GetValue() = 2 And GradOfThor.GetValue() = 6 Then
            If Not WarningsSet(11) Then Warning = Warning & Warnings(11)
            WarningsSet(11) = True
        End If
        'End Weak Data Warnings

        'calculating the meretial wall thickness that is required
        Select Case TypeOfInst.GetValue()
            Case 1, 2
                ReqdMinWallThick.Seti(Calc07b())
                ' The comparison uses CompositeRegularThick for grade 5 and ActuMinWallThick for
                ' other grades, and a thickness equal to the requirement counts as too thin.
                If (GradOfThor.GetValue <> 5 And ActuMinWallThick.Geti <= ReqdMinWallThick.Geti) Or (GradOfThor.GetValue = 5 And CompositeRegularThick.Geti <= ReqdMinWallThick.Geti) Then
                    If GradOfThor.GetValue() = 7 Then
                        If Not WarningsSet(20) Then
                            Warning = Warning & Warnings(20)
                            WarningsSet(20) = True
                        End If
                    Else
                        ' ReCalcInProgress selects the response. A value of 0 runs the thermal
                        ' check in Calc07a, whose result becomes the return value. A value of 1
                        ' appends warning 9. Any other value, including the 3 or more that a
                        ' failed Calc07a leaves behind, only sets flag 3.
                        Select Case ReCalcInProgress
                            Case 0
                                MinWallExceed = Calc07a()
                                If MinWallExceed = False And Not WarningsSet(3) Then
                                    WarningsSet(3) = True
                                End If
                            Case 1
                                If Not WarningsSet(9) Then
                                    Warning = Warning & Warnings(9)
                                    WarningsSet(9) = True
                                End If
                            Case Else
                                If Not WarningsSet(3) Then
                                    WarningsSet(3) = True
                                End If

                        End Select
                    End If
                End If

            Case 3
                ' For installation type 3, bond agent 1 requires 0.08. Otherwise the requirement
                ' is 0.029 × shaft + 0.1, which is flagged when it falls below 0.188 (shafts under
                ' about 3.03) or when the actual wall is thinner.
                If BondAgent.GetValue() = 1 Then
                    ReqdMinWallThick.Seti(0.08)
                    If BearWallthick.Geti() < ReqdMinWallThick.Geti() Then
                        If Not WarningsSet(3) Then
                            WarningsSet(3) = True
                        End If
                    End If
                Else
                    ReqdMinWallThick.Seti(CSng(0.029 * MaxShaftDia.Geti() + 0.1))
                    If ReqdMinWallThick.Geti() < 0.188 Or BearWallthick.Geti() < ReqdMinWallThick.Geti() Then
                        If Not WarningsSet(3) Then
                            WarningsSet(3) = True
                        End If
                    End If
                End If
            Case 4
                ' Calc09 runs first. The radial gap, half the absolute difference of metric
                ' housing diameter and MachBearInDia, is then compared with both StaxlWidth
                ' columns for the TypeOfStaxl row. A gap below column 1 appends warning 7, a gap
                ' above column 2 appends warning 8, and a gap strictly between them appends
                ' warning 15 unless flag 7 is already set.
                Calc09()
                LowStaxlWidth = StaxlWidth(CInt(TypeOfStaxl.GetValue()), 1)
                HighStaxlWidth = StaxlWidth(CInt(TypeOfStaxl.GetValue()), 2)
                If LowStaxlWidth > (Abs(MaxHousDia.GetM - MachBearInDia.GetM) / 2) Then
                    If Not WarningsSet(7) Then
                        Warning = Warning & Warnings(7)
                        WarningsSet(7) = True
                    End If
                End If
                If HighStaxlWidth < (Abs(MaxHousDia.GetM - MachBearInDia.GetM) / 2) Then
                    If Not WarningsSet(8) Then
                        Warning = Warning & Warnings(8)
                        WarningsSet(8) = True
                    End If
                End If
                If (Abs(MaxHousDia.GetM - MachBearInDia.GetM) / 2) > LowStaxlWidth And (Abs(MaxHousDia.GetM - MachBearInDia.GetM) / 2) < HighStaxlWidth Then
                    If (Not WarningsSet(15)) And (Not WarningsSet(7)) Then
                        Warning = Warning & Warnings(15)
                        WarningsSet(15) = True
                    End If
                End If
            ' Installation types 5 and 6 always append warnings 18 and 19, once each, with no
            ' thickness check.
            Case 5, 6
                If Not WarningsSet(18) Then
                    Warning = Warning & Warnings(18)
                    WarningsSet(18) = True
                End If
                If Not WarningsSet(19) Then
                    Warning = Warning & Warnings(19)
                    WarningsSet(19) = True
                End If
            Case Else

        End Select

        ' Returns True only when the type 1 or 2 path ran Calc07a and it passed; every other path
        ' returns False.
        Calc07 = MinWallExceed
    End Function

    ''' <summary>
    ''' recalculates the interfece and temperature to get the minimum design temperature
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Calc07a() As Boolean
        Dim MinThorSystemThermalExpan As Single
        Dim NormalInterFit As Single
        Calc07a = False

        NewAmtOfInter.Clear()
        MinDesignTemp.Clear()
        'Calculate the new amount of interference
        If GradOfThor.GetValue = 5 Then
            ' Interference is scaled by required over actual thickness; for example, 0.01 × 0.3 /
            ' 0.2 = 0.015. A non-positive actual thickness yields zero.
            NewAmtOfInter.Seti(CSng(IIf(CompositeRegularThick.Geti() <= 0, 0, AmtOfInter.Geti() * ReqdMinWallThick.Geti() / CompositeRegularThick.Geti())))
        Else
            NewAmtOfInter.Seti(CSng(IIf(ActuMinWallThick.Geti() <= 0, 0, AmtOfInter.Geti() * ReqdMinWallThick.Geti() / ActuMinWallThick.Geti())))
        End If

        'Calculate minimum design temperature
        If GradOfThor.GetValue = 5 And CompositeCustom Then
            ' The low-temperature coefficient comes from LowCompositeTherExp for custom grade 5,
            ' otherwise from the grade lookup.
            MinThorSystemThermalExpan = LowCompositeTherExp
        Else
            MinThorSystemThermalExpan = CSng(GetThermalCoefficientByTemperatureType(CInt(GradOfThor.GetValue), e_TemperatureType.Low))
        End If

        ' NormalInterFit is a fit against housing diameter: linear below 1.5, otherwise a curve
        ' chosen by grade.
        If MaxHousDia.Geti < 1.5 Then
            NormalInterFit = CSng(0.001 + 0.00275 * MaxHousDia.Geti)
        Else
            Select Case GradOfThor.GetValue()
                Case 1, 2
                    If MaxHousDia.Geti() < 80 Then
                        NormalInterFit = CSng(0.005387 + 0.0023742 * MaxHousDia.Geti() - 1.1603000000000002E-05 * MaxHousDia.Geti() ^ 2 + 6.1925E-08 * MaxHousDia.Geti() ^ 3)
                    Else
                        NormalInterFit = CSng(0.02638 + 0.0016060000000000002 * MaxHousDia.Geti() - 0.0000001125 * MaxHousDia.Geti() ^ 2)
                    End If
                Case 3
                    ' Grade 3 adds 0.0008 × diameter to the curve that the remaining grades use.
                    NormalInterFit = CSng(0.0025 + (MaxHousDia.Geti() - 1) ^ (0.53 - 0.13 / MaxHousDia.Geti()) / 250 + 0.0008 * MaxHousDia.Geti())
                Case Else
                    NormalInterFit = CSng(0.0025 + (MaxHousDia.Geti() - 1) ^ (0.53 - 0.13 / MaxHousDia.Geti()) / 250)
            End Select
        End If

        ' Design temperature is ambient minus (interference minus NormalInterFit) over (diameter
        ' times coefficient). For example, 0.02 interference, 0.012 NormalInterFit, diameter 4 and
        ' coefficient 0.0001 give 0.008 / 0.0004 = 20 C below ambient.
        MinDesignTemp.SetC(InstAmbTemp.GetC() - (NewAmtOfInter.Geti() - NormalInterFit) / (MaxHousDia.Geti * MinThorSystemThermalExpan))
        ' Passing needs a design temperature above −50 C whose magnitude is within 12.5 of the
        ' magnitude of MinOperTemp. For example, −30 against −20 differs by 10 and passes. A
        ' failure adds 3 to ReCalcInProgress.
        If MinDesignTemp.GetC > -50 Then
            If Abs(MinDesignTemp.GetC()) - Abs(MinOperTemp.GetC()) < 12.5 Then
                'It passes the thermal check, but needs to check on axial cracking as-well
                Calc07a = True
            Else
                'May have allot of axial cracking, but will first check if allot of radial cracking.
                ReCalcInProgress = ReCalcInProgress + 3
            End If
        Else
            'May have allot of radial cracking, as well as axial cracking, or it may be able to overcome the axial with the recalculation of a thicker bearing.
            ReCalcInProgress = ReCalcInProgress + 3
        End If

        ' The thin-wall check adds 3 more regardless of the thermal result. Grades 1 to 4 and 6
        ' need a wall of 0.125 when ungrooved or 0.25 when grooved, and grade 5 needs 0.125 of
        ' composite thickness. The function can therefore return True while ReCalcInProgress still
        ' rises.
        Select Case GradOfThor.GetValue()
            Case 1, 2, 3, 4, 6
                If StylOfGroov.GetValue() = 1 Then
                    If BearWallthick.Geti() < 0.125 Then
                        'If Calc07 returns a false then there are either too many axial or radial cracks. This value forces both checks.
                        ReCalcInProgress = ReCalcInProgress + 3
                    End If
                Else
                    If BearWallthick.Geti() < 0.25 Then
                        'If Calc07 returns a false then there are either too many axial or radial cracks. This value forces both checks.
                        ReCalcInProgress = ReCalcInProgress + 3
                    End If
                End If
            Case 5
                If CompositeRegularThick.Geti() < 0.125 Then
                    'If Calc07 returns a false then there are either too many axial or radial cracks. This value forces both checks.
                    ReCalcInProgress = ReCalcInProgress + 3
                End If
            Case Else
        End Select

        ' The pass result is also written as text to the out31IsWallOk output.
        strOutputValues(out31IsWallOk) = CStr(Calc07a)
    End Function

    ''' <summary>
    ''' calculates the material thickness required
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Calc07b() As Single
        Dim RefDia As Single
        Dim MinWallThick As New clsDimension()
        MinWallThick.Clear()
        RefDia = 0

        ' RefDia is the shaft diameter for most grades. For grade 5 it is shaft plus twice
        ' GM2401ThickNess when custom, otherwise the mean of housing and shaft diameters.
        If GradOfThor.GetValue = 5 Then
            RefDia = CSng(IIf(CompositeCustom, MaxShaftDia.Geti() + 2 * GM2401ThickNess.Geti(), (MaxHousDia.Geti() + MaxShaftDia.Geti()) / 2))
        Else
            RefDia = MaxShaftDia.Geti()
        End If

        ' Grooved styles outside grade 5 use the thicker table. For example, RefDia 4 gives 0.125
        ' × 3 = 0.375 when grooved, against 0.0625 × 3 = 0.1875 otherwise. Below 3 the fixed
        ' values are 0.25 and 0.125.
        If StylOfGroov.GetValue() > 1 And Not GradOfThor.GetValue = 5 Then
            Select Case RefDia
                Case Is >= 16.5
                    MinWallThick.Seti(CSng(0.042 * RefDia + 0.47))
                Case Is >= 10
                    MinWallThick.Seti(CSng(0.0512 * RefDia + 0.32))
                Case Is >= 5.5
                    MinWallThick.Seti(CSng(0.0675 * RefDia + 0.14))
                Case Is >= 3
                    MinWallThick.Seti(CSng(0.125 * (RefDia - 1)))
                Case Else
                    MinWallThick.Seti(0.25)
            End Select
        Else
            Select Case RefDia
                Case Is >= 16.5
                    MinWallThick.Seti(CSng(0.0426 * RefDia + 0.17))
                Case Is >= 9
                    MinWallThick.Seti(CSng(0.0491 * RefDia + 0.065))
                Case Is >= 3
                    MinWallThick.Seti(CSng(0.0625 * (RefDia - 1)))
                Case Else
                    MinWallThick.Seti(0.125)
            End Select
        End If

        ' Grade 7 replaces the table value with the NewThorPlas minimum, plus the groove depth
        ' when grooved. It then enforces a metric floor of 2.5, plus that depth when grooved.
        If GradOfThor.GetValue = 7 Then
            If StylOfGroov.GetValue = 1 Then
                MinWallThick.Seti(NewThorPlas.tplMinWallThickness.Geti())
                If MinWallThick.GetM < 2.5 Then MinWallThick.SetM(2.5)
            Else
                MinWallThick.Seti(NewThorPlas.tplMinWallThickness.Geti() + NewThorPlas.tplGrooveDepth.Geti())
                If MinWallThick.GetM < (2.5 + NewThorPlas.tplGrooveDepth.GetM) Then
                    MinWallThick.SetM(CSng(2.5 + NewThorPlas.tplGrooveDepth.GetM))
                End If
            End If
        End If

        ' Returned as the Geti value, which Calc07 stores in ReqdMinWallThick.
        Calc07b = MinWallThick.Geti()
    End Function

#End Region



End Class
