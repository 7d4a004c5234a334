' Sizes a plastic sleeve bearing. It works out the outside diameter from the housing fit and the
' inside diameter from the shaft plus running clearance, bore closure and thermal growth, and it
' collects warning text along the way. Calculate clears the warning state and runs
' ThorPlasParameter to fill and run NewThorPlas. It then repeats the Calc01 to Calc13 chain until
' Calc07 stops asking for another pass. The steps share state through member quantities set with
' Seti or SetM, so later steps read what earlier steps stored, and the order of calls matters.
' Each warning is added once per run, guarded by its WarningsSet flag, and ReCalcInProgress
' switches which minimum temperature the interference steps use.
Option Strict Off
Option Explicit On
Partial Public Class clsElreria

    '  Scale of results
    '              1 = Dim total scale ie Meters, Centimeters, Millimetres will be used!
    '              2 = Dim total in meters
    '              3 = Dim total in centimeters
    '              4 = Dim total in millimeters

    ' Instance varibles
    '  Scales
    Public DimScale As Integer  '    1=Total Meters
    Public TempScale As Integer  '   1=T C and F

    '  Dimensions

    ' Temperatures
    Public TemperatureLabel As String    'Temperature scale F or C

    'Bearing result designations

    'Common numerical names
    Public nMinOperTemp As Single  ' Minimum bearing operating temperature nummerically


    Public StaxlStaveName As String


    ' New value

    '  Don't use this number in old version

    Private LowCompositeTherExp, HighCompositeTherExp As Single


    '  Warning setting
    Public Warning As String
    ''' <summary>
    ''' ReCalcInProgress counts the passes in which Calc07 returned True during Calculate. When it
    ''' equals exactly 1, Calc01a1 and Calc01a4 use MinDesignTemp instead of MinOperTemp. ReCalc
    ''' keeps the final count after the run.
    ''' </summary>
    Public ReCalc, ReCalcInProgress As Integer  ' Re-calc or re-calc in progress
    ''' <summary>
    ''' Calculate sets this to False before its loop and to True only when Calc07 returns False,
    ''' which ends the loop.
    ''' </summary>
    Public CalcDone As Boolean  'Calculation done
    ''' <summary>
    ''' GradOfThor 5 with CompositeCustom selects the blended LowCompositeTherExp and
    ''' HighCompositeTherExp coefficients in place of the per-grade table values, and adds the
    ''' GM2401 layer to the ID and wall results.
    ''' </summary>
    Public CompositeStandard, CompositeCustom As Boolean  ' Standard or custom composite material

    ' Dovetail info
    Public DovetailStaveName As String


    ' Rudder bearing calc

    '  Show message for errors
    Public RenFormUnload As Boolean  ' state if called from a form
    '------------------------------------------------------

    '-----------------------------------------------

    '  Set up the Thorplas unit for calculation
    Private Sub ThorPlasParameter()

        ' enter other parameters not directly transfered by input
        NewThorPlas.tplShaftDia.SetM(Me.MaxShaftDia.GetM)
        NewThorPlas.tplHousDia.SetM(Me.MaxHousDia.GetM)
        NewThorPlas.tplHousLength.SetM(Me.HousLen.GetM)
        NewThorPlas.tplMaxOperTemp.SetC(Me.MaxOperTemp.GetC)
        NewThorPlas.tplMinOperTemp.SetC(Me.MinOperTemp.GetC)
        NewThorPlas.tplMachShopTemp.SetC(Me.MachShopAmbTemp.GetC)
        ' The coefficient is looked up with the fixed arguments 7 and 100 instead of the selected
        ' grade, so it does not follow GradOfThor.
        NewThorPlas.tplCoefficientThermal.SetValue(GetThermalCoefficientByTemperature(7, 100)) 'FOR UHMWPE
        ' Enter values transfered by input
        NewThorPlas.tplTypeOfService = Me.TypeOfServ.GetValue
        NewThorPlas.tplStylOfGroov = Me.StylOfGroov.GetValue

        ' calc10 and Calc11 must run before the two lines below, because those lines copy
        ' PressOnBear and PeriVel into the ThorPlas unit before ThorPlasCalc runs.
        Call calc10()  ' Amount of inter CTG
        Call Calc11()  'Press on bearing CTG

        NewThorPlas.tplBearingPressure.SetM(Me.PressOnBear.GetM)
        NewThorPlas.tplVelocity.SetM(Me.PeriVel.GetM)

        ' Do a Thorplas calculation
        NewThorPlas.ThorPlasCalc()

    End Sub


    ''' <summary>
    ''' Reports whether the warning with this index has been appended to Warning during the current
    ''' run. Calculate resets indexes 1 to 21.
    ''' </summary>
    Public Function getWarningsSet(ByVal WarningNo As Integer) As Boolean
        getWarningsSet = WarningsSet(WarningNo)
    End Function
    ''' <summary>
    ''' Returns the stored text for a warning index, whether or not it is set in this run.
    ''' </summary>
    Public Function getWarnings(ByVal WarningNo As Integer) As String
        Return Warnings(WarningNo)
    End Function
    '  *************************************************************

    Public Sub PrintResults()

        ' Used to display messages or errors before calc
        '  Errors are alwas fatal for the calculation, but a warning just points out
        '  the problem for the user


        If TypeOfInst.GetValue = 4 Or TypeOfInst.GetValue = 5 Or TypeOfInst.GetValue = 6 _
                Or TypeOfInst.GetValue = 3 Or TypeOfInst.GetValue = 1 Then


        End If

        If TypeOfInst.GetValue = 1 Or TypeOfInst.GetValue = 2 Or _
            TypeOfInst.GetValue = 3 Or TypeOfInst.GetValue = 4 _
            Or TypeOfInst.GetValue = 5 Then


        End If


        If GradOfThor.GetValue = 5 And CompositeCustom = True Then

        End If

    End Sub


    '  *****************************************************************

    ' Displays the calculation assumptions
    Public Sub PrintAssumptions()

    End Sub



    '  Calculate the elreria values

    Public Sub Calculate(ByRef HasError As Boolean, ByRef strErrorMessage As String)

        Dim i As Integer

        ' Clear the warning variable
        Warning = ""
        ' Resets the flags together with Warning, so every warning can be appended again exactly
        ' once in the new run.
        For i = 1 To 21
            WarningsSet(i) = False
        Next i

        ' Calculate thorplas params
        ThorPlasParameter()

        'Set the Recalc vaiable to 0
        ReCalcInProgress = 0
        ReCalc = 0
        CalcDone = False

        ' Each pass recomputes the whole chain from Calc01. A True from Calc07 counts one more
        ' pass and loops again, and only a False runs Calc08 to Calc13 and ends the loop. HasError
        ' from Calc01 is not checked here.
        Do While CalcDone = False

            Calc01(HasError, strErrorMessage)
            ' Calc06 is called twice: first with the minimum wall from housing and shaft, then at
            ' the later call with the wall derived from the computed OD and ID.
            Calc06(ActuMinWallThick)  'min wall thickness
            Calc02()      'Calcs performed in here can't contradict earlier findings.
            Calc03() 'max bering nominal ID
            Calc04() 'Min diam clearance MustDo
            Call Calc05()  'Bearing length
            ' Needs BearOutDia from Calc01 and BearInDia from Calc02, so it must stay after both.
            BearingWallThickness()    'Bearing wall thickness
            Calc06(BearWallthick)  'bearing thickness tolerance calc
            If Calc07() Then   'mach bear inner diam.
                'Recalc in progress
                ReCalcInProgress = ReCalcInProgress + 1
            Else
                Calc08()  ' Mach bore in dia tol
                Calc09() 'calc mach bore length tol
                Call calc10()  ' Amount of inter CTG
                Call Calc11()  'Press on bearing CTG
                Call Calc12()    'required quanity of 
                Call Calc13()    'assembly
                CalcDone = True
            End If
        Loop

        ' Publishes how many extra passes were needed and resets the counter, so a later call to
        ' Calc01a1 or Calc01a4 outside Calculate uses MinOperTemp.
        ReCalc = ReCalcInProgress
        ReCalcInProgress = 0

    End Sub

    '  Bearing outside diameter
    Private Sub Calc01(ByRef HasError As Boolean, ByRef strErrorMessage As String)

        ' Zeroes every interference value on every pass. Branches that skip Calc01a1, such as
        ' grade 7 or temperatures above 107 C, therefore leave AmtOfInter at 0 when Calc02b reads
        ' it.
        AmtOfInter.Seti(0)
        AmtOfInter.SetM(0)
        ColdInter.Seti(0)
        ColdInter.SetM(0)
        NormalInter.Seti(0)
        NormalInter.SetM(0)
        AddInter.Seti(0)
        AddInter.SetM(0)

        ' The thinnest wall possible is half the gap between the smallest housing bore and the
        ' largest shaft. For example, MinHousDia 4.0 and MaxShaftDia 3.0 give 0.5.
        ActuMinWallThick.Seti(Math.Abs(MinHousDia.Geti - MaxShaftDia.Geti) / 2)

        ' A zero wall would divide by zero in the blended coefficients below, so nothing else is
        ' computed. Whether or not ShowMessages is set, no further step in this method runs.
        If ActuMinWallThick.Geti = 0 Then
            strErrorMessage = "Zero Bearing Wall Is Impossible!"
            HasError = True
            If ShowMessages Then
                MsgBox(strErrorMessage, MsgBoxStyle.Critical, "Warning")
                Exit Sub
            End If
        Else
            ' Thickness-weighted mix of the table coefficients for indexes 6 and 8. With a wall of
            ' 0.5 and a layer of 0.1, the result is (0.1·c6 + 0.4·c8)/0.5 = 0.2·c6 + 0.8·c8, at
            ' low and at high temperature.
            LowCompositeTherExp = (GM2401ThickNess.Geti * GetThermalCoefficientByTemperatureType(6, e_TemperatureType.Low) + _
                (ActuMinWallThick.Geti - GM2401ThickNess.Geti) * GetThermalCoefficientByTemperatureType(8, e_TemperatureType.Low)) / ActuMinWallThick.Geti
            HighCompositeTherExp = (GM2401ThickNess.Geti * GetThermalCoefficientByTemperatureType(6, e_TemperatureType.High) + _
                (ActuMinWallThick.Geti - GM2401ThickNess.Geti) * GetThermalCoefficientByTemperatureType(8, e_TemperatureType.High)) / ActuMinWallThick.Geti

            ' This text has no WarningsSet flag, so it is appended only while Warning lacks it.
            If GradOfThor.GetValue = 7 And MaxOperTemp.GetC < 70 Then
                If InStr(Warning, "Method of axial retention must be considered.") = 0 Then Warning &= "Method of axial retention must be considered." & vbCrLf
            ElseIf Not WarningsSet(13) Then
                Warning &= Warnings(13)
                WarningsSet(13) = True
            End If

            ' Warning 12 applies only to these service types when lube type is 1, 3 or 5. The flag
            ' is set even when the text was already appended.
            Select Case TypeOfServ.GetValue
                Case 1, 2, 5, 6, 8, 9
                    If TypeOfLube.GetValue = 1 Or TypeOfLube.GetValue = 3 Or TypeOfLube.GetValue = 5 Then
                        If Not WarningsSet(12) Then
                            Warning &= Warnings(12)
                        End If
                        WarningsSet(12) = True
                    End If
            End Select

            If TypeOfServ.GetValue = 6 AndAlso Not WarningsSet(16) Then
                Warning &= Warnings(16)
                WarningsSet(16) = True
            End If

            ' Chooses the OD by installation type. Types outside 1 to 6 leave BearOutDia at its
            ' previous value.
            Select Case TypeOfInst.GetValue
                Case 1, 2
                    If GradOfThor.GetValue = 7 Then
                        ' Grade 7 takes its interference from the ThorPlas unit and skips
                        ' Calc01a1, so AmtOfInter stays 0 from the reset above.
                        BearOutDia.Seti(MaxHousDia.Geti + NewThorPlas.tplInterference.Geti)
                        Exit Sub
                    End If
                    BearOutDia.Seti(MaxHousDia.Geti + Calc01a1())
                Case 3
                    ' calc13a runs before BearOutDiaTolBCUse is read below.
                    calc13a()
                    ' Housings up to 20 subtract only the two bond layers. For example, MinHousDia
                    ' 10 with a bond of 0.01 gives 9.98. Larger housings also subtract the OD
                    ' tolerance.
                    If MinHousDia.Geti <= 20 Then
                        BearOutDia.Seti(MinHousDia.Geti - 2 * BondAgentThick.Geti)
                        Exit Sub
                    End If
                    BearOutDia.Seti(MinHousDia.Geti - (2 * BondAgentThick.Geti + BearOutDiaTolBCUse.Geti))
                Case 4, 5, 6
                    ' Types 4 to 6 make the OD equal to the maximum housing bore, with no
                    ' interference added.
                    BearOutDia.Seti(MaxHousDia.Geti)
            End Select
        End If

    End Sub

    '  Amount of interference
    Private Function Calc01a1() As Single

        ' Only the pass with the counter at exactly 1 uses the design minimum. Later passes go
        ' back to the operating minimum.
        If ReCalcInProgress = 1 Then
            nMinOperTemp = MinDesignTemp.GetC
        Else
            nMinOperTemp = MinOperTemp.GetC
        End If

        ' Above 107 C only warning 1 is raised and no interference is set, so the method returns
        ' the 0 left by Calc01.
        If MaxOperTemp.GetC > 107 Then
            If Not WarningsSet(1) Then
                Warning &= Warnings(1)
            End If
            WarningsSet(1) = True
        ElseIf TypeOfLube.GetValue = 1 Or TypeOfLube.GetValue = 5 Then
            If GradOfThor.GetValue = 7 Then
                If MaxOperTemp.GetC > 80 Then
                    If Not WarningsSet(2) Then
                        Warning &= Warnings(2)
                    End If
                    WarningsSet(2) = True
                Else
                    AmtOfInter.Seti(NewThorPlas.tplInterference.Geti)
                End If
            ElseIf MaxOperTemp.GetC > 60 Then
                If Not WarningsSet(2) Then
                    Warning &= Warnings(2)
                End If
                WarningsSet(2) = True
            ElseIf nMinOperTemp < InstAmbTemp.GetC Then
                AmtOfInter.Seti(Calc01a2())
            Else
                AmtOfInter.Seti(Calc01a3())
            End If
        ElseIf GradOfThor.GetValue = 7 Then
            AmtOfInter.Seti(NewThorPlas.tplInterference.Geti)
        ElseIf nMinOperTemp < InstAmbTemp.GetC Then
            AmtOfInter.Seti(Calc01a2())
        Else
            AmtOfInter.Seti(Calc01a3())
        End If

        ' The value is also left in AmtOfInter, which Calc02b reads when it builds the bore
        ' closure.
        Return AmtOfInter.Geti

    End Function

    '  Cold interference
    Private Function Calc01a2() As Single

        ' Small housings use a straight line. For example, a 1.0 housing gives 0.001 + 0.00275 =
        ' 0.00375, plus the low-temperature allowance.
        If MaxHousDia.Geti < 1.5 Then
            ColdInter.Seti(0.001 + 0.00275 * MaxHousDia.Geti + Calc01a4())
        Else
            Select Case GradOfThor.GetValue
                Case 1, 2
                    ' Grades 1 and 2 use a cubic fit below 80 and a quadratic fit from 80 up.
                    If MaxHousDia.Geti < 80 Then
                        ColdInter.Seti(0.0053687 + 0.0023742 * MaxHousDia.Geti - 1.1603000000000002E-05 * MaxHousDia.Geti ^ 2 _
                            + 6.1925E-08 * MaxHousDia.Geti ^ 3 + Calc01a4())
                    Else
                        ColdInter.Seti(0.02638 + 0.0016060000000000002 * MaxHousDia.Geti - 1.125E-07 * MaxHousDia.Geti ^ 2 + Calc01a4())
                    End If
                Case 3
                    ColdInter.Seti(0.0025 + (MaxHousDia.Geti - 1) ^ (0.53 - 0.13 / MaxHousDia.Geti) / 250 _
                        + 0.0008 * MaxHousDia.Geti + Calc01a4())
                Case Else
                    ' For example, with a housing of 2 the exponent is 0.53 − 0.065 = 0.465,
                    ' 1^0.465/250 = 0.004, and the result is 0.0065 before the allowance. Grade 3
                    ' also adds 0.0008 per unit of diameter.
                    ColdInter.Seti(0.0025 + (MaxHousDia.Geti - 1) ^ (0.53 - 0.13 / MaxHousDia.Geti) / 250 + Calc01a4())
            End Select
        End If

        Return ColdInter.Geti

    End Function

    '  Normal interference
    Private Function Calc01a3() As Single

        ' Matches Calc01a2 term for term without the Calc01a4 allowance, so the two must be kept
        ' in step when the fits change.
        If MaxHousDia.Geti < 1.5 Then
            NormalInter.Seti(0.001 + 0.00275 * MaxHousDia.Geti)
        Else
            Select Case GradOfThor.GetValue
                Case 1, 2
                    If MaxHousDia.Geti < 80 Then
                        NormalInter.Seti(0.0053687 + 0.0023742 * MaxHousDia.Geti - 1.1603000000000002E-05 * MaxHousDia.Geti ^ 2 _
                            + 6.1925E-08 * MaxHousDia.Geti ^ 3)
                    Else
                        NormalInter.Seti(0.02638 + 0.0016060000000000002 * MaxHousDia.Geti - 1.125E-07 * MaxHousDia.Geti ^ 2)
                    End If
                Case 3
                    NormalInter.Seti(0.0025 + (MaxHousDia.Geti - 1) ^ (0.53 - 0.13 / MaxHousDia.Geti) / 250 _
                        + 0.0008 * MaxHousDia.Geti)
                Case Else
                    NormalInter.Seti(0.0025 + (MaxHousDia.Geti - 1) ^ (0.53 - 0.13 / MaxHousDia.Geti) / 250)
            End Select
        End If

        Return NormalInter.Geti

    End Function

    '  Additional interference for low operating temperature
    Private Function Calc01a4() As Single

        ' Uses the same temperature choice as Calc01a1, because this can be reached with
        ' nMinOperTemp already set there.
        If ReCalcInProgress = 1 Then
            nMinOperTemp = MinDesignTemp.GetC
        Else
            nMinOperTemp = MinOperTemp.GetC
        End If

        If GradOfThor.GetValue = 5 And CompositeCustom Then
            ' Allowance = coefficient × (install ambient − minimum temperature) × housing
            ' diameter. For example, 0.0001 × 20 × 4 = 0.008. It is positive because Calc01a2 is
            ' only reached when the minimum is below ambient.
            AddInter.Seti(LowCompositeTherExp * (InstAmbTemp.GetC - nMinOperTemp) * MaxHousDia.Geti)
        Else
            AddInter.Seti(GetThermalCoefficientByTemperatureType(CInt(GradOfThor.GetValue), e_TemperatureType.Low) _
                * (InstAmbTemp.GetC - nMinOperTemp) * MaxHousDia.Geti)
        End If

        Return AddInter.Geti

    End Function

    '  Bearing inside diameter
    Private Sub Calc02()

        ' Clearing the parts first means installation types that skip Calc02b report a bore
        ' closure and factor of 0 instead of values from an earlier pass.
        BorClosFact.SetValue(0)
        BoreClosAmt.Clear()
        DiaRunClear.Clear()
        DiaTherExp.Clear()
        DiaWatSwell.Clear()
        CompositeRegularID.Clear()

        If TypeOfInst.GetValue = 1 Or TypeOfInst.GetValue = 2 Then
            ' Arguments are evaluated left to right, so Calc02a stores DiaRunClear before Calc02b1
            ' reads it. Only types 1 and 2, which get an interference OD, include bore closure.
            BearInDia.Seti(MaxShaftDia.Geti + Calc02a() + Calc02b() + Calc02c() + Calc02d())
        Else
            BearInDia.Seti(MaxShaftDia.Geti + Calc02a() + Calc02c() + Calc02d())
        End If

        If GradOfThor.GetValue = 5 And CompositeCustom Then
            ' The custom composite ID adds the GM2401 layer on both sides.
            CompositeRegularID.Seti(BearInDia.Geti + 2 * GM2401ThickNess.Geti)
        End If

    End Sub

    Private Sub BearingWallThickness()

        ' For example, an OD of 4.2 and an ID of 3.1 give a wall of 0.55.
        BearWallthick.Seti(Math.Abs(BearOutDia.Geti - BearInDia.Geti) / 2)

        If GradOfThor.GetValue = 5 Then
            ' A custom composite subtracts the layer from the wall. A standard composite gives
            ' half the wall, since the diameter difference is divided by 4. IIf evaluates both
            ' expressions either way.
            CompositeRegularThick.Seti(IIf(CompositeCustom, _
                Math.Abs(BearOutDia.Geti - BearInDia.Geti - 2 * GM2401ThickNess.Geti) / 2, _
                Math.Abs(BearOutDia.Geti - BearInDia.Geti) / 4))
        End If

    End Sub

    '  Diametral running clearance
    Friend Function Calc02a() As Single

        ' Cleared so a service type not listed below falls through to the 0.003 floor.
        DiaRunClear.Clear()

        Select Case TypeOfServ.GetValue
            Case 1
                If TypeOfLube.GetValue = 3 And GradOfThor.GetValue = 3 Then
                    DiaRunClear.Seti(0.002 * MaxShaftDia.Geti)
                Else
                    ' The shaft is rounded to 3 places before the comparison, so 5.9996 uses the
                    ' upper formula. For example, a shaft of 6 gives 0.014 + 0.0144 = 0.0284.
                    DiaRunClear.Seti(IIf(Math.Round(MaxShaftDia.Geti, 3) >= 6, _
                        0.014 + 0.0024 * MaxShaftDia.Geti, 0.003 + 0.0024 * MaxShaftDia.Geti))
                End If
            Case 2
                ' Worked in GetM units. For example, a shaft of 100 gives 0.1 × 100^0.4 ≈ 0.631.
                DiaRunClear.SetM(0.1 * MaxShaftDia.GetM ^ 0.4)
            Case 3, 4
                DiaRunClear.Seti(0.002 + 0.001 * MaxShaftDia.Geti)
            Case 5
                DiaRunClear.Seti(IIf(GradOfThor.GetValue = 5 Or GradOfThor.GetValue = 6, _
                    0.003 + 0.0024 * MaxShaftDia.Geti, 0.0015 * MaxShaftDia.Geti))
            Case 6
                DiaRunClear.Seti(0.0015 * MaxShaftDia.Geti)
            Case 7
                DiaRunClear.Seti(0.002 + 0.001 * MaxShaftDia.Geti)
            Case 8
                DiaRunClear.Seti(0.003 + 0.0024 * MaxShaftDia.Geti)
            Case 9
                ' Piecewise in GetM units. It gives 0.1 below 100, about 0.102 at 100, and reaches
                ' 0.3 exactly at 1200, where the cap takes over.
                If MaxShaftDia.GetM < 100 Then
                    DiaRunClear.SetM(0.1)
                ElseIf MaxShaftDia.GetM < 1200 Then
                    DiaRunClear.SetM(0.084 + 0.00018 * MaxShaftDia.GetM)
                Else
                    DiaRunClear.SetM(0.3)
                End If
        End Select

        ' No clearance computed above is allowed below 0.003.
        If DiaRunClear.Geti < 0.003 Then
            DiaRunClear.Seti(0.003)
        End If

        ' Grade 7 replaces the result after the floor is applied, except for service 9, so the
        ' ThorPlas clearance is not floored.
        If GradOfThor.GetValue = 7 And Not TypeOfServ.GetValue = 9 Then
            DiaRunClear.Seti(NewThorPlas.tplDiaRunClearance.Geti)
        End If

        Return DiaRunClear.Geti

    End Function

    '  Bore closure amount
    Private Function Calc02b() As Single

        ' calc13a runs before BearOutDiaTolBCUse is read in the formula below.
        calc13a()

        If GradOfThor.GetValue = 7 Then
            BorClosFact.SetValue(NewThorPlas.tplBoreCloseFactor.GetValue)
            BoreClosAmt.Seti(NewThorPlas.tplInterference.Geti * NewThorPlas.tplBoreCloseFactor.GetValue)
        Else
            ' Effective interference = amount + half the OD tolerance + half the housing
            ' tolerance, scaled by the closure factor.
            BoreClosAmt.Seti((AmtOfInter.Geti + BearOutDiaTolBCUse.Geti / 2 + (MaxHousDia.Geti - MinHousDia.Geti) / 2) * Calc02b1())
        End If

        Return BoreClosAmt.Geti

    End Function

    '  Bore closure factor
    Private Function Calc02b1() As Single

        ' Style 1 uses the bare shaft. Styles 2 and 3 use the groove-root diameter plus running
        ' clearance. Any other style leaves the factor at the 0 set in Calc02. The OD is taken
        ' 0.005 larger in both cases.
        Select Case StylOfGroov.GetValue
            Case 1
                BorClosFact.SetValue((MaxShaftDia.Geti - Math.Sqrt(MaxHousDia.Geti ^ 2 + MaxShaftDia.Geti ^ 2 _
                    - (BearOutDia.Geti + 0.005) ^ 2)) / (BearOutDia.Geti + 0.005 - MaxHousDia.Geti))
            Case 2, 3
                BorClosFact.SetValue((MaxShaftDia.Geti + 2 * DepthOfGroov.Geti + DiaRunClear.Geti _
                    - Math.Sqrt(MaxHousDia.Geti ^ 2 + (MaxShaftDia.Geti + 2 * DepthOfGroov.Geti + DiaRunClear.Geti) ^ 2 _
                    - (BearOutDia.Geti + 0.005) ^ 2)) / (BearOutDia.Geti + 0.005 - MaxHousDia.Geti))
        End Select

        ' Capped at 1.45 for all grades and 1.25 for grades 1 and 2.
        If BorClosFact.GetValue > 1.45 Then
            BorClosFact.SetValue(1.45)
        End If

        If (GradOfThor.GetValue = 1 And BorClosFact.GetValue > 1.25) Or _
            (GradOfThor.GetValue = 2 And BorClosFact.GetValue > 1.25) Then
            BorClosFact.SetValue(1.25)
        End If

        ' The reduction applies after the caps, so large housings top out at 1.415 or 1.215.
        If MaxHousDia.Geti > 16 Then
            BorClosFact.SetValue(BorClosFact.GetValue - 0.035)
        End If

        BorClosFact.SetValue(Math.Round(BorClosFact.GetValue, 3))

        Return BorClosFact.GetValue

    End Function

    '  Diametral thermal expansion
    Private Function Calc02c() As Single

        ' Grade 7 uses the ThorPlas expansion. Service 6 adds the dry-start growth to it.
        If GradOfThor.GetValue = 7 Then
            If TypeOfServ.GetValue = 6 Then
                DiaTherExp.Seti(NewThorPlas.tplDiaThermalExpan.Geti + Calc02cDryStart())
            Else
                DiaTherExp.Seti(NewThorPlas.tplDiaThermalExpan.Geti)
            End If
        Else
            ' Growth = average coefficient × temperature rise × twice the wall. For example,
            ' 0.0001 × (60 − 20) × (4 − 3) = 0.004. Type 3 first removes the two bond layers from
            ' the housing.
            Select Case TypeOfInst.GetValue
                Case 1, 2
                    If TypeOfServ.GetValue = 6 Then
                        DiaTherExp.Seti(AverageTherExpCo() * (MaxOperTemp.GetC - InstAmbTemp.GetC) _
                            * (MaxHousDia.Geti - MaxShaftDia.Geti) + Calc02cDryStart())
                    ElseIf StylOfGroov.GetValue = 1 Then
                        DiaTherExp.Seti(Calc02cTherExpNonGrooved())
                    Else
                        DiaTherExp.Seti(AverageTherExpCo() * (MaxOperTemp.GetC - InstAmbTemp.GetC) _
                            * (MaxHousDia.Geti - MaxShaftDia.Geti))
                    End If
                Case 3
                    If TypeOfServ.GetValue = 6 Then
                        DiaTherExp.Seti(AverageTherExpCo() * (MaxOperTemp.GetC - InstAmbTemp.GetC) _
                            * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti) + Calc02cDryStart())
                    ElseIf StylOfGroov.GetValue = 1 Then
                        DiaTherExp.Seti(Calc02cTherExpNonGrooved())
                    Else
                        DiaTherExp.Seti(AverageTherExpCo() * (MaxOperTemp.GetC - InstAmbTemp.GetC) _
                            * (MaxHousDia.Geti - 2 * BondAgentThick.Geti - MaxShaftDia.Geti))
                    End If
                Case Else
                    If TypeOfServ.GetValue = 6 Then
                        DiaTherExp.Seti(AverageTherExpCo() * (MaxOperTemp.GetC - InstAmbTemp.GetC) _
                            * (MaxHousDia.Geti - MaxShaftDia.Geti) + Calc02cDryStart())
                    ElseIf StylOfGroov.GetValue = 1 Then
                        DiaTherExp.Seti(Calc02cTherExpNonGrooved())
                    Else
                        DiaTherExp.Seti(AverageTherExpCo() * (MaxOperTemp.GetC - InstAmbTemp.GetC) _
                            * (MaxHousDia.Geti - MaxShaftDia.Geti))
                    End If
            End Select
        End If

        Return DiaTherExp.Geti

    End Function

    '  Diametral thermal expansion due to dry start
    Private Function Calc02cDryStart() As Single

        ' calc10 runs first, because PressOnBear is read on the next line.
        calc10()

        ' Pressure relative to 0.07 in GetM units. It scales the growth only when it is above 1,
        ' so lower pressures count as 1.
        Dim PressFactor As Single = PressOnBear.GetM / 0.07

        If PressFactor <= 1 Then
            ' Growth rises with shaft size and rpm, with the dry-start duration raised to an
            ' exponent that shrinks as the shaft gets larger, times the high-temperature
            ' coefficient. It is set in GetM units and returned through Geti.
            DiaTherExpDryStart.SetM((0.8057 * MaxShaftDia.GetM ^ 2 + 428.91 * MaxShaftDia.GetM) _
                * (3.1416 * BearRpm.GetValue / 60000) _
                * DurationDryStart.GetValue ^ (1.7863 / MaxShaftDia.GetM ^ 0.105) _
                * GetThermalCoefficientByTemperatureType(CInt(GradOfThor.GetValue), e_TemperatureType.High) / 1000)
        Else
            DiaTherExpDryStart.SetM((0.8057 * MaxShaftDia.GetM ^ 2 + 428.91 * MaxShaftDia.GetM) _
                * PressFactor * (3.1416 * BearRpm.GetValue / 60000) _
                * DurationDryStart.GetValue ^ (1.7863 / MaxShaftDia.GetM ^ 0.105) _
                * GetThermalCoefficientByTemperatureType(CInt(GradOfThor.GetValue), e_TemperatureType.High) / 1000)
        End If

        Return DiaTherExpDryStart.Geti

    End Function

    '  Average thermal expansion coefficient between install and max operating temperature
    Private Function AverageTherExpCo() As Single

        Dim AvgTherExp As Single

        ' No temperature rise means no growth, and this also keeps the divisions below from
        ' hitting a zero denominator.
        If MaxOperTemp.GetC <= InstAmbTemp.GetC Then
            AvgTherExp = 0
        ElseIf MaxOperTemp.GetC <= 30 Then
            AvgTherExp = IIf(GradOfThor.GetValue = 5 And CompositeCustom, LowCompositeTherExp, _
                GetThermalCoefficientByTemperatureType(CInt(GradOfThor.GetValue), e_TemperatureType.Low))
        ElseIf GradOfThor.GetValue = 5 And CompositeCustom Then
            ' Blends the low and high coefficients by degrees on each side of 30 C. For example,
            ' install at 20 and a maximum of 50 give (low × 10 + high × 20)/30.
            AvgTherExp = (LowCompositeTherExp * (30 - InstAmbTemp.GetC) + HighCompositeTherExp * (MaxOperTemp.GetC - 30)) _
                / (MaxOperTemp.GetC - InstAmbTemp.GetC)
        Else
            AvgTherExp = (GetThermalCoefficientByTemperatureType(CInt(GradOfThor.GetValue), e_TemperatureType.Low) * (30 - InstAmbTemp.GetC) _
                + GetThermalCoefficientByTemperatureType(CInt(GradOfThor.GetValue), e_TemperatureType.High) * (MaxOperTemp.GetC - 30)) _
                / (MaxOperTemp.GetC - InstAmbTemp.GetC)
        End If

        Return AvgTherExp

    End Function

    '  Diametral thermal expansion for non grooved bearings
    Private Function Calc02cTherExpNonGrooved() As Single
        ' Any runtime error jumps to L0, and the function returns its default of 0.
        On Error GoTo L0

        ' Relative growth = average coefficient × temperature rise.
        Dim ExpFactor As Single = AverageTherExpCo() * (MaxOperTemp.GetC - InstAmbTemp.GetC)

        If TypeOfInst.GetValue = 3 Then
            Return MaxShaftDia.Geti - Math.Sqrt((MaxHousDia.Geti - 2 * BondAgentThick.Geti) ^ 2 _
                - ((MaxHousDia.Geti - 2 * BondAgentThick.Geti) ^ 2 - MaxShaftDia.Geti ^ 2) * (1 + ExpFactor) ^ 1.5)
        End If

        ' d − √(H² − (H² − d²)(1+e)^1.5). With e = 0 this gives d − d = 0, and any growth makes
        ' the root smaller than d, so the result is positive.
        Return MaxShaftDia.Geti - Math.Sqrt(MaxHousDia.Geti ^ 2 _
            - (MaxHousDia.Geti ^ 2 - MaxShaftDia.Geti ^ 2) * (1 + ExpFactor) ^ 1.5)

L0:
    End Function
End Class
