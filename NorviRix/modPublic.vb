' Holds program-wide constants, shared result and title fields, and small helpers for the main
' form's combo boxes, number formatting and unit detection. The in and out constants give each
' input and result a fixed number. The ID/string function pairs translate bonding agents and STAXL
' types between list text and numbers. The loaders refill combo boxes while trying to keep the
' user's current choice, and GetLinearScale and isMetricTemperature turn unit text into a scale or
' a flag.
Imports System.Math

Module modPublic

    ''ReadINI Values
    Public Const in1DimScale = 1
    ''' <summary>
    ''' Inputs are numbered 1 to 28 without gaps, and each name repeats its number as a prefix, so
    ''' the name and the value must be kept in step if either changes.
    ''' </summary>
    Public Const in2TypeOfService = 2
    Public Const in3GradeOfElreria = 3
    Public Const in4TypeOfLubrication = 4
    Public Const in5TypeOfInstallation = 5
    Public Const in6GroovedBearingStyle = 6
    Public Const in7BondingAgent = 7
    Public Const in8BondingAgentThickness = 8
    Public Const in9MaxShaftDia = 9
    Public Const in10MaxHousDia = 10
    Public Const in11MinHousDia = 11
    Public Const in12HousLen = 12
    Public Const in13MaxOperTemp = 13
    Public Const in14MinOperTemp = 14
    Public Const in15MachShopAmbTemp = 15
    Public Const in16DryStartTime = 16
    Public Const in17BearRPM = 17
    Public Const in18BearLoad = 18
    Public Const in19TypeOfSTAXL = 19
    Public Const in20NoOfKeep = 20
    Public Const in21WidthOfKeep = 21
    Public Const in22GM2401Standard = 22
    Public Const in23GM2401CustomThickness = 23
    Public Const in24RudderBearingValue = 24
    Public Const in25TempChartRangeStartValue = 25
    Public Const in26OptionTempAuto = 26
    Public Const in27TemperatureChartType = 27
    Public Const in28GradeOfElreriaMaterialID = 28

    'Temperature Chart Types
    Public intTemperatureChartType As Integer

    ''' <summary>
    ''' Results are numbered 1 to 55 in the same way as the inputs, with each prefix matching its
    ''' value.
    ''' </summary>
    Public Const out1MachBearID = 1
    Public Const out2MachBearIDTol = 2
    Public Const out3BearOD = 3
    Public Const out4BearODTol = 4
    Public Const out5MinInstDiaClear = 5
    Public Const out6CalcMachBearLen = 6
    Public Const out7MachLenBearTol = 7
    Public Const out8BearWallthick = 8
    Public Const out9BearWallThickTol = 9
    Public Const out10AmtOfInter = 10
    Public Const out11BorClosFact = 11
    Public Const out12BoreClosAmt = 12
    Public Const out13NoOfGroov = 13
    Public Const out14tplGrooveDepth = 14
    Public Const out15tplGrooveRadius = 15
    Public Const out16tplRadiusEdgeGroove = 16
    Public Const out17WidthOfGroov = 17
    Public Const out18DepthOfGroov = 18
    Public Const out19MachBearID2 = 19
    Public Const out20BearOD2 = 20
    Public Const out21CalcMachBearLen2 = 21
    Public Const out22BearWallthick2 = 22
    Public Const out23DiametricRunningClearance = 23
    Public Const out24DiametricThermalExpansion = 24
    Public Const out25DiametricAbsorptionAllowance = 25
    Public Const out26AxialThermalExpansion = 26
    Public Const out27AxialAbsorptionAllowance = 27
    Public Const out28PressFitForce = 28
    Public Const out29OutsideDiameterAfterDryIce = 29
    Public Const out30OutsideDiameterAfterNitrogen = 30
    Public Const out31IsWallOk = 31
    Public Const out32PressureOnBearing = 32
    Public Const out33PeripheralVelocity = 33
    Public Const out34TypeOfSTAXL = 34
    Public Const out35NoOfSTAXL = 35
    Public Const out36MoldedThicknesOfStaves = 36
    Public Const out37OutsideCordLengthOfStaves = 37
    Public Const out38CircInter = 38
    Public Const out39ResultsNotes = 39
    Public Const out40NameOfDovetailStave = 40
    Public Const out41DovetailStaveSeriesNumber = 41
    Public Const out42NumberOfStavesRequired = 42
    Public Const out43WidthAcrossFlats = 43
    Public Const out44InsideDiameterOfCarrier = 44
    Public Const out45WidthOfSlotInCarrier = 45
    Public Const out46RecommendedQuantityOfAdhesive = 46
    Public Const out47PressureOnBearingPSI = 47
    Public Const out48PeripheralVelocityFTpMin = 48
    Public Const out49tplGrooveDepthIn = 49
    Public Const out50tplGrooveRadiusIn = 50
    Public Const out51tplRadiusEdgeGrooveIn = 51
    Public Const out52WidthOfGroovIn = 52
    Public Const out53DepthOfGroovIn = 53
    Public Const out54DepthOfGroovTol = 54
    Public Const out55GM2401Thickness2 = 55

    ''' <summary>
    ''' String fields named after results 1 to 33 only; the trailing As String applies to every name
    ''' in this list, so all 33 are strings.
    ''' </summary>
    Public str1MachBearID, str2MachBearIDTol, str3BearOD, str4BearODTol,
        str5MinInstDiaClear, str6CalcMachBearLen, str7MachLenBearTol,
        str8BearWallthick, str9BearWallThickTol, str10AmtOfInter,
        str11BorClosFact, str12BoreClosAmt,
        str13NoOfGroov, str14tplGrooveDepth, str15tplGrooveRadius,
        str16tplRadiusEdgeGroove, str17WidthOfGroov, str18DepthOfGroov,
        str19MachBearID2, str20BearOD2, str21CalcMachBearLen2, str22BearWallthick2,
        str23DiametricRunningClearance, str24DiametricThermalExpansion,
        str25DiametricAbsorptionAllowance, str26AxialThermalExpansion,
        str27AxialAbsorptionAllowance, str28PressFitForce,
        str29OutsideDiameterAfterDryIce, str30OutsideDiameterAfterNitrogen,
        str31IsWallOk, str32PressureOnBearing, str33PeripheralVelocity As String

    ''' <summary>
    ''' Title block text fields, numbered 1 to 8 like the input and result constants.
    ''' </summary>
    Public tbi1ElreriaDistributor As String
    Public tbi2Customer As String
    Public tbi3ProjectReference As String
    Public tbi4CalculatedBy As String
    Public tbi5CheckedBy As String
    Public tbi6Comments As String
    Public tbi7DrawingNumber As String
    Public tbi8MRPNumber As String
    Public dblThorplasMaxOD As Double
    ''' <summary>
    ''' Three fixed texts for the order of machining and bonding; they differ in whether OD and ID
    ''' are finished before bonding and whether machining and bonding share a temperature.
    ''' </summary>
    Public Const OrderOFMBSelectorLabelOne = "Finish OD before bonding, MUST finish ID after bonding, machining OD and bonding at SAME temperature."
    Public Const OrderOFMBSelectorLabelTwo = "Finish OD before bonding, MUST finish ID after bonding, machining OD and bonding at DIFFERENT temperature."
    Public Const OrderOFMBSelectorLabelThree = "Fully finish OD and ID before bonding, machining and bonding at DIFFERENT temperature."
    ''' <summary>
    ''' Sets the combo text only when strValueIn equals one of its items, so an unknown value leaves
    ''' the current text unchanged, while an empty combo is always cleared. The loop does not stop
    ''' at a match, which makes no difference because a later equal item sets the same text.
    ''' </summary>
    Friend Sub SetComboValue(ByRef cboIn As ComboBox, ByVal strValueIn As String)
        If cboIn.Items.Count > 0 Then
            For intIndex As Integer = 0 To cboIn.Items.Count - 1
                If cboIn.Items(intIndex) = strValueIn Then
                    cboIn.Text = strValueIn
                End If
            Next intIndex
        Else
            cboIn.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns MyData rounded to nDecimals and padded with trailing zeros, after turning a decimal
    ''' comma into a point. Val reads only the leading number, so non-numeric text becomes 0, and
    ''' Math.Round rounds halves to even. Example: "3,5" with 2 decimals becomes 3.5; Str gives "
    ''' 3.5", which is trimmed to "3.5"; with one digit after the point, one "0" is added, giving
    ''' "3.50".
    ''' </summary>
    Friend Function UserFormatNumber(ByVal MyData As String, ByVal nDecimals As Integer) As String
        '   Format: (Number, NumDigitsAfterDecimal)

        Dim intX As Integer
        Dim intDecimal As Integer

        Dim intComma As Integer
        intComma = InStr(1, MyData, ",", vbTextCompare)

        ' Only the first comma is replaced, so "1,234,5" becomes "1.234,5" and Val stops at the
        ' second comma, giving 1.234.
        If intComma <> 0 Then
            Dim strLeft As String
            Dim strRight As String
            strLeft = Mid(MyData, 1, intComma - 1)
            strRight = Mid(MyData, intComma + 1)
            MyData = strLeft & "." & strRight
        End If


        ' Str adds a leading space to positive numbers and drops the zero before the point, so
        ' 0.25 rounded to 1 decimal (0.2, halves to even) comes back as " .2", and Trim leaves
        ' ".2".
        MyData = Trim(Str(System.Math.Round(Val(MyData), nDecimals)))
        intDecimal = InStr(1, MyData, ".", vbTextCompare)
        ' intX counts the digits after the point; when there is no point it is reset below.
        intX = Len(MyData) - intDecimal
        ' A whole number gets a bare point when decimals are wanted: 7 with 3 decimals becomes
        ' "7." and then "7.000", while with 0 decimals it stays "7".
        If intDecimal = 0 Then
            ' Do we have anything?
            If Len(MyData) = 0 Then
                ' Nope, so pretend we have a 0 to work with
                MyData = "0."
            Else
                ' We have a number, but no decimal part, so just assume
                ' nDecimals Decimal place and use a zero decimal part.
                If nDecimals <> 0 Then
                    MyData = MyData & "."
                End If
                intX = 0
            End If
        End If

        ' Padding covers only results with 0, 1 or 2 digits after the point and nDecimals from 1
        ' to 3; other combinations pass through unpadded.
        Select Case intX
            Case 2
                If nDecimals = 3 Then MyData = MyData & "0"
            Case 1
                Select Case nDecimals
                    Case 2
                        MyData = MyData & "0"
                    Case 3
                        MyData = MyData & "00"
                End Select
            Case 0
                Select Case nDecimals
                    Case 1
                        MyData = MyData & "0"
                    Case 2
                        MyData = MyData & "00"
                    Case 3
                        MyData = MyData & "000"
                End Select
        End Select
        ' A point in first place means Str dropped the leading zero, so ".2" becomes "0.2".
        If intDecimal = 1 Then
            MyData = "0" & MyData
        End If
        UserFormatNumber = MyData

    End Function
    ''' <summary>
    ''' Maps the bonding agent text to 1 to 3, in the order LoadBondingAgent lists them; any other
    ''' text gives 0, and GetBondingAgentString is the exact inverse.
    ''' </summary>
    Friend Function GetBondingAgentID(ByVal strBondingAgent As String) As Integer
        GetBondingAgentID = 0
        Select Case strBondingAgent
            Case "TG-75"
                GetBondingAgentID = 1
            Case "Chocking Compound"
                GetBondingAgentID = 2
            Case "Other"
                GetBondingAgentID = 3
        End Select
    End Function
    Friend Function GetBondingAgentString(ByVal intBondingAgent As Integer) As String
        GetBondingAgentString = ""
        Select Case intBondingAgent
            Case 1
                GetBondingAgentString = "TG-75"
            Case 2
                GetBondingAgentString = "Chocking Compound"
            Case 3
                GetBondingAgentString = "Other"
        End Select
    End Function
    ''' <summary>
    ''' Any text without "Metric", in any case, counts as imperial and returns 25.4, the
    ''' inch-to-millimetre factor, so blank or unexpected unit text is treated as imperial.
    ''' </summary>
    Friend Function GetLinearScale(ByVal strLinearUnits As String) As Double
        ' Check the Scale.
        If InStr(strLinearUnits, "Metric", vbTextCompare) = 0 Then
            'Imperial
            GetLinearScale = 25.4  'Inches
        Else
            'Metric
            GetLinearScale = 1
        End If
    End Function
    ''' <summary>
    ''' Only text containing "Celsius", in any case, counts as metric; anything else, including a
    ''' blank selection, gives False.
    ''' </summary>
    Friend Function isMetricTemperature(ByVal strTempUnits As String) As Boolean
        If InStr(strTempUnits, "Celsius", vbTextCompare) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the bonding agent list: service 1 together with grade 6 allows only TG-75, and
    ''' every other pair gets all three agents. The earlier text is put back, and a blank box falls
    ''' back to the first item, with any error from an empty list swallowed.
    ''' </summary>
    Friend Sub LoadBondingAgent(ByRef frmCalc As frmMain, ByVal SelectedTypeOfService As Integer, ByVal SelectedGradeOfElreria As Integer)
        Dim strTempBondingAgent As String
        strTempBondingAgent = frmMain.cboBondingAgent.Text
        frmMain.cboBondingAgent.Items.Clear()
        'Populate Bonding Agent options
        If SelectedTypeOfService = 1 And SelectedGradeOfElreria = 6 Then
            frmMain.cboBondingAgent.Items.Add("TG-75")
        Else
            frmMain.cboBondingAgent.Items.Add("TG-75")
            frmMain.cboBondingAgent.Items.Add("Chocking Compound")
            frmMain.cboBondingAgent.Items.Add("Other")
        End If
        frmMain.cboBondingAgent.Text = strTempBondingAgent
        On Error Resume Next
        If frmMain.cboBondingAgent.Text = "" Then frmMain.cboBondingAgent.Text = frmMain.cboBondingAgent.Items(0)
    End Sub
    ''' <summary>
    ''' Fills the twelve STAXL types in the same order that GetTypeOfSTAXLID numbers them, so list
    ''' position plus one equals the ID; for example, "C42" at position 4 is ID 5.
    ''' </summary>
    Friend Sub LoadTypeOfSTAXL(ByRef frmCalc As frmMain)

        frmCalc.cboTypeOfStaxl.Items.Clear()
        frmCalc.cboTypeOfStaxl.Items.Add("A42")
        frmCalc.cboTypeOfStaxl.Items.Add("A35")
        frmCalc.cboTypeOfStaxl.Items.Add("B42")
        frmCalc.cboTypeOfStaxl.Items.Add("B35")
        frmCalc.cboTypeOfStaxl.Items.Add("C42")
        frmCalc.cboTypeOfStaxl.Items.Add("C35")
        frmCalc.cboTypeOfStaxl.Items.Add("D42")
        frmCalc.cboTypeOfStaxl.Items.Add("D35")
        frmCalc.cboTypeOfStaxl.Items.Add("E")
        frmCalc.cboTypeOfStaxl.Items.Add("F")
        frmCalc.cboTypeOfStaxl.Items.Add("G")
        frmCalc.cboTypeOfStaxl.Items.Add("H")
    End Sub
    ''' <summary>
    ''' Unlisted text gives 0; keep this table and GetTypeOfSTAXLString in step with the list order
    ''' above.
    ''' </summary>
    Friend Function GetTypeOfSTAXLID(ByVal strTypeOfSTAXL As String) As Integer
        GetTypeOfSTAXLID = 0
        Select Case strTypeOfSTAXL
            Case "A42"
                GetTypeOfSTAXLID = 1
            Case "A35"
                GetTypeOfSTAXLID = 2
            Case "B42"
                GetTypeOfSTAXLID = 3
            Case "B35"
                GetTypeOfSTAXLID = 4
            Case "C42"
                GetTypeOfSTAXLID = 5
            Case "C35"
                GetTypeOfSTAXLID = 6
            Case "D42"
                GetTypeOfSTAXLID = 7
            Case "D35"
                GetTypeOfSTAXLID = 8
            Case "E"
                GetTypeOfSTAXLID = 9
            Case "F"
                GetTypeOfSTAXLID = 10
            Case "G"
                GetTypeOfSTAXLID = 11
            Case "H"
                GetTypeOfSTAXLID = 12
        End Select
    End Function
    ''' <summary>
    ''' Numbers outside 1 to 12 give an empty string.
    ''' </summary>
    Friend Function GetTypeOfSTAXLString(ByVal intTypeOfSTAXL As Integer) As String
        GetTypeOfSTAXLString = ""
        Select Case intTypeOfSTAXL
            Case 1
                GetTypeOfSTAXLString = "A42"
            Case 2
                GetTypeOfSTAXLString = "A35"
            Case 3
                GetTypeOfSTAXLString = "B42"
            Case 4
                GetTypeOfSTAXLString = "B35"
            Case 5
                GetTypeOfSTAXLString = "C42"
            Case 6
                GetTypeOfSTAXLString = "C35"
            Case 7
                GetTypeOfSTAXLString = "D42"
            Case 8
                GetTypeOfSTAXLString = "D35"
            Case 9
                GetTypeOfSTAXLString = "E"
            Case 10
                GetTypeOfSTAXLString = "F"
            Case 11
                GetTypeOfSTAXLString = "G"
            Case 12
                GetTypeOfSTAXLString = "H"

        End Select
    End Function
End Module
