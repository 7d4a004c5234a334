Imports NorviRix.modPublic
Imports NorviRix.modGroovedBearingStyle
Imports NorviRix.modGradeOfElreria
Imports NorviRix.modTypeOfService
Imports NorviRix.modTypeOfLubrication
Imports NorviRix.modTypeOfInstallation


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' This routine does the sizing
    Private Function RunSizing(ByVal IsGetPreferredHousingDiameter As Boolean, ByRef HasError As Boolean,
                               ByRef strErrorMessage As String) As Boolean

        Dim objBearingSizing As New PrireZo.clsBearingSizing

        Dim dblPreferredMaxHousingDia, dblPreferredMinHousingDia As Double
        Dim dblLinearScale As Double
        Dim dblTempScale, dblTempOffset As Double
        Dim strInput As String
        Dim dblLoadScale As Double
        Dim strLinearUnit As String
        Dim strTempUnit As String
        Dim intDecimals As Integer
        Dim intTypeOfStaxl As Integer

        ' The return value reports only the housing tolerance check. Engine and matcher failures
        ' come back through HasError and strErrorMessage.
        RunSizing = True
        HasError = False

        If cboLinearUnits.Text = "Metric (mm)" Then
            dblLinearScale = 1
            strLinearUnit = " mm"
            intDecimals = 2
            dblLoadScale = 1
        Else
            ' Engine inputs and outputs are in mm. Inch entries are multiplied by 25.4 (2 in
            ' becomes 50.8 mm), and outputs are divided by dblLinearScale for display. Any text
            ' other than "Metric (mm)" takes this branch.
            dblLinearScale = 25.4
            strLinearUnit = " in"
            intDecimals = 3
            ' The load is divided by dblLoadScale before it is sent: 1000 lb / 2.205 gives about
            ' 453.5 kg. Imperial values also use 3 decimals instead of 2.
            dblLoadScale = 2.205
        End If

        If cboTempUnits.Text = "Celsius" Then
            dblTempScale = 1
            dblTempOffset = 0
            strTempUnit = " °C"
        Else
            ' Any text other than "Celsius" is treated as Fahrenheit.
            dblTempScale = 1.8
            dblTempOffset = 32
            strTempUnit = " °F"
        End If

        Call objBearingSizing.UnlockSizing("YOUR_UNLOCK_KEY")

        ' The data file is loaded on every call because a new sizing object is created each time.
        Call objBearingSizing.LoadData(My.Settings.DataFile) ' The location of the datafile has been saved by the user in the Settings
        Call objBearingSizing.SetInputValue(in1DimScale, 1)
        Call objBearingSizing.SetInputValue(in25TempChartRangeStartValue, My.Settings.TempChartRangeStartValue) ' User has entered the start value of the temp chart
        Call objBearingSizing.SetInputValue(in26OptionTempAuto, My.Settings.OptionTempAuto)
        ' The following function modTypeOfService to retrieve the Type of Service from the
        ' Type of Service dropdown list box on the main screen.
        Call objBearingSizing.SetInputValue(in2TypeOfService, GetTypeOfServiceID2(cboTypeOfService.Text))
        ' The following function modGradeOfElreria to retrieve the Grade of Elreria from the
        ' Grade of Elreria dropdown list box on the main screen.
        Call objBearingSizing.SetInputValue(in3GradeOfElreria, GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text))
        ' The following function modGradeOfElreria to retrieve the material of Elreria from the
        ' Grade of Elreria dropdown list box on the main screen.
        Call objBearingSizing.SetInputValue(in28GradeOfElreriaMaterialID, GetGradeOfElreriaMaterialID2(cboGradeOfElreria.Text))
        ' The following function modTypeOfLubrication to retrieve the Type of Lubrication from the
        ' Type of Lubrication dropdown list box on the main screen.
        Call objBearingSizing.SetInputValue(in4TypeOfLubrication, GetTypeOfLubricationID2(cboTypeOfLubrication.Text))
        ' The following function modTypeOfInstallation to retrieve the Type of Installation from the
        ' Type of Installation dropdown list box on the main screen.
        Call objBearingSizing.SetInputValue(in5TypeOfInstallation, GetTypeOfInstallationID2(cboTypeOfInstallation.Text))
        ' The following function modGoovedBearingStyle to retrieve the Groove Bearing Style from the
        ' Groove Bearing Style dropdown list box on the main screen.
        Call objBearingSizing.SetInputValue(in6GroovedBearingStyle, GetGroovedBearingStyleID2(cboGroovedBearingStyle.Text))
        ' Bonding Agent Film Thickness (From main screen)
        strInput = CStr(txtBondAgentFilmThk.Text * dblLinearScale)
        ' Film thickness is scaled to mm; non-numeric text raises in the multiplication above.
        Call objBearingSizing.SetInputValue(in8BondingAgentThickness, strInput)
        ' GetBondingAgentID is function located in modPublic
        strInput = CStr(GetBondingAgentID(cboBondingAgent.Text))
        Call objBearingSizing.SetInputValue(in7BondingAgent, strInput)

        ' Maximum Shaft Diameter
        If Not IsNumeric(txtMaxShaftDia.Text) Then
            ' Resetting non-numeric text to 0 keeps CDbl below from raising. SelectAll highlights
            ' the field for correction.
            txtMaxShaftDia.Text = 0
            txtMaxShaftDia.SelectAll()
        End If
        ' The same enabled-and-checked test guards the MIC and running-clearance additions.
        ' Changing one without the others makes the display disagree with the sizing input.
        If grpPumpClearance.Enabled = True And rbPumpUserDefindedClearance.Checked = True Then
            If Not IsNumeric(txtAllowanceForStackUpTolerance.Text) Then
                txtAllowanceForStackUpTolerance.Text = 0
                txtAllowanceForStackUpTolerance.SelectAll()
            End If

            ' When the user-defined pump clearance is active, the stack-up allowance is added to
            ' the shaft diameter in display units before scaling to mm. The same allowance is
            ' added back to MIC and running clearance when they are displayed, so those figures
            ' stay consistent with this input.
            strInput = CStr((CDbl(txtMaxShaftDia.Text) + CDbl(txtAllowanceForStackUpTolerance.Text)) * dblLinearScale)
            If Not IsNumeric(strInput) Then
                strInput = 0
            End If
        Else
            strInput = CStr(CDbl(txtMaxShaftDia.Text) * dblLinearScale)
            If Not IsNumeric(strInput) Then
                strInput = 0
            End If
        End If
        Call objBearingSizing.SetInputValue(in9MaxShaftDia, strInput)

        ' Max housing diameter
        strInput = CStr(dblEnteredMaxHousingDiameter * dblEnteredMaxHousingDiameterScale)
        If Not IsNumeric(strInput) Then
            strInput = 0
        End If
        Call objBearingSizing.SetInputValue(in10MaxHousDia, strInput)
        ' Min housing diameter
        strInput = CStr(dblEnteredMinHousingDiameter * dblEnteredMinHousingDiameterScale)
        If Not IsNumeric(strInput) Then
            strInput = 0
        End If
        Call objBearingSizing.SetInputValue(in11MinHousDia, strInput)
        ' Housing length
        strInput = CStr(dblEnteredHousingLength * dblEnteredHousingLengthScale)
        If Not IsNumeric(strInput) Then
            strInput = 0
        End If
        Call objBearingSizing.SetInputValue(in12HousLen, strInput)
        ' Maximum operating temperature
        strInput = CStr((CDbl(txtMaximumOperatingTemperature.Text) - dblTempOffset) / dblTempScale)
        Call objBearingSizing.SetInputValue(in13MaxOperTemp, strInput)
        ' Minimum operating temperature
        strInput = CStr((CDbl(txtMinimumOperatingTemperature.Text) - dblTempOffset) / dblTempScale)
        Call objBearingSizing.SetInputValue(in14MinOperTemp, strInput)
        ' Machine shop ambient temperature
        strInput = CStr((CDbl(txtMachineShopAmbientTemperature.Text) - dblTempOffset) / dblTempScale)
        Call objBearingSizing.SetInputValue(in15MachShopAmbTemp, strInput)
        ' Required dry start time
        Call objBearingSizing.SetInputValue(in16DryStartTime, txtRequiredDryStartTime.Text)
        ' Shaft speed
        Call objBearingSizing.SetInputValue(in17BearRPM, txtShaftSpeed.Text)
        ' Load on bearing
        strInput = txtLoadOnBearing.Text
        ' strInput holds the load text here. The division converts it implicitly, so non-numeric
        ' text raises at this point.
        Call objBearingSizing.SetInputValue(in18BearLoad, strInput / dblLoadScale)
        ' Type of STAXL
        Call objBearingSizing.SetInputValue(in19TypeOfSTAXL, modPublic.GetTypeOfSTAXLID(cboTypeOfStaxl.Text))
        ' Number of keepers
        strInput = txtNumberOfKeepers.Text
        If Not IsNumeric(strInput) Then
            strInput = 0
        End If
        Call objBearingSizing.SetInputValue(in20NoOfKeep, strInput)
        ' Total width of keepers
        strInput = CStr(txtTotalWidthOfKeepers.Text * dblLinearScale)
        If Not IsNumeric(strInput) Then
            strInput = 0
        End If
        Call objBearingSizing.SetInputValue(in21WidthOfKeep, strInput)
        ' Composite standard specified
        Call objBearingSizing.SetInputValue(in22GM2401Standard, rbCompositeStandard.Checked)
        ' Thickness of GM2401
        strInput = CStr(dblEnteredGM2401Thk * dblEnteredGM2401ThkScale)
        If Not IsNumeric(strInput) Then
            strInput = 0
        End If
        Call objBearingSizing.SetInputValue(in23GM2401CustomThickness, strInput)
        ' Rudder
        ' 1 = Pintle bearing
        ' 2 = Stock bearing
        ' 0 = no bearing

        If rbRudderStockBearing.Checked = True And rbRudderStockBearing.Enabled = True Then
            Call objBearingSizing.SetInputValue(in24RudderBearingValue, 2)
        ElseIf rbRudderPintleBearing.Checked = True And rbRudderPintleBearing.Enabled = True Then
            Call objBearingSizing.SetInputValue(in24RudderBearingValue, 1)
        Else
            Call objBearingSizing.SetInputValue(in24RudderBearingValue, 0)
        End If

        Call objBearingSizing.SetInputValue(in27TemperatureChartType, intTemperatureChartType)

        ' The results show the type chosen in the combo unless the matcher below picks another.
        intTypeOfStaxl = modPublic.GetTypeOfSTAXLID(cboTypeOfStaxl.Text)

        ' If we're sizing a bearing installed with STAXL staves, then run the matcher.

        If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 4 And
            RunSTAXLMatcher = True Then
            ' Run the STAXL matcher to find a STAXL to suit the bearing as entered
            intTypeOfStaxl = objBearingSizing.RunSTAXLMatcher(HasError,
                                                  Not IsGetPreferredHousingDiameter,
                                                  strErrorMessage)

            ' The matched STAXL type is written back into the combo so later runs and the results
            ' use it. Input 19 was already set from the combo before the matcher ran.
            cboTypeOfStaxl.Text = GetTypeOfSTAXLString(intTypeOfStaxl)
            ' Clearing the flag makes the matcher run once, until RunSTAXLMatcher is set again
            ' elsewhere.
            RunSTAXLMatcher = False
        End If

        ' Display a temperature chart if necessary

        If HasError = False Then
            ' DimScale 25.4 is set only for the exact text "Imperial (in)".
            If cboLinearUnits.Text = "Imperial (in)" Then
                frmTempChartRangeRun.DimScale = 25.4
            Else
                frmTempChartRangeRun.DimScale = 1
            End If

            frmTempChartRangeRun.GradeOfElreria = GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text)

            ' Main is skipped if the STAXL matcher already reported an error.
            Call objBearingSizing.Main(frmTempChartRangeRun, dgvTemperatureChart, HasError,
                                       Not IsGetPreferredHousingDiameter, strErrorMessage)
        End If

        ' From here on, a runtime error in reading outputs or building text skips to the next
        ' statement instead of leaving the function. A bad output can therefore leave one results
        ' line partly written while the rest still appear.
        On Error Resume Next

        ' Have the results found at this point, display them.

        With rtbResults
            .Clear()

            ' Set text in results box to BOLD
            ' Prior to displaying results change the font type to a bold type.
            Dim fntStart As Font = .SelectionFont
            .SelectionFont =
                       New Font(fntStart.FontFamily,
                                8.25, FontStyle.Bold)


            ' Check wall thickness

            If HasError Then
                ' The matcher or Main reported an error, so the outputs are not this bearing's: none show.
            ElseIf Val(txtMaxHousingDia.Text) - Val(txtMinHousingDia.Text) > objBearingSizing.GetOutValue(out23DiametricRunningClearance) / dblLinearScale / 3 Then
                tsbI.Checked = True
                RunSizing = False

            ElseIf objBearingSizing.GetOutValue(out31IsWallOk) = "False" Then

                If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 1 Or
                    GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 2 Then

                    .Text = "Wall too thin for interference fit. Use adhesive bonding or consult Elreria Bearings Inc."

                ElseIf GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 1 Or
                        GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 3 Then

                    .Text = "Wall too thin for bonding."

                ElseIf GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 1 Or
                        GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 4 Then

                    .Text = "Wall too thin for STAXL stave. Increase housing to suit the minimum thickness of staves"

                End If

                .SelectAll()
                .SelectionFont =
                           New Font(.SelectionFont, FontStyle.Bold)
            Else

                ' Insert attention statement at beginning of temp chart if necessary.

                .Text = vbTab & vbTab & "-= ATTENTION =-" & vbLf

                .Text = .Text & objBearingSizing.GetOutValue(out39ResultsNotes)

                ' If the engine's attention text reports a thin wall (case-insensitive via UCase),
                ' all dimensions are skipped and the whole attention text is bolded instead.
                If InStr(UCase(objBearingSizing.GetOutValue(out39ResultsNotes)), "WALL TOO THIN") = 0 Then

                    ' Add temperature and note on optional user added clearance.

                    If grpPumpClearance.Enabled = True And rbPumpUserDefindedClearance.Checked = True Then
                        .Text = .Text & vbLf & "Note: Optional user added clearance/stack clearance: " & txtAllowanceForStackUpTolerance.Text & " " & lblUnit08.Text & vbLf
                    End If

                    .Text = .Text & vbLf

                    ' The design temperature is fixed: 21 °C, or 69.8 °F (21 × 1.8 + 32).
                    .Text = .Text & vbTab & vbTab & vbTab & vbTab & vbTab & "Designed at " & If(dblTempScale = 1, "21", "69.8") & strTempUnit & vbTab & If(GetTypeOfInstallationID2(cboTypeOfInstallation.Text) <> 3, "Machined at ", "Bonded at ") & txtMachineShopAmbientTemperature.Text & strTempUnit & vbLf

                    .SelectionFont = New Font(fntStart.FontFamily,
                                              8.25, FontStyle.Regular)

                    ' Show dimensions for If bearing.

                    Select Case GetTypeOfInstallationID2(cboTypeOfInstallation.Text)
                        Case 1, 2
                            ' This section necessary to deal with mm/inches values
                            .Text = .Text & "Machined Bearing Outside Diameter:" & vbTab & vbTab & _
                                    UserFormatNumber(objBearingSizing.GetOutValue(out3BearOD) / dblLinearScale, intDecimals) & vbTab & vbTab & vbTab & _
                                    UserFormatNumber(Val(objBearingSizing.GetOutValue(out20BearOD2)) / dblLinearScale, intDecimals) & _
                                    strLinearUnit & " " & If(dblLinearScale = 25.4, vbTab, "") & vbTab & _
                                    GetAdjustedTolerance(objBearingSizing.GetOutValue(out4BearODTol), dblLinearScale, intDecimals) & vbLf
                        Case 3
                            ' This section necessary to deal with mm/inches values
                            .Text = .Text & "Finished Bearing Outside Diameter:" & vbTab & vbTab & _
                                    UserFormatNumber(objBearingSizing.GetOutValue(out3BearOD) / dblLinearScale, intDecimals) & vbTab & vbTab & vbTab & _
                                    UserFormatNumber(Val(objBearingSizing.GetOutValue(out20BearOD2)) / dblLinearScale, intDecimals) & _
                                    strLinearUnit & " " & If(dblLinearScale = 25.4, vbTab, "") & vbTab & _
                                    GetAdjustedTolerance(objBearingSizing.GetOutValue(out4BearODTol), dblLinearScale, intDecimals) & vbLf
                        ' Stave installations (IDs 4 to 6) print no outside-diameter line.
                        Case 4
                        Case 5
                        Case 6
                    End Select

                    .Text = .Text & IIf(GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 3, "Finished", "Machined") & " Bearing Inside Diameter:" & vbTab & vbTab & _
                            UserFormatNumber(objBearingSizing.GetOutValue(out1MachBearID) / dblLinearScale, intDecimals) & vbTab & vbTab & vbTab & _
                            UserFormatNumber(Val(objBearingSizing.GetOutValue(out19MachBearID2)) / dblLinearScale, intDecimals) & _
                            strLinearUnit & " " & If(dblLinearScale = 25.4, vbTab, "") & vbTab

                    Select Case GetTypeOfInstallationID2(cboTypeOfInstallation.Text)

                        ' Check to see if bearing inside diameter is less than 13 inch, if so buffer must be added
                        Case 1, 2
                            ' 330.2 mm is 13 in (13 × 25.4). Output 1 is compared before dividing
                            ' by dblLinearScale, so the limit holds in either unit setting. For
                            ' installation IDs 1 and 2 with grade other than 7, a bore up to this
                            ' size gets an ID tolerance and a reference-only wall thickness. Larger
                            ' bores, or grade 7, get the reverse at the matching check below.
                            If objBearingSizing.GetOutValue(out1MachBearID) <= 330.2 And Not GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 7 Then
                                .Text = .Text & GetAdjustedTolerance(objBearingSizing.GetOutValue(out2MachBearIDTol), dblLinearScale, intDecimals) & vbLf
                            Else
                                .Text = .Text & "(For reference only)" & vbLf

                            End If

                        Case 3
                            .Text = .Text & GetAdjustedTolerance(objBearingSizing.GetOutValue(out2MachBearIDTol), dblLinearScale, intDecimals) & vbLf
                        Case 4, 5, 6
                            .Text = .Text & GetAdjustedTolerance(objBearingSizing.GetOutValue(out2MachBearIDTol), dblLinearScale, intDecimals) & vbLf
                    End Select

                    ' This section necessary to deal with mm/inches values
                    .Text = .Text & "Calculated Machined Bearing Length:" & vbTab & vbTab & _
                            UserFormatNumber(objBearingSizing.GetOutValue(out6CalcMachBearLen) / dblLinearScale, intDecimals) & vbTab & vbTab & vbTab & _
                            UserFormatNumber(Val(objBearingSizing.GetOutValue(out21CalcMachBearLen2)) / dblLinearScale, intDecimals) & _
                            strLinearUnit & " " & If(dblLinearScale = 25.4, vbTab, "") & vbTab & _
                            GetAdjustedTolerance(objBearingSizing.GetOutValue(out7MachLenBearTol), dblLinearScale, intDecimals) & vbLf

                    ' This section necessary to deal with mm/inches values
                    .Text = .Text & "Bearing Wall Thickness:" & vbTab & vbTab & vbTab & _
                    UserFormatNumber(objBearingSizing.GetOutValue(out8BearWallthick) / dblLinearScale, intDecimals) & vbTab & vbTab & vbTab & _
                   UserFormatNumber(objBearingSizing.GetOutValue(out22BearWallthick2) / dblLinearScale, intDecimals) & _
                   strLinearUnit & vbTab & vbTab

                    Select Case GetTypeOfInstallationID2(cboTypeOfInstallation.Text)

                        ' Check to see if bearing inside diameter is less than 13 inch, if so buffer must be added
                        Case 1, 2

                            ' For IDs 1 and 2 this test is the reverse of the ID tolerance choice
                            ' above.
                            If objBearingSizing.GetOutValue(out1MachBearID) <= 330.2 And Not GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 7 Then
                                .Text = .Text & "(For reference only)" & vbLf
                            Else
                                .Text = .Text & GetAdjustedTolerance(objBearingSizing.GetOutValue(out9BearWallThickTol), dblLinearScale, intDecimals) & vbLf
                            End If

                        Case 3

                            .Text = .Text & GetAdjustedTolerance(objBearingSizing.GetOutValue(out9BearWallThickTol), dblLinearScale, intDecimals) & vbLf
                        Case 4, 5, 6
                            .Text = .Text & "(For reference only)" & vbLf
                    End Select

                    ' The regular layer ID is the bearing ID plus twice the GM2401 thickness, one
                    ' layer per wall. Example: 100 mm ID with 3 mm GM2401 gives 106 mm. The first
                    ' column adds the entered text in display units; the second uses engine output
                    ' 55 converted by dblLinearScale.
                    If rbCompositeCustom.Checked = True Then
                        .Text = .Text & "Inside Diameter of Regular (yellow):" & vbTab & vbTab & _
                                 UserFormatNumber(Val(objBearingSizing.GetOutValue(out1MachBearID)) / dblLinearScale + (CDbl(txtGM2401Thk.Text)) * 2, intDecimals) & vbTab & vbTab & vbTab & _
                               UserFormatNumber(Val(objBearingSizing.GetOutValue(out19MachBearID2)) / dblLinearScale + ((Val(objBearingSizing.GetOutValue(out55GM2401Thickness2))) / dblLinearScale * 2), intDecimals) & strLinearUnit & If(dblLinearScale = 25.4, vbTab, "") & vbTab & "(For reference only)" & vbLf


                        .Text = .Text & "Thickness of GM2401 (black):" & vbTab & vbTab & vbTab & _
                        UserFormatNumber(txtGM2401Thk.Text, intDecimals) & vbTab & vbTab & vbTab & _
                       UserFormatNumber(Val(objBearingSizing.GetOutValue(out55GM2401Thickness2)) / dblLinearScale, intDecimals) & strLinearUnit & vbTab & vbTab & "(For reference only)" & vbLf

                    End If

                    ' Display additional dimensions for If bearing.
                    ' Display interference fit amount and bore closure amount.
                    .Text = .Text & vbLf

                    ' Interference and bore closure apply only to installation IDs 1 and 2.
                    If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 1 Or
                        GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 2 Then
                        .Text = .Text & "Amount of Interference:" & vbTab & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out10AmtOfInter) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                        .Text = .Text & "Bore Closure Factor:" & vbTab & vbTab & vbTab & objBearingSizing.GetOutValue(out11BorClosFact) & vbLf
                        .Text = .Text & "Bore Closure Amount:" & vbTab & vbTab & vbTab & UserFormatNumber(objBearingSizing.GetOutValue(out12BoreClosAmt) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                        .Text = .Text & vbLf
                    End If

                    ' Insert the circumferential interference amount here.

                    If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 4 Then
                        .Text = .Text & "Circumferential Interference:" & vbTab & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out38CircInter) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                    End If

                    'Add and display the user entered clearance to all the values displayed above.
                    If grpPumpClearance.Enabled = True And rbPumpUserDefindedClearance.Checked = True Then

                        ' The allowance is added after dividing by dblLinearScale, so both terms are
                        ' in display units. Example: engine MIC 0.40 mm plus an entered 0.10 gives
                        ' 0.50 mm.
                        .Text = .Text & "Minimum Installed Diametrical Clearance (MIC):" & vbTab & _
                                UserFormatNumber((objBearingSizing.GetOutValue(out5MinInstDiaClear) / dblLinearScale) + txtAllowanceForStackUpTolerance.Text, intDecimals) & strLinearUnit & vbLf
                    Else
                        ' MIC with no adjustment.
                        .Text = .Text & "Minimum Installed Diametrical Clearance (MIC):" & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out5MinInstDiaClear) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                    End If

                    'Add and display the user entered clear to all the values displayed above.
                    If grpPumpClearance.Enabled = True And rbPumpUserDefindedClearance.Checked = True Then
                        .Text = .Text & "Diametric Running Clearance:" & vbTab & vbTab & vbTab & _
                                UserFormatNumber((objBearingSizing.GetOutValue(out23DiametricRunningClearance) / dblLinearScale) + ((txtAllowanceForStackUpTolerance.Text)), intDecimals) & strLinearUnit & vbLf
                    Else
                        'Running clearance with no adjustment.
                        .Text = .Text & "Diametric Running Clearance:" & vbTab & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out23DiametricRunningClearance) / dblLinearScale, intDecimals) & strLinearUnit & vbLf

                    End If

                    'Thermal expansion not changed since the maximum installed diameters has not changed
                    .Text = .Text & "Diametric Thermal Expansion:" & vbTab & vbTab & vbTab & _
                            UserFormatNumber(objBearingSizing.GetOutValue(out24DiametricThermalExpansion) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                    ' Absorption allowance rows, diametric and axial, are omitted for lubrication
                    ' ID 2.
                    If GetTypeOfLubricationID2(cboTypeOfLubrication.Text) <> 2 Then

                        'Calculated Absorption allowance not changed.
                        .Text = .Text & "Diametric Absorption Allowance:" & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out25DiametricAbsorptionAllowance) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                    End If
                    .Text = .Text & vbLf

                    .Text = .Text & "Axial Thermal Expansion:" & vbTab & vbTab & vbTab & _
                            UserFormatNumber(objBearingSizing.GetOutValue(out26AxialThermalExpansion) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                    If GetTypeOfLubricationID2(cboTypeOfLubrication.Text) <> 2 Then
                        .Text = .Text & "Axial Absorption Allowance:" & vbTab & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out27AxialAbsorptionAllowance) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                    End If

                    If (GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 2) Then
                        ' Insert press force here
                        .Text = .Text & "Press Force:" & vbTab & vbTab & vbTab & vbTab & UserFormatNumber(objBearingSizing.GetOutValue(out28PressFitForce) * dblLoadScale, intDecimals) & (If(dblLinearScale = 1, " kg", " lb")) & vbLf
                    End If

                    If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 3 Then
                        .Text = .Text & "Recommended Quantity of Adhesive:" & vbTab & vbTab & objBearingSizing.GetOutValue(out46RecommendedQuantityOfAdhesive) & vbLf
                    End If

                    .Text = .Text & vbLf

                    If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 4 Then
                        ' Type of STAXL
                        .Text = .Text & "Type of STAXL:" & vbTab & vbTab & vbTab & vbTab & GetTypeOfSTAXLString(intTypeOfStaxl) & vbLf

                        ' Number of staves required
                        .Text = .Text & "No. of Staves Required for Full Circle:" & vbTab & vbTab & objBearingSizing.GetOutValue(out35NoOfSTAXL) & vbLf

                        ' Molded thickness of staves
                        .Text = .Text & "Molded Thickness of Staves:" & vbTab & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out36MoldedThicknesOfStaves) / dblLinearScale, intDecimals) & strLinearUnit & vbLf

                        ' Outside cord length
                        .Text = .Text & "Outside Cord Length of Staves:" & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out37OutsideCordLengthOfStaves) / dblLinearScale, intDecimals) & strLinearUnit & vbLf

                        .Text = .Text & vbLf
                    End If

                    If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 5 Or
                       GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 6 Then

                        ' Name of stave
                        .Text = .Text & "Name of Dovetail Stave:" & vbTab & vbTab & vbTab & objBearingSizing.GetOutValue(out40NameOfDovetailStave) & vbLf

                        ' Series number of stave
                        .Text = .Text & "Dovetail Stave Series Number:" & vbTab & vbTab & objBearingSizing.GetOutValue(out41DovetailStaveSeriesNumber) & vbLf

                        ' Number of staves
                        .Text = .Text & "Number of Staves Required:" & vbTab & vbTab & vbTab & objBearingSizing.GetOutValue(out42NumberOfStavesRequired) & vbLf

                        ' Width across flats
                        .Text = .Text & "Width Across Flats:" & vbTab & vbTab & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out43WidthAcrossFlats) / dblLinearScale, intDecimals) & strLinearUnit & vbLf

                        ' Inside diameter of carrier
                        .Text = .Text & "Inside Diameter of Carrier:" & vbTab & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out44InsideDiameterOfCarrier) / dblLinearScale, intDecimals) & strLinearUnit & vbLf

                        ' Width of slots on carrier
                        .Text = .Text & "Width of Slot on Carrier:" & vbTab & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out45WidthOfSlotInCarrier) / dblLinearScale, intDecimals) & strLinearUnit & vbLf

                        .Text = .Text & vbLf
                    End If

                    ' Insert groove information only if required.

                    If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) < 4 And
                       GetGroovedBearingStyleID2(cboGroovedBearingStyle.Text) > 1 Then

                        If GetTypeOfServiceID2(cboTypeOfService.Text) = 1 And
                           GetTypeOfLubricationID2(cboTypeOfLubrication.Text) = 3 And
                           GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 3 Then

                            .Text = .Text & "Oil groove configuration to be used." & vbLf

                        ElseIf GetTypeOfServiceID2(cboTypeOfService.Text) = 2 And
                               GetTypeOfLubricationID2(cboTypeOfLubrication.Text) = 5 And
                               GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 3 Then

                            .Text = .Text & "Thor-Lube groove configuration to be used." & vbLf

                        ElseIf GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) <> 7 Then

                            ' Groove data

                            If dblLinearScale = 1 Then

                                ' Display metric dimensions for grooves.

                                .Text = .Text & "Number of Grooves:" & vbTab & vbTab & vbTab & _
                                        vbTab & objBearingSizing.GetOutValue(out13NoOfGroov) & If(GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 2, " (Grooves are on top half only.)", "") & vbLf

                                .Text = .Text & "Width of Grooves:" & vbTab & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out17WidthOfGroov) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                                .Text = .Text & "Depth of Grooves:" & vbTab & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out18DepthOfGroov) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                                ' For inch values
                            Else

                                ' Display the groove dimensions in INCHES.

                                .Text = .Text & "Number of Grooves:" & vbTab & vbTab & vbTab & vbTab & _
                                        objBearingSizing.GetOutValue(out13NoOfGroov) & If(GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 2, " (Grooves are on top half only.)", "") & vbLf

                                ' In inch mode groove sizes come from their own outputs (52, 53
                                ' here; 49 to 51 below) and are not divided by dblLinearScale. They
                                ' are already in inches.
                                .Text = .Text & "Width of Grooves:" & vbTab & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out52WidthOfGroovIn), intDecimals) & strLinearUnit & vbLf

                                .Text = .Text & "Depth of Grooves:" & vbTab & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out53DepthOfGroovIn), intDecimals) & strLinearUnit & vbLf
                            End If
                        Else

                            If dblLinearScale = 1 Then

                                ' Show metric dimensions for grooves.

                                .Text = .Text & "Number of Grooves:" & vbTab & vbTab & vbTab & vbTab & objBearingSizing.GetOutValue(out13NoOfGroov) & If(GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 2, " (Grooves are on top half only.)", "") & vbLf

                                .Text = .Text & "Groove Depth:" & vbTab & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out14tplGrooveDepth) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                                .Text = .Text & "Bottom Radius of Groove:" & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out15tplGrooveRadius) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                                .Text = .Text & "Edge Radius of Groove:" & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out16tplRadiusEdgeGroove) / dblLinearScale, intDecimals) & strLinearUnit & vbLf
                            Else

                                ' Show dimensions in inches for grooves.

                                .Text = .Text & "Number of Grooves:" & vbTab & vbTab & vbTab & vbTab & objBearingSizing.GetOutValue(out13NoOfGroov) & If(GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 2, " (Grooves are on top half only.)", "") & vbLf

                                .Text = .Text & "Groove Depth:" & vbTab & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out49tplGrooveDepthIn), intDecimals) & strLinearUnit & vbLf
                                .Text = .Text & "Bottom Radius of Groove:" & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out50tplGrooveRadiusIn), intDecimals) & strLinearUnit & vbLf
                                .Text = .Text & "Edge Radius of Groove:" & vbTab & vbTab & vbTab & _
                                        UserFormatNumber(objBearingSizing.GetOutValue(out51tplRadiusEdgeGrooveIn), intDecimals) & strLinearUnit & vbLf
                            End If
                        End If

                        .Text = .Text & vbLf
                    Else

                        ' Display message if no groove style specified but grooves required

                        If GetTypeOfServiceID2(cboTypeOfService.Text) = 1 And
                           GetTypeOfLubricationID2(cboTypeOfLubrication.Text) = 3 And
                           GetTypeOfInstallationID2(cboTypeOfInstallation.Text) < 4 Then

                            .Text = .Text & "Oil Groove configuration to be used." & vbLf

                        ElseIf GetTypeOfServiceID2(cboTypeOfService.Text) = 2 And
                              GetTypeOfLubricationID2(cboTypeOfLubrication.Text) = 5 And
                              GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 3 And
                              GetTypeOfInstallationID2(cboTypeOfInstallation.Text) < 4 Then

                            .Text = .Text & "Thor-Lube Groove configuration to be used." & vbLf

                        End If

                        .Text = .Text & vbLf
                    End If

                    ' If a load was entered, then show pressure on bearing value.

                    If IsNumeric(txtLoadOnBearing.Text) And CDbl(txtLoadOnBearing.Text) > 0 Then
                        ' Pressure and velocity are preformatted engine strings. Metric and
                        ' imperial come from separate outputs (32/33 and 47/48) and are printed
                        ' without conversion.
                        If dblLinearScale = 1 Then
                            .Text = .Text & "Pressure on Bearing:" & vbTab & vbTab & vbTab & objBearingSizing.GetOutValue(out32PressureOnBearing) & vbLf

                        Else
                            .Text = .Text & "Pressure on Bearing:" & vbTab & vbTab & vbTab & objBearingSizing.GetOutValue(out47PressureOnBearingPSI) & vbLf

                        End If
                    End If

                    ' Insert peripheral velocity if shaft speed specified.
                    If IsNumeric(txtShaftSpeed.Text) And CDbl(txtShaftSpeed.Text) > 0 Then
                        If dblLinearScale = 1 Then
                            .Text = .Text & "Peripheral Velocity:" & vbTab & vbTab & vbTab & vbTab & _
                                                     objBearingSizing.GetOutValue(out33PeripheralVelocity) & vbLf
                        Else
                            .Text = .Text & "Peripheral Velocity:" & vbTab & vbTab & vbTab & vbTab & _
                                                     objBearingSizing.GetOutValue(out48PeripheralVelocityFTpMin) & vbLf
                        End If
                    End If

                    ' If load or shaft speed specified, add a new line.
                    If (IsNumeric(txtLoadOnBearing.Text) And CDbl(txtLoadOnBearing.Text) > 0) Or (IsNumeric(txtShaftSpeed.Text) And _
                        CDbl(txtShaftSpeed.Text) > 0) Then .Text = .Text & vbLf

                    ' Add thermal expansion information for shrink fit bearings.

                    If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 1 Then

                        ' Insert cooled bearing diameter.

                        .Text = .Text & "Outside Diameter after dry ice cooling:" & vbTab & vbTab & _
                                UserFormatNumber(objBearingSizing.GetOutValue(out29OutsideDiameterAfterDryIce) / dblLinearScale, intDecimals) & strLinearUnit & vbLf

                        ' Grade 7 gets a press note in place of the nitrogen-cooled diameter.
                        If GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text) = 7 Then
                            .Text = .Text & "Note:   Forced press required after dry ice cooling; Never immerse a " & cboGradeOfElreria.Text & " bearing in liquid nitrogen" & vbLf
                        Else
                            .Text = .Text & "Outside Diameter after nitrogen cooling:" & vbTab & vbTab & _
                                    UserFormatNumber(objBearingSizing.GetOutValue(out30OutsideDiameterAfterNitrogen) / dblLinearScale, intDecimals) & strLinearUnit & vbLf

                        End If
                    End If
                    '*************************************
                    ' Set font in RichTextBox1 to bold
                    '*************************************
                    rtbResults.SelectAll()

                    ' Bold is applied here, after the last rewrite of .Text, so no later
                    ' assignment can replace it.
                    Dim str As String = .Text
                    .Text = str
                    ' Bold runs from the start to the first " °C" or " °F" followed by a line
                    ' feed, which ends the "Designed at … Machined at" line. The +3 covers the
                    ' unit text and leaves out the line feed. If no such text is found, IndexOf
                    ' returns −1 and only the first two characters (the leading tabs) are bolded.
                    .Select(0, str.IndexOf(strTempUnit & vbLf) + 3)
                    .SelectionFont = New Font(.SelectionFont, FontStyle.Bold)
                    .Select(0, 0)
                Else

                    ' Bold entire temp/attention statement if bearing will be machined in ice box only.

                    Dim str As String = .Text
                    .Text = str
                    .Select(0, str.Length)
                    .SelectionFont = New Font(.SelectionFont, FontStyle.Bold)
                    .Select(0, 0)
                End If

            End If

        End With

        ' This runs after the results were written. The displayed results therefore come from the
        ' housing inputs used in this call, and the new preferred diameters take effect on the
        ' next run.
        If IsGetPreferredHousingDiameter Then
            Call objBearingSizing.SetInputValue(in5TypeOfInstallation, GetTypeOfInstallationID2(cboTypeOfInstallation.Text))

            objBearingSizing.GetPreferredHousingDiameters(dblPreferredMaxHousingDia, dblPreferredMinHousingDia)

            ' Display preferred housing diameters
            txtMaxHousingDia.Text = Math.Round(dblPreferredMaxHousingDia / dblLinearScale, 3)
            ' The unrounded mm value from the engine is stored with scale 1, so the next run sends
            ' it unchanged to inputs 10 and 11. The textbox shows only a value rounded to 3 places
            ' in display units.
            dblEnteredMaxHousingDiameter = dblPreferredMaxHousingDia
            dblEnteredMaxHousingDiameterScale = 1

            txtMinHousingDia.Text = Math.Round(dblPreferredMinHousingDia / dblLinearScale, 3)
            dblEnteredMinHousingDiameter = dblPreferredMinHousingDia
            dblEnteredMinHousingDiameterScale = 1
        End If

        ' Each call builds and releases its own sizing object, so no engine state carries over
        ' between runs.
        objBearingSizing = Nothing

    End Function

End Class
