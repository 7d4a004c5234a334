' Checks the bearing design held in the shared BearingData object, runs its calculation, and turns
' the results into output strings and a temperature chart grid. GetResults runs a fixed order of
' range checks, then BearingData.Calculate, then checks that read calculated values, and only then
' fills strOutputValues and calls TemperatureChart. Most failing checks set HasError and
' strErrorMessage and stop; a few only leave a message. StaxlMatcher picks a stave type for
' installation type 4. TemperatureChart builds a 36-row grid of dimensions per temperature and
' hands bonded installations to one of three TempChartBond routines.
Imports System.Drawing
Imports System.Windows.Forms
Module modResults

    ''' <summary>
    ''' Copy of the ShowMessagesIn argument of the latest GetResults call. When it is False every
    ''' check stays silent, so callers must read HasError and strErrorMessage instead of relying on
    ''' a message box. StaxlMatcher takes a parameter of the same name, which hides this field
    ''' inside that function.
    ''' </summary>
    Friend ShowMessages As Boolean
    ''' <summary>
    ''' Scratch temperature used only to turn a grid row's Celsius label into the Celsius and
    ''' Fahrenheit cells; each SetC overwrites it, so a value read from it holds only until the next
    ''' row is labelled.
    ''' </summary>
    Dim LabelTemp As New clsTemperature
    ''' <summary>
    ''' Temperature of the grid row whose dimensions are being computed. Every chart routine sets it
    ''' from that row's column-0 cell, so the label loop has to fill that cell before the dimension
    ''' loop reads it.
    ''' </summary>
    Dim RowTemp As New clsTemperature
    Dim MyTemChartPrinter As New clsTmpChartPrinter

    ''' <summary>
    ''' Entry point for a results run. dgvIn receives the temperature chart when it is not Nothing,
    ''' and HasError and strErrorMessage return the outcome; strErrorMessage can hold an advisory
    ''' text even when HasError is False. The output slots in strOutputValues and ResultsNotes are
    ''' written only near the end, by a run that got past every stopping check.
    ''' </summary>
    Public Sub GetResults(ByRef FrmTempChartRange As Object, ByRef dgvIn As DataGridView, ByRef HasError As Boolean, ByVal ShowMessagesIn As Boolean, ByRef strErrorMessage As String)
        ' HasError starts False and is set True by a failing check. StaxlMatcher also sets it
        ' False at its start, and Calculate receives it by reference.
        HasError = False
        ShowMessages = ShowMessagesIn
        ' The opening checks form one If/ElseIf chain, so at most one of them fires and all later
        ' work sits in the final Else. In these branches Exit Sub shares the single-line If with
        ' MsgBox and runs only when ShowMessages is True; with messages off control falls through
        ' to End Sub anyway, so both modes stop at the same point.
        With BearingData

            'range checking
            'We need to modify the veriable strOutputValues. The table will be printed from this string.

            If .MaxShaftDia.GetM < 1 Then
                HasError = True
                strErrorMessage = "Maximum Shaft Diameter must be greater than 1.00 mm."
                If ShowMessages = True Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
            ElseIf .MaxHousDia.GetM <= 0 Then
                strErrorMessage = "Maximum Housing Diameter must be greater than zero."
                HasError = True
                If ShowMessages = True Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
            ElseIf .MinHousDia.GetM <= 0 Then
                strErrorMessage = "Minimum Housing Diameter must be greater than zero."
                HasError = True
                If ShowMessages = True Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
            ElseIf .HousLen.GetM <= 0 Then
                strErrorMessage = "Housing Length must be greater than zero."
                HasError = True
                If ShowMessages = True Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
            ElseIf Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM) = 0 Or Math.Abs(.MinHousDia.GetM - .MaxShaftDia.GetM) = 0 Then
                ' Math.Abs of a difference equal to zero is an exact equality test: a housing
                ' diameter identical to the shaft diameter is rejected here, while a housing
                ' smaller than the shaft is left to the next branch. For shaft 150 and minimum
                ' housing 150 this branch fires; for 150 against 149 the next one does.
                strErrorMessage = "Minimum or Maximum Housing Diameter must be greater than shaft."
                HasError = True
                If ShowMessages = True Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
            ' The shaft is compared with the minimum housing diameter, the tighter bound when
            ' minimum is not above maximum. With minimum 200 and maximum 201, a shaft of 200.5
            ' passes the equality branch and is rejected here.
            ElseIf .MaxShaftDia.GetM > .MinHousDia.GetM Then
                strErrorMessage = "Maximum Shaft Diameter must be smaller than the Housing Diameter."
                HasError = True
                If ShowMessages = True Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
            ' A minimum housing above the maximum is caught only after the shaft tests, so a
            ' reversed pair can trip the shaft comparison first: minimum 210, maximum 200 and
            ' shaft 215 get the shaft message, while shaft 205 reaches this branch.
            ElseIf .MinHousDia.GetM > .MaxHousDia.GetM Then
                strErrorMessage = "Maximum Housing Diameter is supposed to be greater than mininum Housing Diameter."
                HasError = True
                If ShowMessages = True Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
            Else

                ' Installation type 5 accepts shafts from 6.75 to 36 inches inclusive, tested on
                ' the inch value from Geti; 6.75 passes and 6.74 fails. AndAlso keeps the diameter
                ' test from running for other types, and this branch exits whether or not a
                ' message is shown.
                If .TypeOfInst.GetValue = 5 AndAlso (.MaxShaftDia.Geti < 6.75 Or .MaxShaftDia.Geti > 36) Then
                    strErrorMessage = "Standard Dovetail Staves suit for shaft from 172 mm (6.75 inches) to 914 mm (36 inches) . Choose customizing option or Consult CYMEBEX for special design."
                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                    HasError = True
                    Exit Sub
                End If
                ' DovetailDataStandard runs only after the diameter range has passed, so it never
                ' sees a shaft outside 6.75 to 36 inches.
                If .TypeOfInst.GetValue = 5 Then .DovetailDataStandard()

                If .TypeOfInst.GetValue = 6 Then
                    ' For type 6, DovetailDataCustom is called before any check, so it has run
                    ' even when a check below rejects the design; the two thickness tests read
                    ' DovetailStaveThickness after this call.
                    .DovetailDataCustom()
                    If .MaxShaftDia.Geti < 6.75 Then
                        strErrorMessage = "Customized Dovetail Staves suit for shaft larger than 172 mm (6.75 inches). Consult CYMEBEX for special design."
                        HasError = True
                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                        Exit Sub
                    ElseIf Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM) / 2 < 0.8 * .DovetailStaveThickness.GetM Then
                        strErrorMessage = "Customized Dovetail Staves shall be only 20% thinner than standard thickness. Consult CYMEBEX for special design."
                        HasError = True
                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                        Exit Sub
                    ElseIf Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM) / 2 > 1.25 * .DovetailStaveThickness.GetM Then
                        strErrorMessage = "If extremely thick Dovetail Staves required, Consult CYMEBEX for special design."
                        HasError = True
                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                        Exit Sub
                    End If
                End If

                If .TypeOfInst.GetValue = 4 Then
                    ' StaxlMatcher stores a stave type and may set HasError or show its own tip,
                    ' but HasError is not tested here and the run goes on to the housing range
                    ' check. For a housing outside 240 to 790 StaxlMatcher matches no module and
                    ' leaves TypeOfStaxl as it was, and the check below then stops the run.
                    StaxlMatcher(HasError, ShowMessages, strErrorMessage)
                    If .MaxHousDia.GetM < 240 Or .MaxHousDia.GetM > 790 Then
                        strErrorMessage = "Standard STAXL Staves suit for housing diameter from 240 to 790 mm (9.5 to 31 inches)."
                        HasError = True
                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip")
                        Exit Sub
                    End If
                End If

                ' Grade 6 is allowed only with installation type 3. This starts a second If/ElseIf
                ' chain that works like the first: one branch at most, Exit Sub tied to the
                ' message, and the rest of the run inside the final Else.
                If .GradOfThor.GetValue = 6 AndAlso .TypeOfInst.GetValue <> 3 Then
                    strErrorMessage = "GM2041 is used for bonded application only. If in doubt contact CYMEBEX."
                    HasError = True
                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning") : Exit Sub

                ElseIf .MaxOperTemp.GetC < .MinOperTemp.GetC Then
                    strErrorMessage = "Maximum operating temperature should be higer than minimum operating temperature."
                    HasError = True
                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub

                ' Operating temperatures have only a lower bound of -50 °C here, while both
                ' ambient temperatures must stay within -50 to 50 °C inclusive. Equal maximum and
                ' minimum operating temperatures pass the branch before this one.
                ElseIf .MaxOperTemp.GetC < -50 Or .MinOperTemp.GetC < -50 Or .MachShopAmbTemp.GetC < -50 Or .InstAmbTemp.GetC < -50 Or .MachShopAmbTemp.GetC > 50 Or .InstAmbTemp.GetC > 50 Then
                    strErrorMessage = "This temperature will never happen. Temperature accepts integer number only."
                    HasError = True
                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning") : Exit Sub

                Else
                    ' Maximum operating temperature limits by lubricant code: 60 °C for the water
                    ' codes 1 and 5 (80 °C for grade 7), 80 °C for oil code 3, and 107 °C for
                    ' every other code (110 °C for grade 7). Each limit is inclusive, so 60 passes
                    ' for water at grade 3 and 60.1 fails. Each of these branches exits.
                    If (.TypeOfLube.GetValue = 1 Or .TypeOfLube.GetValue = 5) Then ' Water, Sea, Fresh
                        If .GradOfThor.GetValue = 7 Then
                            If .MaxOperTemp.GetC > 80 Then
                                strErrorMessage = "Water Temperature too high for ThorPlas-Blue"
                                HasError = True
                                If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                Exit Sub
                            End If
                        Else
                            If .MaxOperTemp.GetC > 60 Then
                                strErrorMessage = "Water Temperature too high"
                                HasError = True
                                If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                Exit Sub
                            End If
                        End If

                    ElseIf .TypeOfLube.GetValue = 3 Then ' oil
                        If .MaxOperTemp.GetC > 80 Then
                            strErrorMessage = "Oil Temperature too high"
                            HasError = True
                            If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                            Exit Sub
                        End If

                    Else 'grease and dry
                        If .MaxOperTemp.GetC > 107 And .GradOfThor.GetValue <> 7 Then
                            strErrorMessage = "Temperature too high for dry or grease lubrication"
                            HasError = True
                            If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                            Exit Sub
                        ElseIf .MaxOperTemp.GetC > 110 And .GradOfThor.GetValue = 7 Then
                            strErrorMessage = "Temperature too high for dry or grease lubrication"
                            HasError = True
                            If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                            Exit Sub
                        End If
                    End If
                    'range checking done
                    .Calculate(HasError, strErrorMessage)

                    'interference fit checking have to be done here(after all calculation)
                    'interference fit has been removed for gm-2401
                    If .GradOfThor.GetValue = 5 And .CompositeCustom = True AndAlso .GM2401ThickNess.GetM > 1.01 * (Math.Abs(.BearOutDia.GetM - .BearInDia.GetM)) / 4 Then
                        ' These checks come after Calculate, which runs just above them, and read
                        ' BearOutDia, BearInDia and DepthOfGroov. |OD - ID| / 4 is half the wall
                        ' thickness, with a 1% margin added: for OD 120 and ID 100 the wall is 10,
                        ' half wall 5, and GM2401ThickNess above 5.05 is rejected. This chain
                        ' again ties Exit Sub to the message.
                        strErrorMessage = "If the thickness of GM2401 is greater than half wall, use standard design option."
                        HasError = True
                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
                    ' A custom layer equal to the groove depth is also rejected, since the test is
                    ' <=; with DepthOfGroov 3 a thickness of 3 fails and 3.01 passes.
                    ElseIf .GradOfThor.GetValue = 5 And .CompositeCustom = True AndAlso .GM2401ThickNess.GetM <= .DepthOfGroov.GetM Then
                        strErrorMessage = "Thickness of GM2401 shall not be less than groove depth."
                        HasError = True
                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub

                        'do checking for housing tolerance
                    ElseIf Math.Abs(.MaxHousDia.GetM - .MinHousDia.GetM) > (.DiaRunClear.GetM / 3) Then
                        ' The housing tolerance is the spread between maximum and minimum housing
                        ' diameter and must not exceed a third of DiaRunClear: with a running
                        ' clearance of 0.45, a spread of 0.15 passes and 0.16 fails.
                        strErrorMessage = "Housing Tolerance must be less than 1/3 of Running Clearance (Consult Elreria Bearings)."
                        HasError = True
                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip") : Exit Sub
                    Else

                        ' Service type 6 gets the dry start checks in a fixed order: shaft over
                        ' 300, zero speed, required time over 120, and only then the time formula,
                        ' which is reached only when all three pass. Each failure exits.
                        If .TypeOfServ.GetValue = 6 Then
                            If .MaxShaftDia.GetM > 300 Then
                                strErrorMessage = "For shaft diameter over 300 mm, consult CYMEBEX for dry start design."
                                HasError = True
                                If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                Exit Sub
                            ' Zero speed has to be caught before the formula below. With n = 0 the
                            ' speed base is 0, Math.Pow(0, negative) returns PositiveInfinity, and
                            ' the 0.8 × MaxDryStartTime test could then never trip.
                            ElseIf .BearRpm.GetValue = 0 Then
                                strErrorMessage = "Shaft speed input currently is zero. Please provide designed shaft speed."
                                HasError = True
                                If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip")
                                Exit Sub
                            ' A DurationDryStart of exactly 120 passes this limit and goes on to
                            ' the formula test.
                            ElseIf .DurationDryStart.GetValue > 120 Then
                                strErrorMessage = "For required dry start time over 120 seconds, contact CYMEBEX for dry start design."
                                HasError = True
                                If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                Exit Sub
                            Else
                                Dim MaxDryStartTime As Single
                                Dim PressFactor As Single
                                ' PressFactor is the bearing pressure in units of 0.07, and it only
                                ' scales the speed term once it exceeds 1. The speed term is
                                ' π·D·n/60000, which is m/s for D in mm and n in rpm. For D = 100,
                                ' n = 1000 and a pressure at or below 0.07, the speed is 5.233 and
                                ' the exponent is -(0.15 + 1.133) = -1.283. That gives 16.06 ×
                                ' 55.6 × 0.1197 ≈ 107 for MaxDryStartTime.
                                PressFactor = .PressOnBear.GetM / 0.07
                                If PressFactor <= 1 Then
                                    MaxDryStartTime = 16.06 * Math.Pow(.MaxShaftDia.GetM, 0.8725) * Math.Pow(((3.14 * .MaxShaftDia.GetM * .BearRpm.GetValue) / 60000), -(0.0015 * .MaxShaftDia.GetM + 1.133))
                                Else
                                    MaxDryStartTime = 16.06 * Math.Pow(.MaxShaftDia.GetM, 0.8725) * Math.Pow(((3.14 * .MaxShaftDia.GetM * .BearRpm.GetValue) / 60000 * PressFactor), -(0.0015 * .MaxShaftDia.GetM + 1.133))
                                End If

                                ' The dry start is rejected once DurationDryStart reaches 80% of
                                ' MaxDryStartTime (about 85.6 for the 107 above). It is also
                                ' rejected once DiaTherExpDryStart reaches 1.25 × DiaRunClear, for
                                ' example 0.50 against a clearance of 0.40.
                                If .DurationDryStart.GetValue >= 0.8 * MaxDryStartTime Or .DiaTherExpDryStart.GetM >= 1.25 * .DiaRunClear.GetM Then
                                    strErrorMessage = "Dry start time, Speed, or Pressure is too high. Please reduce its value or contact CYMEBEX for dry start design."
                                    HasError = True
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                    Exit Sub
                                End If

                            End If
                        End If

                        ' Service-specific pressure limits that only advise: they write
                        ' strErrorMessage and may show a message, but they neither set HasError
                        ' nor exit, so the run continues and the text stays in strErrorMessage
                        ' unless a later check replaces it. Service codes not listed, such as 7
                        ' and 8, get no pressure limit here.
                        Select Case .TypeOfServ.GetValue
                            Case 1, 2 ' pump, recine pump
                                If .PressOnBear.GetM > 0.6 Then
                                    strErrorMessage = "Please check Material Approval of Classification Society for Bearing Pressure Limitation"
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                End If
                            Case 3, 4 'radial, thrust bearing
                                ' For radial and thrust service only grades 1 and 2 (limit
                                ' RudderSXLBrgPress) and grade 3 (limit RudderXLBrgPress) are
                                ' checked; other grades pass without a pressure test.
                                Select Case .GradOfThor.GetValue
                                    Case 1, 2
                                        If .PressOnBear.GetM > RudderSXLBrgPress Then
                                            strErrorMessage = "Please check Material Approval of Classification Society for Bearing Pressure Limitation"
                                            If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                        End If
                                    Case 3
                                        If .PressOnBear.GetM > RudderXLBrgPress Then
                                            strErrorMessage = "Please check Material Approval of Classification Society for Bearing Pressure Limitation"
                                            If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                        End If
                                End Select
                            Case 5, 6 'plumber bearing, caterpillar'
                                If .PressOnBear.GetM > 0.3 Then
                                    strErrorMessage = "Pump bearing pressure shall not be more than 0.3 MPa"
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                End If
                            Case 9 'vertical turbine
                                If .PressOnBear.GetM > VerticalTurbinePress Then
                                    strErrorMessage = "Standard Designed Pressure for Vertical Turbine is 0.5 MPa or Less"
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                End If
                        End Select

                        ' Grade 7 checks, grouped by material ID 70, 71 or 72, in this order: wall
                        ' thickness, load and speed tips, pressure, machined OD and PV value.
                        ' Wall, pressure, OD and PV failures exit; the load and speed tips do not.
                        If .GradOfThor.GetValue = 7 Then
                            'wall thickness
                            If .GradeOfElreriaMaterialID.GetValue = 72 Then 'hydroplas
                                ' All three material IDs share a 50 mm wall limit, and 50 itself
                                ' passes. A material ID other than 70, 71 or 72 skips the wall and
                                ' pressure limits.
                                If .BearWallthick.GetM > 50 Then
                                    strErrorMessage = "Maximum Bearing Wall Thickness for HydroPlas bearings is 50 mm, please consult CYMEBEX."
                                    HasError = True
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                    Exit Sub
                                End If
                            ElseIf .GradeOfElreriaMaterialID.GetValue = 70 Then 'thorplasblue
                                If .BearWallthick.GetM > 50 Then
                                    strErrorMessage = "Maximum Bearing Wall Thickness for ThorPlas-Blue bearings is 50 mm, please consult CYMEBEX."
                                    HasError = True
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                    Exit Sub
                                End If
                            ElseIf .GradeOfElreriaMaterialID.GetValue = 71 Then 'thorplaswhite
                                If .BearWallthick.GetM > 50 Then
                                    strErrorMessage = "Maximum Bearing Wall Thickness for ThorPlas-White bearings is 50 mm, please consult CYMEBEX."
                                    HasError = True
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                    Exit Sub
                                End If
                            End If

                            Select Case .TypeOfServ.GetValue
                                Case 1, 2, 5, 6, 8, 9 'pump, recine pump,plumber bearing, caterpillar, gearbox, vertical
                                    ' For these service codes a zero load or zero speed brings a
                                    ' material-specific tip that load and speed are needed for the
                                    ' PV check; it is advisory only and leaves HasError unchanged.
                                    If (.BearLoad.GetP = 0 Or .BearRpm.GetValue = 0) Then
                                        If .GradeOfElreriaMaterialID.GetValue = 72 Then 'hydroplas
                                            strErrorMessage = "Load and Shaft Speed is required for HydroPlas bearings to check PV-limit."
                                            If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip")
                                        ElseIf .GradeOfElreriaMaterialID.GetValue = 70 Then
                                            strErrorMessage = "Load and Shaft Speed is required for ThorPlas-Blue bearings to check PV-limit."
                                            If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip")
                                        ElseIf .GradeOfElreriaMaterialID.GetValue = 71 Then
                                            strErrorMessage = "Load and Shaft Speed is required for ThorPlas-White bearings to check PV-limit."
                                            If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip")
                                        End If
                                    End If
                                Case 3, 4, 7 'radial, thrust, swivel
                                    ' Radial, thrust and swivel service (codes 3, 4 and 7) get one
                                    ' generic tip under the same zero load or speed condition;
                                    ' service codes outside both lists get none.
                                    If (.BearLoad.GetP = 0 Or .BearRpm.GetValue = 0) Then
                                        strErrorMessage = "PV-limit check is advised"
                                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Information, "Design Tip")
                                    End If
                            End Select

                            'bearing pressure
                            If .GradeOfElreriaMaterialID.GetValue = 72 Then 'hydroplas
                                ' Pressure limits in MPa, as the messages state: 31 for ID 72 and
                                ' 45 for IDs 70 and 71, each inclusive.
                                If .PressOnBear.GetM > 31 Then
                                    strErrorMessage = "Pressure for HydroPlas bearings shall be not more than 31 MPa"
                                    HasError = True
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                    Exit Sub
                                End If
                            ElseIf .GradeOfElreriaMaterialID.GetValue = 70 Then 'thorplasblue
                                If .PressOnBear.GetM > 45 Then
                                    strErrorMessage = "Pressure for ThorPlas-Blue bearings shall be not more than 45 MPa"
                                    HasError = True
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                    Exit Sub
                                End If
                            ElseIf .GradeOfElreriaMaterialID.GetValue = 71 Then 'thorplaswhite
                                If .PressOnBear.GetM > 45 Then
                                    strErrorMessage = "Pressure for ThorPlas-White bearings shall be not more than 45 MPa"
                                    HasError = True
                                    If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                    Exit Sub
                                End If
                            End If

                            ' dblThorplasMaxOD is a millimetre figure, as the message shows, so
                            ' dividing it by 25.4 lets it be compared with the inch value from
                            ' Geti. The comparison uses >=, so an OD exactly at the limit is
                            ' rejected, and HasError is set and the run exits whatever the
                            ' material ID.
                            If .BearOutDia.Geti >= dblThorplasMaxOD / 25.4 Then
                                If .GradeOfElreriaMaterialID.GetValue = 70 Then
                                    strErrorMessage = "For ThorPlas-Blue bearings with a Machined OD diameter greater than " & dblThorplasMaxOD & " mm, please consult CYMEBEX."
                                ElseIf .GradeOfElreriaMaterialID.GetValue = 71 Then
                                    strErrorMessage = "For ThorPlas-White bearings with a Machined OD diameter greater than " & dblThorplasMaxOD & " mm, please consult CYMEBEX."
                                ElseIf .GradeOfElreriaMaterialID.GetValue = 72 Then
                                    strErrorMessage = "For HydroPlas bearings with a Machined OD diameter greater than " & dblThorplasMaxOD & " mm, please consult CYMEBEX."
                                End If
                                HasError = True
                                If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                Exit Sub
                            End If

                            'pv-limit
                            Select Case .TypeOfLube.GetValue
                                Case 1, 5 'water, seawater, freshwater
                                    ' PV limits by lubricant code: 147 for codes 1 and 5, 7.35 for
                                    ' grease code 2, 30 for oil code 3 and 10 for dry code 4, each
                                    ' inclusive. Any other code passes without a PV check.
                                    If .NewThorPlas.tplPV > 147 Then
                                        strErrorMessage = "PV-Value is excessive. Please reduce load or shaft speed."
                                        HasError = True
                                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                        Exit Sub
                                    End If
                                Case 2 'grease
                                    If .NewThorPlas.tplPV > 7.35 Then
                                        strErrorMessage = "PV-Value is excessive. Please reduce load or shaft speed."
                                        HasError = True
                                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                        Exit Sub
                                    End If
                                Case 3 'oil
                                    If .NewThorPlas.tplPV > 30 Then
                                        strErrorMessage = "PV-Value is excessive. Please reduce load or shaft speed."
                                        HasError = True
                                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                        Exit Sub
                                    End If
                                Case 4 'dry lubrication
                                    If .NewThorPlas.tplPV > 10 Then
                                        strErrorMessage = "PV-Value is excessive. Please reduce load or shaft speed."
                                        HasError = True
                                        If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                                        Exit Sub
                                    End If
                            End Select

                        End If

                        ' ResultsNotes takes BearingData.Warning before the wall-thin test, so it
                        ' is set for every run that gets this far, including those that stop on
                        ' warning 3.
                        ResultsNotes = .Warning

                        ' Warning index 3 raises an error text for bonding (type 3) and for every
                        ' type other than 3 and 4; type 4 gets no text. These branches set
                        ' HasError but do not exit, and because warning 3 also blocks the output
                        ' section below, such a run writes no results.
                        If .getWarningsSet(3) Then
                            If .TypeOfInst.GetValue = 3 Then
                                strErrorMessage = "Wall too thin for bonding."
                                HasError = True
                                If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                            ElseIf .TypeOfInst.GetValue <> 3 And .TypeOfInst.GetValue <> 4 Then
                                strErrorMessage = "Wall too thin for interference fit. Use adhesive bonding or consult Elreria Bearings Inc."
                                HasError = True
                                If ShowMessages Then MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                            End If

                        End If

                        ' Outputs are written only when warnings 3, 7, 8, 20 and 21 are all clear;
                        ' with any of them set, this call writes no output slot and draws no
                        ' chart.
                        If .getWarningsSet(7) = False And .getWarningsSet(3) = False And .getWarningsSet(8) = False And .getWarningsSet(20) = False And .getWarningsSet(21) = False Then
                            ' The chart is drawn before the output slots are filled, and only when
                            ' a grid was passed in; passing Nothing produces the output strings
                            ' alone.
                            If Not dgvIn Is Nothing Then
                                Call TemperatureChart(dgvIn)
                            End If

                            ' The isDebug messages mark each output step and show whether or not
                            ' ShowMessages is set.
                            If isDebug Then MsgBox("Start ID & OD")
                            Select Case .TypeOfInst.GetValue
                                Case 4, 5, 6 'staxl, dovetail customized
                                    ' For types 4, 5 and 6 the second ID slot is the machined ID
                                    ' reduced by twice the change of the wall at MachShopAmbTemp:
                                    ' if TemperatureConverter2 turns a 20.00 wall into 20.04, the
                                    ' printed ID is 0.08 below MachBearInDia. Only this case
                                    ' appends a unit, " mm" or " in" by DimScale, to the second
                                    ' ID, and these types write no OD slots.
                                    strOutputValues(out1MachBearID) = .MachBearInDia.FormatNumber(.DimScale)
                                    .BearInDiaPrint.SetM(.MachBearInDia.GetM - (2 * (.TemperatureConverter2(.BearWallthick.GetM, .MachShopAmbTemp.GetC, False) - .BearWallthick.GetM)))
                                    strOutputValues(out19MachBearID2) = .BearInDiaPrint.FormatNumber(.DimScale) & IIf(.DimScale = 1, " mm", " in")
                                    strOutputValues(out2MachBearIDTol) = .MachBearInDiaTol.ForPrint(.DimScale)

                                Case 3 'bonding
                                    ' Bonding prints the ID as the OD minus twice the converted
                                    ' wall, calling the converter with its last argument True
                                    ' unlike the other types. SetM and Seti are both called, each
                                    ' fed from values in its own unit.
                                    strOutputValues(out1MachBearID) = .BearInDia.FormatNumber(.DimScale)
                                    .BearInDiaPrint.SetM(.BearOutDia.GetM - (2 * .TemperatureConverter2(.BearWallthick.GetM, .MachShopAmbTemp.GetC, True)))
                                    .BearInDiaPrint.Seti(.BearOutDia.Geti - (2 * .TemperatureConverter2(.BearWallthick.Geti, .MachShopAmbTemp.GetC, True)))
                                    strOutputValues(out19MachBearID2) = .BearInDiaPrint.FormatNumber(.DimScale)
                                    strOutputValues(out2MachBearIDTol) = .BearInDiaTol.ForPrint(.DimScale)

                                    strOutputValues(out3BearOD) = .BearOutDia.FormatNumber(.DimScale)
                                    .BearOutDiaPrint.SetM(.BearOutDia.GetM)
                                    ' out20BearOD2 receives the raw GetM number rather than a
                                    ' FormatNumber string, and for bonding the OD is left
                                    ' unconverted.
                                    strOutputValues(out20BearOD2) = .BearOutDiaPrint.GetM
                                    strOutputValues(out4BearODTol) = .BearOutDiaTol.ForPrint(.DimScale)

                                Case 1, 2 'petrobas, techline
                                    strOutputValues(out1MachBearID) = .BearInDia.FormatNumber(.DimScale)
                                    ' Types 1 and 2 convert ID and OD to MachShopAmbTemp with the
                                    ' last argument False, and always write the OD tolerance slot.
                                    .BearInDiaPrint.SetM(.TemperatureConverter2(.BearInDia.GetM, .MachShopAmbTemp.GetC, False))
                                    strOutputValues(out19MachBearID2) = .BearInDiaPrint.FormatNumber(.DimScale)
                                    ' The ID tolerance here and the wall tolerance further down
                                    ' take opposite conditions: the ID tolerance is written when
                                    ' BearInDia is at most 13 inches and the grade is not 7, the
                                    ' wall tolerance in every other case, so types 1 and 2 get
                                    ' exactly one of them. A 10-inch ID at grade 3 shows only the
                                    ' ID tolerance.
                                    If (.BearInDia.Geti <= 13 And .GradOfThor.GetValue <> 7) Then
                                        strOutputValues(out2MachBearIDTol) = .BearInDiaTol.ForPrint(.DimScale)
                                    End If

                                    strOutputValues(out3BearOD) = .BearOutDia.FormatNumber(.DimScale)
                                    .BearOutDiaPrint.SetM(.TemperatureConverter2(.BearOutDia.GetM, .MachShopAmbTemp.GetC, False))
                                    strOutputValues(out20BearOD2) = .BearOutDiaPrint.FormatNumber(.DimScale)
                                    strOutputValues(out4BearODTol) = .BearOutDiaTol.ForPrint(.DimScale)
                            End Select

                            If isDebug Then MsgBox("Start Min Inst Dia Clear")
                            strOutputValues(out5MinInstDiaClear) = .MinInstDiaClear.DoScreenPrint(.DimScale)


                            If isDebug Then MsgBox("Start Machined Bearing Length")
                            ' Both length slots take raw GetM numbers, the machined length and the
                            ' length converted to MachShopAmbTemp, without FormatNumber or
                            ' DimScale, so they read the same in both unit modes.
                            strOutputValues(out6CalcMachBearLen) = .CalcMachBearLen.GetM
                            .CalcMachBearLenPrint.SetM(.TemperatureConverter2(.CalcMachBearLen.GetM, .MachShopAmbTemp.GetC, False))
                            strOutputValues(out21CalcMachBearLen2) = .CalcMachBearLenPrint.GetM

                            If isDebug Then MsgBox("Start Machined Bearing Length Tolerance")
                            strOutputValues(out7MachLenBearTol) = .MachLenBearTol.ForPrint(.DimScale)


                            If isDebug Then MsgBox("Start Wall Thickness")
                            strOutputValues(out8BearWallthick) = .BearWallthick.FormatNumber(.DimScale)
                            ' Bonding (type 3) converts the wall with the last argument True and
                            ' always writes the wall tolerance; types 4 to 6 write no wall
                            ' tolerance.
                            Select Case .TypeOfInst.GetValue 'different wall tol depend on the type of installation
                                Case 1, 2
                                    .BearWallThickPrint.SetM(.TemperatureConverter2(.BearWallthick.GetM, .MachShopAmbTemp.GetC, False))
                                    strOutputValues(out22BearWallthick2) = .BearWallThickPrint.FormatNumber(.DimScale)
                                    If (.BearInDia.Geti > 13 Or .GradOfThor.GetValue = 7) Then
                                        strOutputValues(out9BearWallThickTol) = .BearWallThickTol.ForPrint(.DimScale)
                                    End If

                                Case 3 'bonding
                                    .BearWallThickPrint.SetM(.TemperatureConverter2(.BearWallthick.GetM, .MachShopAmbTemp.GetC, True))
                                    strOutputValues(out22BearWallthick2) = .BearWallThickPrint.FormatNumber(.DimScale)
                                    strOutputValues(out9BearWallThickTol) = .BearWallThickTol.ForPrint(.DimScale)

                                Case 4, 5, 6
                                    .BearWallThickPrint.SetM(.TemperatureConverter2(.BearWallthick.GetM, .MachShopAmbTemp.GetC, False))
                                    strOutputValues(out22BearWallthick2) = .BearWallThickPrint.FormatNumber(.DimScale)

                            End Select

                            'gm-2401 taking of thickness
                            If .GradOfThor.GetValue = 5 And .CompositeCustom = True Then
                                If isDebug Then MsgBox("Start GM-2401")
                                ' For grade 5 with CompositeCustom the regular ID and the custom
                                ' layer are both converted to MachShopAmbTemp, but only the
                                ' layer's value reaches an output slot, as a raw GetM number.
                                .CompositeRegularIDPrint.SetM(.TemperatureConverter2(.CompositeRegularID.GetM, .MachShopAmbTemp.GetC, False))
                                .GM2401ThickNessPrint.SetM(.TemperatureConverter2(.GM2401ThickNess.GetM, .MachShopAmbTemp.GetC, False))
                                strOutputValues(out55GM2401Thickness2) = .GM2401ThickNessPrint.GetM
                            End If
                            If .TypeOfInst.GetValue < 3 Then
                                If isDebug Then MsgBox("Start Amount of interference")
                                ' Interference, bore closure factor and bore closure amount apply
                                ' only to types 1 and 2; type 4 writes circumferential
                                ' interference instead, and types 3, 5 and 6 write none of them.
                                strOutputValues(out10AmtOfInter) = .AmtOfInter.DoScreenPrint(.DimScale)
                                If isDebug Then MsgBox("Start Bore Closure fact and amt")
                                strOutputValues(out11BorClosFact) = .BorClosFact.DoScreenPrint()
                                strOutputValues(out12BoreClosAmt) = .BoreClosAmt.DoScreenPrint(.DimScale)
                            End If

                            If .TypeOfInst.GetValue = 4 Then
                                strOutputValues(out38CircInter) = .CircInter.DoScreenPrint(.DimScale)
                            End If
                            'all
                            If isDebug Then MsgBox("Start Running Clearance")
                            strOutputValues(out23DiametricRunningClearance) = .DiaRunClear.DoScreenPrint(.DimScale)
                            If isDebug Then MsgBox("Start Diametric Thermal Expansion")
                            strOutputValues(out24DiametricThermalExpansion) = (.DiaTherExp.DoScreenPrint(.DimScale))

                            ' Absorption allowances are written for lubricant codes 1, 3, 4 and 5,
                            ' so grease code 2 leaves both slots unwritten, while the thermal
                            ' expansion slots are written for every code.
                            If (.TypeOfLube.GetValue = 1 Or .TypeOfLube.GetValue = 3 Or .TypeOfLube.GetValue = 4 Or .TypeOfLube.GetValue = 5) Then 'water, oil, dry, sea water
                                If isDebug Then MsgBox("Start Diametric Absorption Allowance")
                                strOutputValues(out25DiametricAbsorptionAllowance) = (.DiaWatSwell.DoScreenPrint(.DimScale))
                            End If

                            If isDebug Then MsgBox("Start Axial Thermal Expansion")
                            strOutputValues(out26AxialThermalExpansion) = (.AxiTherExp.DoScreenPrint(.DimScale))

                            If (.TypeOfLube.GetValue = 1 Or .TypeOfLube.GetValue = 3 Or .TypeOfLube.GetValue = 4 Or .TypeOfLube.GetValue = 5) Then 'water, oil, dry, sea water
                                If isDebug Then MsgBox("Start Axial Absorption Allowance")
                                strOutputValues(out27AxialAbsorptionAllowance) = (.AxiWatSwell.DoScreenPrint(.DimScale))
                            End If

                            If .getWarningsSet(3) Then
                                If (.TypeOfInst.GetValue = 1) Or (.TypeOfInst.GetValue = 2) Then 'petrobase, techline
                                    .ReqdMinWallThick.DoScreenPrint(.DimScale)
                                End If
                            End If

                            ' Press fit force is written only for type 2, adhesive quantity only
                            ' for type 3, and the stave type, count, molded thickness and chord
                            ' length only for type 4.
                            If .TypeOfInst.GetValue = 2 Then
                                If isDebug Then MsgBox("Press Fit Fource")
                                strOutputValues(out28PressFitForce) = .PressFitForc.DoScreenPrint(.DimScale)
                            End If
                            If .TypeOfInst.GetValue = 3 Then
                                If isDebug Then MsgBox("Start QTY of Adh")
                                strOutputValues(out46RecommendedQuantityOfAdhesive) = .RecQtyOfAdh.DoScreenPrint
                            End If

                            If .TypeOfInst.GetValue = 4 Then 'staxl
                                strOutputValues(out34TypeOfSTAXL) = .TypeOfStaxl.DoScreenPrint
                                strOutputValues(out35NoOfSTAXL) = .NoStavFullCirc.DoScreenPrint

                                strOutputValues(out36MoldedThicknesOfStaves) = .StaxlMoldedThick.DoScreenPrint(.DimScale)
                                strOutputValues(out37OutsideCordLengthOfStaves) = .StaxlCordLen.DoScreenPrint(.DimScale)

                                .StaxlLen.DoScreenPrint(.DimScale)

                            End If

                            If .TypeOfInst.GetValue = 5 Or BearingData.TypeOfInst.GetValue = 6 Then 'dovetail
                                ' Dovetail types 5 and 6 fill the same six slots from the dovetail
                                ' members; DovetailDataStandard or DovetailDataCustom ran earlier
                                ' in this call.
                                strOutputValues(out40NameOfDovetailStave) = .DovetailStaveName
                                strOutputValues(out41DovetailStaveSeriesNumber) = .DovetailSizeNoOfStave.DoScreenPrint
                                strOutputValues(out42NumberOfStavesRequired) = .DovetailNoSlotTotal.DoScreenPrint
                                strOutputValues(out43WidthAcrossFlats) = .DovetailWidthAcrossFlats.DoScreenPrint(.DimScale)
                                strOutputValues(out44InsideDiameterOfCarrier) = .DovetailStaveCarrierInsideDia.DoScreenPrint(.DimScale)
                                strOutputValues(out45WidthOfSlotInCarrier) = .DovetailWidthOfSlot.DoScreenPrint(.DimScale)
                            End If

                            'all
                            If .StylOfGroov.GetValue > 1 And .TypeOfInst.GetValue < 4 Then
                                'petrobase, techline, staxl, oil lube gm3 well bore
                                If Not (.TypeOfServ.GetValue = 1 And .TypeOfLube.GetValue = 3 And .GradOfThor.GetValue = 3) Then
                                    'recepro, oil, gm2100 well bore,dovetail
                                    If Not (.TypeOfServ.GetValue = 2 And .TypeOfLube.GetValue = 5 And .GradOfThor.GetValue = 3) Then
                                        ' Groove slots are written only when StylOfGroov is above
                                        ' 1, the type is 1, 2 or 3, and the design is neither
                                        ' service 1 with lubricant 3 and grade 3, nor service 2
                                        ' with lubricant 5 and grade 3; for either of those
                                        ' combinations every groove slot stays unwritten.
                                        If isDebug Then MsgBox("Start Grooves")

                                        ' Grade 7 fills the tpl groove slots (depth, radius, edge
                                        ' radius) and the other grades fill width and depth; each
                                        ' value is written twice, once with DimScale and once with
                                        ' the fixed argument 25 into the slots whose names end in
                                        ' In.
                                        If .GradOfThor.GetValue = 7 Then
                                            'number of groove, depth of groove, radius, outside edge radius
                                            strOutputValues(out13NoOfGroov) = .NoOfGroov.GetValue
                                            strOutputValues(out14tplGrooveDepth) = .NewThorPlas.tplGrooveDepth.DoScreenPrint(.DimScale)
                                            strOutputValues(out15tplGrooveRadius) = .NewThorPlas.tplGrooveRadius.DoScreenPrint(.DimScale)
                                            strOutputValues(out16tplRadiusEdgeGroove) = .NewThorPlas.tplRadiusEdgeGroove.DoScreenPrint(.DimScale)
                                            strOutputValues(out49tplGrooveDepthIn) = .NewThorPlas.tplGrooveDepth.DoScreenPrint(25)
                                            strOutputValues(out50tplGrooveRadiusIn) = .NewThorPlas.tplGrooveRadius.DoScreenPrint(25)
                                            strOutputValues(out51tplRadiusEdgeGrooveIn) = .NewThorPlas.tplRadiusEdgeGroove.DoScreenPrint(25)
                                        Else
                                            strOutputValues(out13NoOfGroov) = .NoOfGroov.GetValue
                                            strOutputValues(out17WidthOfGroov) = .WidthOfGroov.DoScreenPrint(.DimScale)
                                            strOutputValues(out18DepthOfGroov) = .DepthOfGroov.DoScreenPrint(.DimScale)
                                            strOutputValues(out52WidthOfGroovIn) = .WidthOfGroov.DoScreenPrint(25)
                                            strOutputValues(out53DepthOfGroovIn) = .DepthOfGroov.DoScreenPrint(25)
                                            If .TypeOfServ.GetValue = 9 Then
                                                .FilletOfGroov.DoScreenPrint(.DimScale)
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Pressure is written only for a positive load and velocity only for a
                            ' positive speed, each twice: with DimScale, and with the fixed
                            ' argument 2 for the PSI and ft/min slots. With zero load and zero
                            ' speed neither pair is written.
                            If .BearLoad.GetK > 0 Or .BearRpm.GetValue > 0 Then
                                If .BearLoad.GetK > 0 Then
                                    If isDebug Then MsgBox("Pressure on Bearing")
                                    strOutputValues(out32PressureOnBearing) = .PressOnBear.DoScreenPrint(.DimScale)
                                    strOutputValues(out47PressureOnBearingPSI) = .PressOnBear.DoScreenPrint(2)
                                End If
                                If .BearRpm.GetValue > 0 Then
                                    strOutputValues(out33PeripheralVelocity) = (.PeriVel.DoScreenPrint(.DimScale))
                                    strOutputValues(out48PeripheralVelocityFTpMin) = (.PeriVel.DoScreenPrint(2))
                                End If
                            End If

                            If isDebug Then MsgBox("Dry ice and Nitrohen")
                            strOutputValues(out29OutsideDiameterAfterDryIce) = .DryIce.DoScreenPrint(.DimScale)
                            strOutputValues(out30OutsideDiameterAfterNitrogen) = .Nitrogen.DoScreenPrint(.DimScale)

                            'for PETROBASE, dry ice is put in the mold when casting polymer,the minimum quantity required is 15% of total weight
                            'dry ice is then removed leaving voids which will allow water absorbed(more surface area)
                            'increasing water absorption allowance in thickness by 2.5%
                            If .TypeOfInst.GetValue = 1 Then
                                .DryIce.DoScreenPrint(.DimScale)
                                If .GradOfThor.GetValue = 7 Then
                                Else
                                    .Nitrogen.DoScreenPrint(.DimScale)
                                End If
                            End If

                        End If

                    End If
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Chooses a stave type for installation type 4 from the housing and shaft diameters, stores it
    ''' in BearingData.TypeOfStaxl and returns the same number. It returns 0 and leaves TypeOfStaxl
    ''' unchanged when the maximum housing diameter is outside 240 to 790. HasError is set when the
    ''' radial space falls outside the window of the chosen module, a tip is shown only if
    ''' ShowMessages is True, and the function never exits early.
    ''' </summary>
    Friend Function StaxlMatcher(ByRef HasError As Boolean, ShowMessages As Boolean, ByRef strErrorMessage As String) As Integer
        Dim ModuleSize As Integer
        StaxlMatcher = 0
        HasError = False
        With BearingData

            ' The maximum housing diameter falls into one of eight modules, each band including
            ' its lower edge: 660 up to 790 is module 1, and 555, 480, 420, 365, 320, 275 and 240
            ' are the lower edges of modules 2 to 8. A 660 housing is module 1 and 659.9 is module
            ' 2, and ModuleSize stays 0 outside 240 to 790.
            If (.MaxHousDia.GetM <= 790 And .MaxHousDia.GetM >= 660) Then
                ModuleSize = 1
            End If
            If (.MaxHousDia.GetM < 660 And .MaxHousDia.GetM >= 555) Then
                ModuleSize = 2
            End If
            If (.MaxHousDia.GetM < 555 And .MaxHousDia.GetM >= 480) Then
                ModuleSize = 3
            End If
            If (.MaxHousDia.GetM < 480 And .MaxHousDia.GetM >= 420) Then
                ModuleSize = 4
            End If
            If (.MaxHousDia.GetM < 420 And .MaxHousDia.GetM >= 365) Then
                ModuleSize = 5
            End If
            If (.MaxHousDia.GetM < 365 And .MaxHousDia.GetM >= 320) Then
                ModuleSize = 6
            End If
            If (.MaxHousDia.GetM < 320 And .MaxHousDia.GetM >= 275) Then
                ModuleSize = 7
            End If
            If (.MaxHousDia.GetM < 275 And .MaxHousDia.GetM >= 240) Then
                ModuleSize = 8
            End If

            Select Case ModuleSize

                Case 1
                    ' Modules 1 to 4 pick between two types by radial space, half of |housing -
                    ' shaft|. From 25 to 33 the even type of the pair is set, above 33 up to 40
                    ' the odd one; below 25 the even type is still set with HasError asking for a
                    ' larger housing, and above 40 the odd type with a request for a smaller one.
                    ' Housing 700 on a 640 shaft gives 30 and type 2; on a 630 shaft, 35 and type
                    ' 1.
                    If ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 >= 25 And ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 <= 33)) Then
                        .TypeOfStaxl.SetValue(2)
                        StaxlMatcher = 2
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 >= 25 And ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 <= 40)) Then
                        .TypeOfStaxl.SetValue(1)
                        StaxlMatcher = 1
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 < 25) Then
                        .TypeOfStaxl.SetValue(2)
                        StaxlMatcher = 2
                        HasError = True
                        If ShowMessages = True Then MsgBox("Increase Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    Else
                        .TypeOfStaxl.SetValue(1)
                        StaxlMatcher = 1
                        HasError = True
                        If ShowMessages = True Then MsgBox("Reduce Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    End If

                ' Module 2 follows the same rule with types 4 and 3, module 3 with 6 and 5, and
                ' module 4 with 8 and 7.
                Case 2
                    If ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 >= 25 And ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 <= 33)) Then
                        .TypeOfStaxl.SetValue(4)
                        StaxlMatcher = 4
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 >= 25 And ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 <= 40)) Then
                        .TypeOfStaxl.SetValue(3)
                        StaxlMatcher = 3
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 < 25) Then
                        .TypeOfStaxl.SetValue(4)
                        StaxlMatcher = 4
                        HasError = True
                        If ShowMessages = True Then MsgBox("Increase Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    Else
                        .TypeOfStaxl.SetValue(3)
                        StaxlMatcher = 3
                        HasError = True
                        If ShowMessages = True Then MsgBox("Reduce Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    End If
                Case 3
                    If ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 >= 25 And ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 <= 33)) Then
                        .TypeOfStaxl.SetValue(6)
                        StaxlMatcher = 6
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 >= 25 And ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 <= 40)) Then
                        .TypeOfStaxl.SetValue(5)
                        StaxlMatcher = 5
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 < 25) Then
                        .TypeOfStaxl.SetValue(6)
                        StaxlMatcher = 6
                        HasError = True
                        If ShowMessages = True Then MsgBox("Increase Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    Else
                        .TypeOfStaxl.SetValue(5)
                        StaxlMatcher = 5
                        HasError = True
                        If ShowMessages = True Then MsgBox("Reduce Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    End If
                Case 4
                    If ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 >= 25 And ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 <= 33)) Then
                        .TypeOfStaxl.SetValue(8)
                        StaxlMatcher = 8
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 >= 25 And ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 <= 40)) Then
                        .TypeOfStaxl.SetValue(7)
                        StaxlMatcher = 7
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 < 25) Then
                        .TypeOfStaxl.SetValue(8)
                        StaxlMatcher = 8
                        HasError = True
                        If ShowMessages = True Then MsgBox("Increase Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    Else
                        .TypeOfStaxl.SetValue(7)
                        StaxlMatcher = 7
                        HasError = True
                        If ShowMessages = True Then MsgBox("Reduce Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    End If
                Case 5
                    ' Modules 5 to 8 have one type each, 9 to 12, set before the space is checked,
                    ' so the type is stored even when HasError is raised. Module 5 accepts a
                    ' radial space from 20 to 30.5 inclusive: a 400 housing on a 350 shaft gives
                    ' 25 and passes.
                    .TypeOfStaxl.SetValue(9)
                    StaxlMatcher = 9
                    If ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 < 20) Then
                        HasError = True
                        If ShowMessages = True Then MsgBox("Increase Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 > (25.75 + 4.75)) Then
                        HasError = True
                        If ShowMessages = True Then MsgBox("Reduce Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    End If
                Case 6
                    .TypeOfStaxl.SetValue(10)

                    StaxlMatcher = 10

                    ' Module 6 accepts 18 to 25 inclusive, module 7 below accepts 16 to 21 and
                    ' module 8 accepts 15 to 20.
                    If ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 < 18) Then
                        HasError = True
                        If ShowMessages = True Then MsgBox("Increase Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 > (22 + 3)) Then
                        HasError = True
                        If ShowMessages = True Then MsgBox("Reduce Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    End If
                Case 7
                    .TypeOfStaxl.SetValue(11)
                    StaxlMatcher = 11
                    If ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 < 16) Then
                        HasError = True
                        If ShowMessages = True Then MsgBox("Increase Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 > 21) Then
                        HasError = True
                        If ShowMessages = True Then MsgBox("Reduce Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    End If
                Case 8
                    .TypeOfStaxl.SetValue(12)
                    StaxlMatcher = 12

                    If ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 < 15) Then
                        HasError = True
                        If ShowMessages = True Then MsgBox("Increase Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    ElseIf ((Math.Abs(.MaxHousDia.GetM - .MaxShaftDia.GetM)) / 2 > 20) Then
                        HasError = True
                        If ShowMessages = True Then MsgBox("Reduce Housing to suit Stave Thickness", MsgBoxStyle.Information, "Design Tip")
                    End If

            End Select
        End With
    End Function

    ''' <summary>
    ''' Fills the grid with one row per temperature: rows 0 and 1 are headers, row 2 stays empty,
    ''' and rows 3 to 35 each hold a temperature in °C and °F followed by dimensions under the
    ''' millimetre header (columns 2 to 6) and the inch header (columns 7 to 11). Values come from
    ''' BearingData when OptionTempAuto is set and from the tmpc values otherwise; bonded
    ''' installations hand the body to a TempChartBond routine.
    ''' </summary>
    Private Sub TemperatureChart(ByRef dgvIN As DataGridView)
        Dim ColNo As Integer
        Dim ColNo02 As Integer
        ' Dropping to one row before setting 12 columns and growing to 36 discards the rows of an
        ' earlier chart, so rows 1 to 35 start empty and columns a type does not fill show blank.
        dgvIN.RowCount = 1
        dgvIN.ColumnCount = 12
        dgvIN.RowCount = 36
        ' From here any runtime error jumps to L0 and ends the sub quietly, leaving whatever rows
        ' were filled so far; the sizing above runs before the handler is set.
        On Error GoTo L0
        'formating column
        For ColNo = 0 To 11
            dgvIN.Columns(ColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvIN.Columns(ColNo).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Next ColNo

        ' Rows 0 and 1 are shaded and frozen so the headers stay in view when the grid scrolls;
        ' row 0 names the groups (temperature, millimetres from column 2, inches from column 7)
        ' and row 1 the quantities.
        dgvIN.Rows(0).DefaultCellStyle.BackColor = Color.LightGray
        dgvIN.Rows(1).DefaultCellStyle.BackColor = Color.LightGray
        dgvIN.Rows(0).Frozen = True
        dgvIN.Rows(1).Frozen = True
        'formating of column headers
        dgvIN.Item(0, 0).Value = "TEMP"
        dgvIN.Item(2, 0).Value = "MM"
        dgvIN.Item(7, 0).Value = "INCHES"
        dgvIN.Item(0, 1).Value = "°C"
        dgvIN.Item(1, 1).Value = "°F"
        dgvIN.Item(2, 1).Value = "O.D."
        dgvIN.Item(3, 1).Value = "I.D."
        dgvIN.Item(4, 1).Value = "Length"
        dgvIN.Item(5, 1).Value = "Wall Thk."
        dgvIN.Item(6, 1).Value = "MIC"

        dgvIN.Item(7, 1).Value = "O.D."
        dgvIN.Item(8, 1).Value = "I.D."
        dgvIN.Item(9, 1).Value = "Length"
        dgvIN.Item(10, 1).Value = "Wall Thk."
        dgvIN.Item(11, 1).Value = "MIC"

        Dim RowTempOffset As Integer
        RowTempOffset = modPublic.TempChartRangeStartValue - 5

        ' Row r shows temperature t = r + RowTempOffset + 2. Since RowTempOffset is
        ' TempChartRangeStartValue - 5, row 3 is the start value itself. Below 21 a row shows t,
        ' rows with t = 21 and t = 23 stay blank, t = 22 shows 21, and above 23 a row shows t - 2.
        ' With a start of 0, rows 3 to 23 read 0 to 20, row 24 is blank, row 25 reads 21, row 26
        ' is blank, row 27 reads 22 and row 35 ends at 30, so 21 stands alone between two empty
        ' rows.
        For ColNo = 3 To dgvIN.RowCount - 1
            ' Rows that map to 21 or 23 get an empty label; the dimension loops below use the same
            ' index test to blank the whole row, so labels and data stay aligned.
            If ColNo + (RowTempOffset) + 2 = 21 Or ColNo + (RowTempOffset) + 2 = 23 Then
                dgvIN.Item(0, ColNo).Value = ""
            End If
            If ColNo + (RowTempOffset) + 2 < 21 Then
                LabelTemp.SetC(ColNo + RowTempOffset + 2)
                dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
            End If
            If ColNo + (RowTempOffset) + 2 = 22 Then
                LabelTemp.SetC(ColNo + RowTempOffset + 1)
                dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
            End If
            If ColNo + (RowTempOffset) + 2 > 23 Then
                LabelTemp.SetC(ColNo + RowTempOffset)
                dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
            End If
        Next
        ' The Fahrenheit column repeats the Celsius mapping exactly, converting each label through
        ' LabelTemp.GetF, so a change to the row-to-temperature rule has to be made in both label
        ' loops and in the dimension loops.
        For ColNo = 3 To dgvIN.RowCount - 1
            If ColNo + (RowTempOffset) + 2 = 21 Or ColNo + (RowTempOffset) + 2 = 23 Then
                dgvIN.Item(1, ColNo).Value = ""
            End If
            If ColNo + (RowTempOffset) + 2 < 21 Then
                LabelTemp.SetC(ColNo + RowTempOffset + 2)
                dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
            End If
            If ColNo + (RowTempOffset) + 2 = 22 Then
                LabelTemp.SetC(ColNo + RowTempOffset + 1)
                dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
            End If
            If ColNo + (RowTempOffset) + 2 > 23 Then
                LabelTemp.SetC(ColNo + RowTempOffset)
                dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
            End If
        Next
        ' OptionTempAuto selects the source: BearingData's own results, or the tmpc values kept
        ' outside BearingData. Both sides convert with BearingData.TemperatureConverter2 and split
        ' the same way by installation type.
        If OptionTempAuto Then
            With BearingData
                Select Case .TypeOfInst.GetValue
                    Case 1, 2
                        For ColNo = 3 To dgvIN.RowCount - 1
                            If ColNo + (RowTempOffset) + 2 = 21 Or ColNo + (RowTempOffset) + 2 = 23 Then
                                For ColNo02 = 2 To 11
                                    dgvIN.Item(ColNo02, ColNo).Value = ""
                                Next ColNo02
                            Else
                                ' The row temperature is read back from the Celsius cell written
                                ' above, so the label loop must run first; for a start value of 0,
                                ' row 25 holds 21 and its dimensions are computed at 21 °C.
                                RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                                .BearOutDiaPrint.SetM(.TemperatureConverter2(.BearOutDia.GetM, RowTemp.GetC, False))
                                .BearInDiaPrint.SetM(.TemperatureConverter2(.BearInDia.GetM, RowTemp.GetC, False))
                                .CalcMachBearLenPrint.SetM(.TemperatureConverter2(.CalcMachBearLen.GetM, RowTemp.GetC, False))
                                .BearWallThickPrint.SetM(.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, False))
                                ' The MIC column is MinInstDiaClear minus twice the wall's change
                                ' at the row temperature, using the converter's last argument True
                                ' while the other four columns use False; a wall growth of 0.03
                                ' lowers the clearance by 0.06.
                                .MinInstDiaClearPrint.SetM((.MinInstDiaClear.GetM - ((2 * (.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, True) - .BearWallthick.GetM)))))
                                ' Each value is written twice: FormatNumber(1) under the
                                ' millimetre header and FormatNumber(0) under the inch header.
                                dgvIN.Item(2, ColNo).Value = .BearOutDiaPrint.FormatNumber(1)
                                dgvIN.Item(3, ColNo).Value = .BearInDiaPrint.FormatNumber(1)
                                dgvIN.Item(4, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(1)
                                dgvIN.Item(5, ColNo).Value = .BearWallThickPrint.FormatNumber(1)
                                dgvIN.Item(6, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(1)

                                dgvIN.Item(7, ColNo).Value = .BearOutDiaPrint.FormatNumber(0)
                                dgvIN.Item(8, ColNo).Value = .BearInDiaPrint.FormatNumber(0)
                                dgvIN.Item(9, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(0)
                                dgvIN.Item(10, ColNo).Value = .BearWallThickPrint.FormatNumber(0)
                                dgvIN.Item(11, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(0)
                            End If

                        Next ColNo
                    ' Bonded installations leave the chart body to one of three routines picked by
                    ' intTemperatureChartType: 1, 2, or any other value for TempChartBond3. Those
                    ' routines overwrite the labels written above with ones built around
                    ' MachShopAmbTemp.
                    Case 3 'bonding
                        'temp chart bonding
                        If intTemperatureChartType = 1 Then
                            Call TempChartBond1(dgvIN)
                        ElseIf intTemperatureChartType = 2 Then
                            Call TempChartBond2(dgvIN)
                        Else
                            Call TempChartBond3(dgvIN)
                        End If
                    Case 4, 5, 6
                        For ColNo = 3 To dgvIN.RowCount - 1
                            If ColNo + (RowTempOffset) + 2 = 21 Or ColNo + (RowTempOffset) + 2 = 23 Then
                                For ColNo02 = 2 To 11
                                    dgvIN.Item(ColNo02, ColNo).Value = ""
                                Next ColNo02
                            Else
                                RowTemp.SetC(dgvIN.Item(0, ColNo).Value)

                                ' Types 4 to 6 have no OD columns. The ID follows the same
                                ' wall-growth rule as the output slot in GetResults, and MIC is
                                ' that ID minus MaxShaftDia: a printed ID of 300.40 over a 300.00
                                ' shaft shows 0.40.
                                .BearInDiaPrint.SetM(.MachBearInDia.GetM - (2 * (.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, False) - .BearWallthick.GetM)))
                                .CalcMachBearLenPrint.SetM(.TemperatureConverter2(.CalcMachBearLen.GetM, RowTemp.GetC, False))
                                .BearWallThickPrint.SetM(.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, False))
                                .MinInstDiaClearPrint.SetM(.BearInDiaPrint.GetM - .MaxShaftDia.GetM)
                                dgvIN.Item(3, ColNo).Value = .BearInDiaPrint.FormatNumber(1)
                                dgvIN.Item(4, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(1)
                                dgvIN.Item(5, ColNo).Value = .BearWallThickPrint.FormatNumber(1)
                                dgvIN.Item(6, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(1)

                                dgvIN.Item(8, ColNo).Value = .BearInDiaPrint.FormatNumber(0)
                                dgvIN.Item(9, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(0)
                                dgvIN.Item(10, ColNo).Value = .BearWallThickPrint.FormatNumber(0)
                                dgvIN.Item(11, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(0)
                            End If
                        Next ColNo
                End Select
            End With
        Else
            ' The manual wall is half the difference of the manual OD and ID, computed in inches
            ' with Geti and Seti before the loops read it through GetM; an OD of 10 and an ID of 8
            ' inches give a 1-inch wall.
            tmpcMachinedBearingWall.Seti((tmpcMachinedBearingOD.Geti - tmpcMachinedBearingID.Geti) / 2)
            Select Case BearingData.TypeOfInst.GetValue
                Case 1, 2
                    For ColNo = 3 To dgvIN.RowCount - 1
                        If ColNo + (RowTempOffset) + 2 = 21 Or ColNo + (RowTempOffset) + 2 = 23 Then
                            ' The manual branches blank columns 3 to 11 on empty rows, and for
                            ' types 1 and 2 they leave the MIC columns 6 and 11 unwritten.
                            For ColNo02 = 3 To 11
                                dgvIN.Item(ColNo02, ColNo).Value = ""
                            Next ColNo02
                        Else
                            RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                            tmpcMachinedBearingODPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingOD.GetM, RowTemp.GetC, False))
                            tmpcMachinedBearingIDPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingID.GetM, RowTemp.GetC, False))
                            tmpcMachinedBearingLengthPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingLength.GetM, RowTemp.GetC, False))
                            tmpcMachinedBearingWallPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, False))
                            dgvIN.Item(2, ColNo).Value = tmpcMachinedBearingODPrint.FormatNumber(1)
                            dgvIN.Item(3, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(1)
                            dgvIN.Item(4, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(1)
                            dgvIN.Item(5, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(1)

                            dgvIN.Item(7, ColNo).Value = tmpcMachinedBearingODPrint.FormatNumber(0)
                            dgvIN.Item(8, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(0)
                            dgvIN.Item(9, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(0)
                            dgvIN.Item(10, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(0)
                        End If
                    Next ColNo
                Case 3
                    'temp chart bonding
                    If intTemperatureChartType = 1 Then
                        Call TempChartBond1(dgvIN)
                    ElseIf intTemperatureChartType = 2 Then
                        Call TempChartBond2(dgvIN)
                    Else
                        Call TempChartBond3(dgvIN)
                    End If
                Case 4, 5, 6
                    For ColNo = 3 To dgvIN.RowCount - 1
                        If ColNo + (RowTempOffset) + 2 = 21 Or ColNo + (RowTempOffset) + 2 = 23 Then
                            For ColNo02 = 3 To 11
                                dgvIN.Item(ColNo02, ColNo).Value = ""
                            Next ColNo02
                        Else
                            RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                            ' Same ID rule as the automatic branch, using the manual wall and ID;
                            ' tmpcInstallClearPrint takes the place of MinInstDiaClearPrint in the
                            ' MIC columns.
                            tmpcMachinedBearingIDPrint.SetM(tmpcMachinedBearingID.GetM - (2 * (BearingData.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, False) - tmpcMachinedBearingWall.GetM)))
                            tmpcMachinedBearingLengthPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingLength.GetM, RowTemp.GetC, False))
                            tmpcMachinedBearingWallPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, False))
                            tmpcInstallClearPrint.SetM(tmpcMachinedBearingIDPrint.GetM - BearingData.MaxShaftDia.GetM)
                            dgvIN.Item(3, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(1)
                            dgvIN.Item(4, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(1)
                            dgvIN.Item(5, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(1)
                            dgvIN.Item(6, ColNo).Value = tmpcInstallClearPrint.FormatNumber(1)

                            dgvIN.Item(8, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(0)
                            dgvIN.Item(9, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(0)
                            dgvIN.Item(10, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(0)
                            dgvIN.Item(11, ColNo).Value = tmpcInstallClearPrint.FormatNumber(0)
                        End If
                    Next ColNo
            End Select
        End If


' Target of the error handler; the normal path and an error both end the sub here.
L0:
    End Sub
    ''' <summary>
    ''' Bonded chart of type 1. The temperature column is built around MachShopAmbTemp instead of
    ''' the fixed 21 of TemperatureChart, keeping its tenths. The OD is not converted, so the OD
    ''' columns repeat BearOutDia (or the manual OD) on every row, while ID, length, wall and MIC
    ''' follow the row temperature.
    ''' </summary>
    Private Sub TempChartBond1(ByRef dgvIN As DataGridView)
        Dim ColNo As Integer
        Dim ColNo02 As Integer

        Dim RowTempOffset As Integer
        Dim ShopTempFraction As Single

        RowTempOffset = modPublic.TempChartRangeStartValue - 5
        ' ShopTempFraction is the tenths part above the whole degree that Int gives: for 21.4 °C
        ' it is 0.4, and for -3.6 °C Int gives -4 and the fraction is again 0.4, so labels built
        ' as a whole number plus the fraction land on the true values in both cases.
        ShopTempFraction = Math.Abs(Math.Round(BearingData.MachShopAmbTemp.GetC, 1) - Int(BearingData.MachShopAmbTemp.GetC))
        With BearingData
            'ambient temp column
            For ColNo = 3 To dgvIN.RowCount - 1
                ' Each row's index value is compared with Int(MachShopAmbTemp): index values equal
                ' to Int or Int + 2 stay blank, Int + 1 shows the shop temperature itself, and
                ' other rows shift as in TemperatureChart. For a start of 0 and a shop at 21.4,
                ' rows 3 to 23 read 0.4 to 20.4, row 25 reads 21.4, rows 24 and 26 are blank and
                ' row 27 reads 22.4.
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Then
                    dgvIN.Item(0, ColNo).Value = "" 'if the temperature is the exact value of machined shop temp, automatically shows the company ambient temperature on the charts
                ElseIf ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                    dgvIN.Item(0, ColNo).Value = ""
                End If

                If ColNo + (RowTempOffset) + 2 < Int(.MachShopAmbTemp.GetC) Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 2 + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 1 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 1 + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
                If ColNo + (RowTempOffset) + 2 > Int(.MachShopAmbTemp.GetC) + 2 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
            Next

            ' The Fahrenheit column uses the same row rule through LabelTemp.GetF.
            For ColNo = 3 To dgvIN.RowCount - 1
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Then
                    dgvIN.Item(1, ColNo).Value = "" 'if the temperature is the exact value of installation temp, automatically shows the company ambient temperature on the charts
                ElseIf ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                    dgvIN.Item(1, ColNo).Value = ""
                End If
                If ColNo + (RowTempOffset) + 2 < Int(.MachShopAmbTemp.GetC) Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 2 + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 1 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 1 + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
                If ColNo + (RowTempOffset) + 2 > Int(.MachShopAmbTemp.GetC) + 2 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
            Next

            If OptionTempAuto Then

                'temperature at bond temperature automatically compensate dimension at Install Ambient Temperature
                For ColNo = 3 To dgvIN.RowCount - 1
                    ' Blank rows are found by the same index test, not by reading the cell, so the
                    ' label loops and this loop must keep one rule.
                    If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Or ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                        For ColNo02 = 2 To 11
                            dgvIN.Item(ColNo02, ColNo).Value = ""
                        Next ColNo02
                    Else
                        RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                        .BearOutDiaPrint.SetM(.BearOutDia.GetM)
                        ' The ID shrinks by twice the wall growth with the converter's last
                        ' argument True, and MIC is that ID minus MaxShaftDia; the length still
                        ' converts with False.
                        .BearInDiaPrint.SetM(.BearInDia.GetM - (2 * (.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, True) - .BearWallthick.GetM)))
                        .CalcMachBearLenPrint.SetM(.TemperatureConverter2(.CalcMachBearLen.GetM, RowTemp.GetC, False))
                        .BearWallThickPrint.SetM(.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, True))
                        .MinInstDiaClearPrint.SetM(.BearInDiaPrint.GetM - .MaxShaftDia.GetM)
                        dgvIN.Item(2, ColNo).Value = .BearOutDiaPrint.FormatNumber(1)
                        dgvIN.Item(3, ColNo).Value = .BearInDiaPrint.FormatNumber(1)
                        dgvIN.Item(4, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(1)
                        dgvIN.Item(5, ColNo).Value = .BearWallThickPrint.FormatNumber(1)
                        dgvIN.Item(6, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(1)

                        dgvIN.Item(7, ColNo).Value = .BearOutDiaPrint.FormatNumber(0)
                        dgvIN.Item(8, ColNo).Value = .BearInDiaPrint.FormatNumber(0)
                        dgvIN.Item(9, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(0)
                        dgvIN.Item(10, ColNo).Value = .BearWallThickPrint.FormatNumber(0)
                        dgvIN.Item(11, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(0)
                    End If
                Next ColNo
            Else
                For ColNo = 3 To dgvIN.RowCount - 1
                    If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Or ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                        For ColNo02 = 2 To 11
                            dgvIN.Item(ColNo02, ColNo).Value = ""
                        Next ColNo02
                    Else
                        RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                        ' The manual branch mirrors the automatic one with the tmpc values and
                        ' keeps the manual OD unconverted.
                        tmpcMachinedBearingODPrint.SetM(tmpcMachinedBearingOD.GetM)
                        tmpcMachinedBearingIDPrint.SetM(tmpcMachinedBearingID.GetM - (2 * (.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, True) - tmpcMachinedBearingWall.GetM)))
                        tmpcMachinedBearingLengthPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingLength.GetM, RowTemp.GetC, False))
                        tmpcMachinedBearingWallPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, True))
                        tmpcInstallClearPrint.SetM(tmpcMachinedBearingIDPrint.GetM - .MaxShaftDia.GetM)
                        dgvIN.Item(2, ColNo).Value = tmpcMachinedBearingODPrint.FormatNumber(1)
                        dgvIN.Item(3, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(1)
                        dgvIN.Item(4, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(1)
                        dgvIN.Item(5, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(1)
                        dgvIN.Item(6, ColNo).Value = tmpcInstallClearPrint.FormatNumber(1)

                        dgvIN.Item(7, ColNo).Value = tmpcMachinedBearingODPrint.FormatNumber(0)
                        dgvIN.Item(8, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(0)
                        dgvIN.Item(9, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(0)
                        dgvIN.Item(10, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(0)
                        dgvIN.Item(11, ColNo).Value = tmpcInstallClearPrint.FormatNumber(0)
                    End If
                Next ColNo
            End If
        End With

    End Sub
    ''' <summary>
    ''' Bonded chart of type 2, labelled as in TempChartBond1 except that the row just above the
    ''' shop temperature reads "Bonded at". Unlike type 1, the OD is converted to the row
    ''' temperature, with InstAmbTemp set to MachShopAmbTemp for that one call.
    ''' </summary>
    Private Sub TempChartBond2(ByRef dgvIN As DataGridView)
        Dim ColNo As Integer
        Dim ColNo02 As Integer

        Dim RowTempOffset As Integer
        Dim ShopTempFraction As Single
        RowTempOffset = modPublic.TempChartRangeStartValue - 5
        ShopTempFraction = Math.Abs(Math.Round(BearingData.MachShopAmbTemp.GetC, 1) - Int(BearingData.MachShopAmbTemp.GetC))
        With BearingData

            'ambient temp column
            For ColNo = 3 To dgvIN.RowCount - 1
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Then
                    ' The data loop blanks this row's dimension cells by the index test, so the
                    ' non-numeric "Bonded at" text is never passed to RowTemp.SetC.
                    dgvIN.Item(0, ColNo).Value = "Bonded at" 'if the temperature is the exact value of machined shop temp, automatically shows the company ambient temperature on the charts
                ElseIf ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                    dgvIN.Item(0, ColNo).Value = ""
                End If

                If ColNo + (RowTempOffset) + 2 < Int(.MachShopAmbTemp.GetC) Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 2 + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 1 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 1 + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
                If ColNo + (RowTempOffset) + 2 > Int(.MachShopAmbTemp.GetC) + 2 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
            Next

            For ColNo = 3 To dgvIN.RowCount - 1

                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Then
                    dgvIN.Item(1, ColNo).Value = "" 'if the temperature is the exact value of installation temp, automatically shows the company ambient temperature on the charts
                ElseIf ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                    dgvIN.Item(1, ColNo).Value = ""
                End If
                If ColNo + (RowTempOffset) + 2 < Int(.MachShopAmbTemp.GetC) Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 2 + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 1 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 1 + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
                If ColNo + (RowTempOffset) + 2 > Int(.MachShopAmbTemp.GetC) + 2 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
            Next
        End With
        If OptionTempAuto Then
            'temperature at bond temperature automatically compensate dimension at Install Ambient Temperature

            With BearingData
                For ColNo = 3 To dgvIN.RowCount - 1
                    If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Or ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                        For ColNo02 = 2 To 11
                            dgvIN.Item(ColNo02, ColNo).Value = ""
                        Next ColNo02
                    Else
                        RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                        ' The OD conversion runs while InstAmbTemp equals MachShopAmbTemp, and the
                        ' ID, length, wall and MIC conversions run after it is set to 21, so the
                        ' order of these lines decides which setting each dimension sees. When the
                        ' chart is done BearingData.InstAmbTemp holds 21, whatever it held before.
                        .InstAmbTemp.SetC(.MachShopAmbTemp.GetC)
                        .BearOutDiaPrint.SetM(.TemperatureConverter2(.BearOutDia.GetM, RowTemp.GetC, False))
                        .InstAmbTemp.SetC(21)
                        .BearInDiaPrint.SetM(.BearInDia.GetM - (2 * (.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, True) - .BearWallthick.GetM)))

                        .CalcMachBearLenPrint.SetM(.TemperatureConverter2(.CalcMachBearLen.GetM, RowTemp.GetC, False))
                        .BearWallThickPrint.SetM(.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, True))
                        .MinInstDiaClearPrint.SetM(.BearInDiaPrint.GetM - .MaxShaftDia.GetM)
                        dgvIN.Item(2, ColNo).Value = .BearOutDiaPrint.FormatNumber(1)
                        dgvIN.Item(3, ColNo).Value = .BearInDiaPrint.FormatNumber(1)
                        dgvIN.Item(4, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(1)
                        dgvIN.Item(5, ColNo).Value = .BearWallThickPrint.FormatNumber(1)
                        dgvIN.Item(6, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(1)

                        dgvIN.Item(7, ColNo).Value = .BearOutDiaPrint.FormatNumber(0)
                        dgvIN.Item(8, ColNo).Value = .BearInDiaPrint.FormatNumber(0)
                        dgvIN.Item(9, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(0)
                        dgvIN.Item(10, ColNo).Value = .BearWallThickPrint.FormatNumber(0)
                        dgvIN.Item(11, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(0)
                    End If
                Next ColNo
            End With
        Else
            With BearingData
                For ColNo = 3 To dgvIN.RowCount - 1
                    If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Or ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                        For ColNo02 = 2 To 11
                            dgvIN.Item(ColNo02, ColNo).Value = ""
                        Next ColNo02
                    Else
                        RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                        ' The manual branch repeats the same InstAmbTemp switch around the manual
                        ' OD, so it too leaves InstAmbTemp at 21.
                        .InstAmbTemp.SetC(.MachShopAmbTemp.GetC)
                        tmpcMachinedBearingODPrint.SetM(.TemperatureConverter2(tmpcMachinedBearingOD.GetM, RowTemp.GetC, False))
                        .InstAmbTemp.SetC(21)
                        tmpcMachinedBearingIDPrint.SetM(tmpcMachinedBearingID.GetM - (2 * (.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, True) - tmpcMachinedBearingWall.GetM)))
                        tmpcMachinedBearingLengthPrint.SetM(.TemperatureConverter2(tmpcMachinedBearingLength.GetM, RowTemp.GetC, False))
                        tmpcMachinedBearingWallPrint.SetM(.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, True))
                        tmpcInstallClearPrint.SetM(tmpcMachinedBearingIDPrint.GetM - .MaxShaftDia.GetM)
                        dgvIN.Item(2, ColNo).Value = tmpcMachinedBearingODPrint.FormatNumber(1)
                        dgvIN.Item(3, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(1)
                        dgvIN.Item(4, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(1)
                        dgvIN.Item(5, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(1)
                        dgvIN.Item(6, ColNo).Value = tmpcInstallClearPrint.FormatNumber(1)

                        dgvIN.Item(7, ColNo).Value = tmpcMachinedBearingODPrint.FormatNumber(0)
                        dgvIN.Item(8, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(0)
                        dgvIN.Item(9, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(0)
                        dgvIN.Item(10, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(0)
                        dgvIN.Item(11, ColNo).Value = tmpcInstallClearPrint.FormatNumber(0)
                    End If
                Next ColNo
            End With
        End If

    End Sub
    ''' <summary>
    ''' Bonded chart of type 3, labelled like TempChartBond2. The ID is the converted OD minus twice
    ''' the wall converted with the last argument False, while the wall column and MIC use True, and
    ''' MIC starts from the unconverted OD.
    ''' </summary>
    Private Sub TempChartBond3(ByRef dgvIN As DataGridView)
        Dim ColNo As Integer
        Dim ColNo02 As Integer
        Dim RowTempOffset As Integer
        Dim ShopTempFraction As Single
        RowTempOffset = modPublic.TempChartRangeStartValue - 5
        ShopTempFraction = Math.Abs(Math.Round(BearingData.MachShopAmbTemp.GetC, 1) - Int(BearingData.MachShopAmbTemp.GetC))

        With BearingData
            'ambient temp column
            For ColNo = 3 To dgvIN.RowCount - 1
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Then
                    dgvIN.Item(0, ColNo).Value = "Bonded at" 'if the temperature is the exact value of machined shop temp, automatically shows the company ambient temperature on the charts
                ElseIf ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                    dgvIN.Item(0, ColNo).Value = ""
                End If

                If ColNo + (RowTempOffset) + 2 < Int(.MachShopAmbTemp.GetC) Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 2 + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 1 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 1 + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
                If ColNo + (RowTempOffset) + 2 > Int(.MachShopAmbTemp.GetC) + 2 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + ShopTempFraction)
                    dgvIN.Item(0, ColNo).Value = LabelTemp.GetC
                End If
            Next

            For ColNo = 3 To dgvIN.RowCount - 1
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Then
                    dgvIN.Item(1, ColNo).Value = "" 'if the temperature is the exact value of installation temp, automatically shows the company ambient temperature on the charts
                ElseIf ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                    dgvIN.Item(1, ColNo).Value = ""
                End If
                If ColNo + (RowTempOffset) + 2 < Int(.MachShopAmbTemp.GetC) Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 2 + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
                If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 1 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + 1 + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
                If ColNo + (RowTempOffset) + 2 > Int(.MachShopAmbTemp.GetC) + 2 Then
                    LabelTemp.SetC(ColNo + RowTempOffset + ShopTempFraction)
                    dgvIN.Item(1, ColNo).Value = LabelTemp.GetF
                End If
            Next
        End With
        If OptionTempAuto Then
            'temperature at bond temperature automatically compensate dimension at Install Ambient Temperature
            With BearingData
                For ColNo = 3 To dgvIN.RowCount - 1
                    If ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) Or ColNo + (RowTempOffset) + 2 = Int(.MachShopAmbTemp.GetC) + 2 Then
                        For ColNo02 = 2 To 11
                            dgvIN.Item(ColNo02, ColNo).Value = ""
                        Next ColNo02
                    ElseIf (IsNumeric(dgvIN.Item(0, ColNo).Value)) Then
                        ' IsNumeric guards the conversion, so a row whose label is not a number is
                        ' skipped and keeps its empty dimension cells.
                        RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                        ' Same InstAmbTemp switch as TempChartBond2: the OD is converted while it
                        ' equals MachShopAmbTemp and everything after with 21, which stays set
                        ' afterwards.
                        .InstAmbTemp.SetC(.MachShopAmbTemp.GetC)
                        .BearOutDiaPrint.SetM(.TemperatureConverter2(.BearOutDia.GetM, RowTemp.GetC, False))
                        .InstAmbTemp.SetC(21)

                        ' If the OD converts to 150.10 and the wall to 10.02, the ID column shows
                        ' 150.10 - 20.04 = 130.06.
                        .BearInDiaPrint.SetM(.BearOutDiaPrint.GetM - (2 * (.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, False))))
                        .CalcMachBearLenPrint.SetM(.TemperatureConverter2(.CalcMachBearLen.GetM, RowTemp.GetC, False))
                        .BearWallThickPrint.SetM(.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, True))
                        ' MIC takes BearOutDia unconverted, minus twice the wall converted with
                        ' True, minus MaxShaftDia.
                        .MinInstDiaClearPrint.SetM((.BearOutDia.GetM - (2 * (.TemperatureConverter2(.BearWallthick.GetM, RowTemp.GetC, True)))) - .MaxShaftDia.GetM)
                        dgvIN.Item(2, ColNo).Value = .BearOutDiaPrint.FormatNumber(1)
                        dgvIN.Item(3, ColNo).Value = .BearInDiaPrint.FormatNumber(1)
                        dgvIN.Item(4, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(1)
                        dgvIN.Item(5, ColNo).Value = .BearWallThickPrint.FormatNumber(1)
                        dgvIN.Item(6, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(1)

                        dgvIN.Item(7, ColNo).Value = .BearOutDiaPrint.FormatNumber(0)
                        dgvIN.Item(8, ColNo).Value = .BearInDiaPrint.FormatNumber(0)
                        dgvIN.Item(9, ColNo).Value = .CalcMachBearLenPrint.FormatNumber(0)
                        dgvIN.Item(10, ColNo).Value = .BearWallThickPrint.FormatNumber(0)
                        dgvIN.Item(11, ColNo).Value = .MinInstDiaClearPrint.FormatNumber(0)
                    End If
                Next ColNo
            End With
        Else


            ' The manual branch applies the same formulas to the tmpc values, with the same
            ' IsNumeric guard and the same InstAmbTemp switch.
            For ColNo = 3 To dgvIN.RowCount - 1
                If ColNo + (RowTempOffset) + 2 = Int(BearingData.MachShopAmbTemp.GetC) Or ColNo + (RowTempOffset) + 2 = Int(BearingData.MachShopAmbTemp.GetC) + 2 Then
                    For ColNo02 = 2 To 11
                        dgvIN.Item(ColNo02, ColNo).Value = ""
                    Next ColNo02
                ElseIf (IsNumeric(dgvIN.Item(0, ColNo).Value)) Then
                    RowTemp.SetC(dgvIN.Item(0, ColNo).Value)
                    BearingData.InstAmbTemp.SetC(BearingData.MachShopAmbTemp.GetC)

                    tmpcMachinedBearingODPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingOD.GetM, RowTemp.GetC, False))
                    BearingData.InstAmbTemp.SetC(21)
                    tmpcMachinedBearingIDPrint.SetM(tmpcMachinedBearingODPrint.GetM - (2 * (BearingData.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, False))))
                    tmpcMachinedBearingLengthPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingLength.GetM, RowTemp.GetC, False))
                    tmpcMachinedBearingWallPrint.SetM(BearingData.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, True))
                    tmpcInstallClearPrint.SetM((tmpcMachinedBearingOD.GetM - (2 * (BearingData.TemperatureConverter2(tmpcMachinedBearingWall.GetM, RowTemp.GetC, True)))) - BearingData.MaxShaftDia.GetM)
                    dgvIN.Item(2, ColNo).Value = tmpcMachinedBearingODPrint.FormatNumber(1)
                    dgvIN.Item(3, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(1)
                    dgvIN.Item(4, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(1)
                    dgvIN.Item(5, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(1)
                    dgvIN.Item(6, ColNo).Value = tmpcInstallClearPrint.FormatNumber(1)

                    dgvIN.Item(7, ColNo).Value = tmpcMachinedBearingODPrint.FormatNumber(0)
                    dgvIN.Item(8, ColNo).Value = tmpcMachinedBearingIDPrint.FormatNumber(0)
                    dgvIN.Item(9, ColNo).Value = tmpcMachinedBearingLengthPrint.FormatNumber(0)
                    dgvIN.Item(10, ColNo).Value = tmpcMachinedBearingWallPrint.FormatNumber(0)
                    dgvIN.Item(11, ColNo).Value = tmpcInstallClearPrint.FormatNumber(0)
                End If
            Next ColNo
        End If

    End Sub
End Module
