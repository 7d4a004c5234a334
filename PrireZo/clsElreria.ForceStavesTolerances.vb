' Derives bearing sizing figures and tolerance text from the class's input fields, storing each
' result in shared members rather than returning it, except MiniWall, which returns its value.
' Every calculation branches on the integer selectors GradOfThor, TypeOfInst, TypeOfServ and
' StylOfGroov, and most tier tables are read top-down so the first threshold that matches wins.
' Calc09 sets MachBearInDia, which Calc13 reads for installation types 4 to 6, so Calc09 must run
' before Calc13. Calc13 applies its blocks in a fixed order, and later blocks overwrite earlier
' ones, so grade 7 settings take precedence.
Partial Public Class clsElreria

    ''' <summary>
    ''' Builds the minimum wall thickness in stages: a piecewise formula chosen by groove style and
    ''' grade, a grade 7 replacement, a 0.02 allowance, and finally a stave-liner replacement. The
    ''' value is returned through Geti.
    ''' </summary>
    Public Function MiniWall() As Single

        Dim MinWallThick As New clsDimension
        Dim TempMaxShaftDia As Single = 0

        MinWallThick.Clear()

        ' For grade 5 with CompositeCustom, the diameter used for the tiers is widened by twice
        ' GM2401ThickNess, so 4.0 with 0.1 becomes 4.2.
        If GradOfThor.GetValue = 5 And CompositeCustom Then
            TempMaxShaftDia = MaxShaftDia.Geti + 2 * GM2401ThickNess.Geti
        Else
            TempMaxShaftDia = MaxShaftDia.Geti
        End If

        ' Grooved styles (above 1) get the thicker formulas only outside grade 5. Grade 5 always
        ' takes the next branch, whatever the groove style.
        If StylOfGroov.GetValue > 1 And Not (GradOfThor.GetValue = 5) Then
            ' Tiers are tested top-down and the first met threshold wins. For example, 10 gives
            ' 0.0512*10+0.32 = 0.832 before the allowance added below.
            Select Case TempMaxShaftDia
                Case Is >= 16.5
                    MinWallThick.Seti(((0.042 * TempMaxShaftDia) + 0.47))
                Case Is >= 10
                    MinWallThick.Seti((0.0512 * TempMaxShaftDia + 0.32))
                Case Is >= 5.5
                    MinWallThick.Seti((0.0675 * TempMaxShaftDia + 0.14))
                Case Is >= 3
                    MinWallThick.Seti(0.125 * (TempMaxShaftDia - 1))
                Case Else
                    MinWallThick.Seti(0.25)
            End Select
        ElseIf GradOfThor.GetValue = 5 Then
            Select Case TempMaxShaftDia
                Case Is >= 16.5
                    ' Composite adds GM2401ThickNess to the base formula. Otherwise the base is
                    ' scaled by a per-tier factor, so diameter 3 without composite gives
                    ' 2.4375*(0.0625*2) = 0.3047.
                    MinWallThick.Seti(IIf(CompositeCustom, 0.0426 * TempMaxShaftDia + 0.17 + GM2401ThickNess.Geti, 2.2982 * (0.0426 * TempMaxShaftDia + 0.17)))
                Case Is >= 9
                    MinWallThick.Seti(IIf(CompositeCustom, 0.0491 * TempMaxShaftDia + 0.065 + GM2401ThickNess.Geti, 2.3437 * (0.0491 * TempMaxShaftDia + 0.065)))
                Case Is >= 3
                    MinWallThick.Seti(IIf(CompositeCustom, 0.0625 * (TempMaxShaftDia - 1) + GM2401ThickNess.Geti, 2.4375 * (0.0625 * (TempMaxShaftDia - 1))))
                Case Else
                    MinWallThick.Seti(IIf(CompositeCustom, 0.125 + GM2401ThickNess.Geti, 0.3125))
            End Select
        Else
            Select Case TempMaxShaftDia
                Case Is >= 16.5
                    ' This branch covers ungrooved styles outside grade 5. Below 3 it uses a fixed
                    ' floor of 0.125.
                    MinWallThick.Seti(0.0426 * TempMaxShaftDia + 0.17)
                Case Is >= 9
                    MinWallThick.Seti(0.0491 * TempMaxShaftDia + 0.065)
                Case Is >= 3
                    MinWallThick.Seti(0.0625 * (TempMaxShaftDia - 1))
                Case Else
                    MinWallThick.Seti(0.125)
            End Select
        End If

        If GradOfThor.GetValue = 7 Then
            ' Grade 7 discards the formula result. ThorPlasParameter runs first so that
            ' NewThorPlas holds current values, and the result is floored at 2.5 through SetM,
            ' plus the groove radius for grooved styles.
            ThorPlasParameter()
            If StylOfGroov.GetValue = 1 Then
                MinWallThick.SetM(NewThorPlas.tplMinWallThickness.GetM)
                If MinWallThick.GetM < 2.5 Then
                    MinWallThick.SetM(2.5)
                End If
            Else
                MinWallThick.SetM(NewThorPlas.tplMinWallThickness.GetM + NewThorPlas.tplGrooveRadius.GetM)
                If MinWallThick.GetM < 2.5 + NewThorPlas.tplGrooveRadius.GetM Then
                    MinWallThick.SetM(2.5 + NewThorPlas.tplGrooveRadius.GetM)
                End If
            End If
        End If

        ' Grade 5 results are used unchanged. Every other grade, grade 7 included, gets 0.02
        ' added, so 0.832 becomes 0.852.
        If GradOfThor.GetValue <> 5 Then
            MinWallThick.Seti(MinWallThick.Geti + 0.02)
        End If

        '   Stave Liner Check 
        If TypeOfInst.GetValue = 4 Then
            ' This overwrites everything computed above with 1.2 times the StaxlWidth for the
            ' selected stave type, including the 0.02 allowance.
            MinWallThick.SetM(1.2 * StaxlWidth(TypeOfStaxl.GetValue, 1))
        End If

        MiniWall = MinWallThick.Geti

    End Function

    ''' <summary>
    ''' Press-fit force is set only for installation type 2. Other types leave it cleared.
    ''' </summary>
    Private Sub Calc08()


        PressFitForc.Clear()
        If TypeOfInst.GetValue = 2 Then
            ' Example: length 2, interference 0.005, housing 4 and shaft 3 give
            ' 2*0.005*0.5*120000/4 = 150. The halving below would make it 75.
            PressFitForc.SetP(CalcMachBearLen.Geti * AmtOfInter.Geti * ((MaxHousDia.Geti - MaxShaftDia.Geti) / 2) * 120000 / MaxHousDia.Geti)
            ' Pressfit force halved
            If GradOfThor.GetValue = 5 And Not CompositeCustom Then
                ' Halving applies to grade 5 only when CompositeCustom is off.
                PressFitForc.SetP(PressFitForc.GetP / 2)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the stave count, circumferential interference and machined bore. MachBearInDia set here
    ''' is later read by Calc13.
    ''' </summary>
    Private Sub Calc09()

        ' Calc01a1 supplies the interference added to the housing diameter for the stave
        ' circumference and the circumferential interference.
        Dim InterAmt As Object = Calc01a1()

        ' Outputs are reset first, so installation types other than 4, 5 and 6 leave them at zero
        ' or cleared.
        NoStavFullCirc.SetValue(0)
        MachBearInDia.Clear()
        CircInter.Clear()
        If TypeOfInst.GetValue = 4 Then
            ' A keeper count above zero also avoids dividing by it. Example: circumference 31.714,
            ' keeper width 1, two keepers and chord 2 give (15.857-0.5)/2 = 7.68, rounded up to 8,
            ' so 16 staves.
            If NoOfKeep.GetValue > 0 Then
                '  since there are a keeper plate at the sid, deduct these from housing ID
                ' NoOfKeep will not be the same as number of stave.
                'then VBA rounds up to next largest integer
                NoStavFullCirc.SetValue(NoOfKeep.GetValue * Int(((MaxHousDia.Geti + InterAmt) * 3.14 / NoOfKeep.GetValue - (WidthOfKeep.Geti / NoOfKeep.GetValue)) / ChordWidth(TypeOfStaxl.GetValue) + 0.99))
            Else
                ' Int(x + 0.99) rounds up unless the fraction is under 0.01. For example, 12.3
                ' gives 13, while 12.005 stays 12.
                NoStavFullCirc.SetValue(Int((MaxHousDia.Geti + InterAmt) * 3.14 / ChordWidth(TypeOfStaxl.GetValue) + 0.99))
            End If
            ' These lists are indexed by the same TypeOfStaxl value as ChordWidth and StaxlWidth,
            ' so that value must be a valid index into each.
            StaxlCordLen.SetM(StaxlCordLenlist(TypeOfStaxl.GetValue))
            StaxlMoldedThick.SetM(StaxlMoldedThickList(TypeOfStaxl.GetValue))
            StaxlLen.SetM(1000) ' standard length 1000mm
            StaxlStaveName = TypeOfStaxlList(TypeOfStaxl.GetValue)
            ' Circumferencial Interference
            CircInter.Seti(3.14 * InterAmt)
            'bore machine
            MachBearInDia.Seti(BearInDia.Geti - BoreClosAmt.Geti)
        ElseIf TypeOfInst.GetValue = 5 Or TypeOfInst.GetValue = 6 Then
            ' Types 5 and 6 only get the machined bore. Stave count and circumferential
            ' interference stay cleared.
            MachBearInDia.Seti(BearInDia.Geti - BoreClosAmt.Geti)
        End If

    End Sub

    Private Sub calc10()

        ' A non-positive load gives zero pressure. Otherwise the load is divided by shaft diameter
        ' times housing length, so 1000 over 2*5 gives 100.
        If BearLoad.GetP > 0 Then
            PressOnBear.SetP(BearLoad.GetP / (MaxShaftDia.Geti * HousLen.Geti))
        Else
            PressOnBear.SetP(0)
        End If
    End Sub

    Private Sub Calc11()

        ' Zero or negative speed gives zero. For example, diameter 4 at 100 rpm gives 0.262*4*100
        ' = 104.8.
        If BearRpm.GetValue > 0 Then
            PeriVel.Seti(0.262 * MaxShaftDia.Geti * BearRpm.GetValue)
        Else
            PeriVel.Seti(0)
        End If
    End Sub

    Private Sub Calc12()

        ' Both values are cleared and then set only for installation type 1. Grades outside 1 to 7
        ' also leave them cleared.
        DryIce.Clear()
        Nitrogen.Clear()
        If TypeOfInst.GetValue = 1 Then
            Select Case GradOfThor.GetValue
                Case 1, 2
                    ' Each value is the bearing OD reduced by a fixed percentage per grade group.
                    ' For example, OD 10 at 0.91224% gives 9.908776.
                    DryIce.Seti(BearOutDia.Geti - BearOutDia.Geti * 0.91224 / 100)
                    Nitrogen.Seti(BearOutDia.Geti - BearOutDia.Geti * 2.02622 / 100)
                Case 3, 4, 5, 6
                    DryIce.Seti(BearOutDia.Geti - BearOutDia.Geti * 0.86772 / 100)
                    Nitrogen.Seti(BearOutDia.Geti - BearOutDia.Geti * 1.91016 / 100)
                Case 7
                    DryIce.Seti(BearOutDia.Geti - BearOutDia.Geti * 0.34776 / 100)
                    Nitrogen.Seti(BearOutDia.Geti - BearOutDia.Geti * 0.81788 / 100)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Fills the paired i and M tolerance strings for length, bore, OD and wall in sequence. The
    ''' service and grade 7 blocks overwrite earlier results, so their order decides the outcome.
    ''' </summary>
    Private Sub Calc13()


        ' Grades outside 1 to 7 leave MachLenBearTol as it was, because it is not reset here.
        Select Case GradOfThor.GetValue
            Case 1, 2, 3, 4, 5
                ' Length tiers use HousLen.GetM, and the first match wins. For example, 600 gives
                ' -0.040 and -1.0.
                Select Case HousLen.GetM
                    Case Is <= 500
                        MachLenBearTol.i = " +0.000, -0.020"
                        MachLenBearTol.M = " +0.00, -0.5"
                    Case Is <= 1000
                        MachLenBearTol.i = " +0.000, -0.040"
                        MachLenBearTol.M = " +0.00, -1.0"
                    Case Is <= 1500
                        MachLenBearTol.i = " +0.000, -0.060"
                        MachLenBearTol.M = " +0.00, -1.50"
                    Case Is > 1500
                        MachLenBearTol.i = " +0.000, -0.080"
                        MachLenBearTol.M = " +0.00, -2.0"
                End Select
            Case 6
                ' Grade 6 uses a 200 cutoff for its first tier and widens every tier when OD is
                ' 330 or more. For example, OD 400 with length 1200 gives -0.12 and -3.0.
                If BearOutDia.GetM < 330 Then
                    Select Case HousLen.GetM
                        Case Is <= 200
                            MachLenBearTol.i = " +0.000, -0.020"
                            MachLenBearTol.M = " +0.00, -0.5"
                        Case Is <= 1000
                            MachLenBearTol.i = " +0.000, -0.040"
                            MachLenBearTol.M = " +0.00, -1.0"
                        Case Is <= 1500
                            MachLenBearTol.i = " +0.000, -0.060"
                            MachLenBearTol.M = " +0.00, -1.50"
                        Case Is > 1500
                            MachLenBearTol.i = " +0.000, -0.08"
                            MachLenBearTol.M = " +0.00, -2.0"
                    End Select
                Else
                    Select Case HousLen.GetM
                        Case Is <= 200
                            MachLenBearTol.i = " +0.000, -0.040"
                            MachLenBearTol.M = " +0.00, -1.0"
                        Case Is <= 1000
                            MachLenBearTol.i = " +0.000, -0.080"
                            MachLenBearTol.M = " +0.00, -2.0"
                        Case Is <= 1500
                            MachLenBearTol.i = " +0.000, -0.12"
                            MachLenBearTol.M = " +0.00, -3.0"
                        Case Is > 1500
                            MachLenBearTol.i = " +0.000, -0.16"
                            MachLenBearTol.M = " +0.00, -4.0"
                    End Select
                End If
            Case 7
                ' Grade 7 has its own shorter tiers, and anything above 250 shares one band.
                Select Case HousLen.GetM
                    Case Is <= 150
                        MachLenBearTol.i = " +0.000, -0.010"
                        MachLenBearTol.M = " +0.00, -0.25"
                    Case Is <= 250
                        MachLenBearTol.i = " +0.000, -0.020"
                        MachLenBearTol.M = " +0.00, -0.5"
                    Case Else
                        MachLenBearTol.i = " +0.000, -0.040"
                        MachLenBearTol.M = " +0.00, -1.0"
                End Select
        End Select

        ' Installation types 4 to 6 tolerance the machined bore from Calc09. All other types
        ' tolerance the raw bore and leave MachBearInDiaTol untouched.
        If TypeOfInst.GetValue = 4 Or TypeOfInst.GetValue = 5 Or TypeOfInst.GetValue = 6 Then
            Select Case MachBearInDia.GetM
                Case Is <= 330
                    MachBearInDiaTol.i = " +0.005, -0.000"
                    MachBearInDiaTol.M = " +0.13, -0.00"
                Case Is <= 533
                    MachBearInDiaTol.i = " +0.007, -0.000"
                    MachBearInDiaTol.M = " +0.18, -0.00"
                Case Else
                    MachBearInDiaTol.i = " +0.010, -0.000"
                    MachBearInDiaTol.M = " +0.25, -0.00"
            End Select
        Else
            Select Case BearInDia.GetM
                Case Is <= 330
                    BearInDiaTol.i = " +0.005, -0.000"
                    BearInDiaTol.M = " +0.13, -0.00"
                Case Is <= 533
                    ' Between 330 and 533, housings of length 200 or less keep the tighter band.
                    If HousLen.GetM <= 200 Then
                        BearInDiaTol.i = " +0.005, -0.000"
                        BearInDiaTol.M = " +0.13, -0.00"
                    Else
                        BearInDiaTol.i = " +0.007, -0.000"
                        BearInDiaTol.M = " +0.18, -0.00"
                    End If
                Case Else
                    BearInDiaTol.i = " +0.010, -0.000"
                    BearInDiaTol.M = " +0.25, -0.00"
            End Select

            ' Service types 5, 6 and 9 on shafts under 5 drop to the smallest band regardless of
            ' diameter. AndAlso skips the shaft test for other services.
            If (TypeOfServ.GetValue = 5 Or TypeOfServ.GetValue = 6 Or TypeOfServ.GetValue = 9) AndAlso MaxShaftDia.Geti < 5 Then
                BearInDiaTol.i = " +0.003, -0.000"
                BearInDiaTol.M = " +0.08, -0.00"
            End If
        End If

        'Tolerance for Thor Plas
        If GradOfThor.GetValue = 7 Then
            ' Grade 7 sets BearInDiaTol even for installation types 4 to 6, where the branch above
            ' did not set it.
            BearInDiaTol.i = " +0.001, -0.001"
            BearInDiaTol.M = " +0.03, -0.03"
        End If

        '  Bearing OD
        Select Case BearOutDia.GetM
            Case Is <= 330
                BearOutDiaTol.i = " +0.005, -0.000"
                BearOutDiaTol.M = " +0.13, -0.00"
            Case Is <= 533
                If HousLen.GetM <= 200 Then
                    BearOutDiaTol.i = " +0.005, -0.000"
                    BearOutDiaTol.M = " +0.13, -0.00"
                Else
                    BearOutDiaTol.i = " +0.007, -0.000"
                    BearOutDiaTol.M = " +0.18, -0.00"
                End If
            Case Else
                BearOutDiaTol.i = " +0.010, -0.000"
                BearOutDiaTol.M = " +0.25, -0.00"
        End Select

        If (TypeOfServ.GetValue = 5 Or TypeOfServ.GetValue = 6 Or TypeOfServ.GetValue = 9) AndAlso MaxShaftDia.Geti < 5 Then
            BearOutDiaTol.i = " +0.003, -0.000"
            BearOutDiaTol.M = " +0.08, -0.00"
        End If

        'Tolerance for Thor Plas
        If GradOfThor.GetValue = 7 Then
            ' This runs after the service override, so grade 7 wins over it. Its bands are
            ' symmetric and depend on OD and housing length.
            Select Case BearOutDia.GetM
                Case Is <= 150
                    If HousLen.GetM <= 100 Then
                        BearOutDiaTol.i = " +0.001, -0.001"
                        BearOutDiaTol.M = " +0.03, -0.03"
                    Else
                        BearOutDiaTol.i = " +0.002, -0.002"
                        BearOutDiaTol.M = " +0.05, -0.05"
                    End If
                Case Is <= 250
                    If HousLen.GetM <= 150 Then
                        BearOutDiaTol.i = " +0.002, -0.002"
                        BearOutDiaTol.M = " +0.05, -0.05"
                    Else
                        BearOutDiaTol.i = " +0.003, -0.003"
                        BearOutDiaTol.M = " +0.07, -0.07"
                    End If
                Case Else
                    BearOutDiaTol.i = " +0.003, -0.003"
                    BearOutDiaTol.M = " +0.07, -0.07"
            End Select
        End If

        ' Wall tolerance widens if either diameter exceeds 380. The service override and then the
        ' grade 7 table can each replace it in turn.
        If BearOutDia.GetM > 380 Or BearInDia.GetM > 380 Then
            BearWallThickTol.i = " +0.000, -0.005"
            BearWallThickTol.M = " +0.00, -0.13"
        Else
            BearWallThickTol.i = " +0.000, -0.003"
            BearWallThickTol.M = " +0.00, -0.08"
        End If

        If (TypeOfServ.GetValue = 5 Or TypeOfServ.GetValue = 6 Or TypeOfServ.GetValue = 9) AndAlso MaxShaftDia.Geti < 5 Then
            BearWallThickTol.i = " +0.000, -0.002"
            BearWallThickTol.M = " +0.00, -0.05"
        End If

        'Tolerance for Thor Plas
        If GradOfThor.GetValue = 7 Then
            Select Case BearOutDia.GetM
                Case Is <= 150
                    If HousLen.GetM <= 100 Then
                        BearWallThickTol.i = " +0.000, -0.001"
                        BearWallThickTol.M = " +0.00, -0.03"
                    Else
                        BearWallThickTol.i = " +0.000, -0.002"
                        BearWallThickTol.M = " +0.00, -0.05"
                    End If
                Case Is <= 250
                    If HousLen.GetM <= 150 Then
                        BearWallThickTol.i = " +0.000, -0.002"
                        BearWallThickTol.M = " +0.00, -0.05"
                    Else
                        BearWallThickTol.i = " +0.000, -0.003"
                        BearWallThickTol.M = " +0.00, -0.07"
                    End If
                Case Else
                    BearWallThickTol.i = " +0.000, -0.003"
                    BearWallThickTol.M = " +0.00, -0.07"
            End Select
        End If


    End Sub

    ''' <summary>
    ''' Sets numeric counterparts to the OD bands, keyed on MinHousDia instead of BearOutDia. It has
    ''' no housing-length or grade 7 cases, but the service override still applies.
    ''' </summary>
    Private Sub calc13a()

        'Used for B02, B20 checks
        Select Case MinHousDia.GetM
            Case Is <= 330
                BearOutDiaTolBCUse.Seti(0.005)
                BearOutDiaTolBCUse.SetM(0.13)
            Case Is <= 533
                BearOutDiaTolBCUse.Seti(0.007)
                BearOutDiaTolBCUse.SetM(0.18)
            ' The three cases together cover every diameter, so both values are always set before
            ' the override check.
            Case Is > 533
                BearOutDiaTolBCUse.Seti(0.01)
                BearOutDiaTolBCUse.SetM(0.25)
        End Select
        If (TypeOfServ.GetValue = 5 Or TypeOfServ.GetValue = 6 Or TypeOfServ.GetValue = 9) AndAlso MaxShaftDia.Geti < 5 Then
            BearOutDiaTolBCUse.Seti(0.003)
            BearOutDiaTolBCUse.SetM(0.08)
        End If
    End Sub

End Class
