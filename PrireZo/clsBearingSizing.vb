Option Strict Off
Option Explicit On

''' <summary>
''' The engine's public face: the program loads the data file, sets the inputs (modPublic's in*
''' numbers, lengths in mm, temperatures in °C, loads in kg), runs the sizing and reads the outputs
''' (modPublic's out* numbers). All of it works on the shared BearingData.
''' </summary>
Public Class clsBearingSizing

    ''' <summary>
    ''' The engine holds no lock, so the key is not checked.
    ''' </summary>
    Public Sub UnlockSizing(ByVal strKey As String)
    End Sub

    Public Sub LoadData(ByVal strDataFile As String)
        LoadDataFile(strDataFile)
    End Sub

    Public Sub SetInputValue(ByVal intField As Integer, ByVal vValue As Object)
        With BearingData
            Select Case intField
                Case in1DimScale : .DimScale = vValue
                Case in2TypeOfService : .TypeOfServ.SetValue(vValue)
                Case in3GradeOfElreria : .GradOfThor.SetValue(vValue)
                Case in4TypeOfLubrication : .TypeOfLube.SetValue(vValue)
                Case in5TypeOfInstallation : .TypeOfInst.SetValue(vValue)
                Case in6GroovedBearingStyle : .StylOfGroov.SetValue(vValue)
                Case in7BondingAgent : .BondAgent.SetValue(vValue)
                Case in8BondingAgentThickness : .BondAgentThick.SetM(vValue)
                Case in9MaxShaftDia : .MaxShaftDia.SetM(vValue)
                Case in10MaxHousDia : .MaxHousDia.SetM(vValue)
                Case in11MinHousDia : .MinHousDia.SetM(vValue)
                Case in12HousLen : .HousLen.SetM(vValue)
                Case in13MaxOperTemp : .MaxOperTemp.SetC(vValue)
                Case in14MinOperTemp : .MinOperTemp.SetC(vValue)
                Case in15MachShopAmbTemp : .MachShopAmbTemp.SetC(vValue)
                Case in16DryStartTime : .DurationDryStart.SetValue(vValue)
                Case in17BearRPM : .BearRpm.SetValue(vValue)
                Case in18BearLoad : .BearLoad.SetK(vValue)
                Case in19TypeOfSTAXL : .TypeOfStaxl.SetValue(vValue)
                Case in20NoOfKeep : .NoOfKeep.SetValue(vValue)
                Case in21WidthOfKeep : .WidthOfKeep.SetM(vValue)
                Case in22GM2401Standard
                    .CompositeStandard = vValue
                    .CompositeCustom = Not .CompositeStandard
                Case in23GM2401CustomThickness : .GM2401ThickNess.SetM(vValue)
                Case in24RudderBearingValue : .RudderBearingValue.SetValue(vValue)
                Case in25TempChartRangeStartValue : TempChartRangeStartValue = vValue
                Case in26OptionTempAuto : OptionTempAuto = vValue
                Case in27TemperatureChartType : intTemperatureChartType = vValue
                Case in28GradeOfElreriaMaterialID : .GradeOfElreriaMaterialID.SetValue(vValue)
            End Select
        End With
    End Sub

    Public Function RunSTAXLMatcher(ByRef HasError As Boolean, ByVal ShowMessages As Boolean, ByRef strErrorMessage As String) As Integer
        Return StaxlMatcher(HasError, ShowMessages, strErrorMessage)
    End Function

    Public Sub Main(ByRef FrmTempChartRange As Object, ByRef dgvIn As System.Windows.Forms.DataGridView, ByRef HasError As Boolean, ByVal ShowMessages As Boolean, ByRef strErrorMessage As String)
        GetResults(FrmTempChartRange, dgvIn, HasError, ShowMessages, strErrorMessage)
    End Sub

    Public Function GetOutValue(ByVal intField As Integer) As String
        If intField = out39ResultsNotes Then Return ResultsNotes
        Return strOutputValues(intField)
    End Function

    ''' <summary>
    ''' The smallest housing that gives the entered shaft the engine's minimum wall, and a maximum
    ''' a third of that bearing's running clearance above it (the widest band the sizing accepts),
    ''' in mm rounded to 0.01 mm. For STAXL the wall is that of the type the matcher takes for the
    ''' housing; for standard dovetail staves both are the table's width across flats.
    ''' </summary>
    Public Sub GetPreferredHousingDiameters(ByRef dblMaxHousDia As Double, ByRef dblMinHousDia As Double)
        Dim intTypeOfStaxl As Integer
        Dim HasError As Boolean
        Dim strMessage As String = ""
        With BearingData
            Do
                intTypeOfStaxl = .TypeOfStaxl.GetValue
                ' MiniWall is a Single in inches: the rounding drops its noise (360.00, not 360.01).
                dblMinHousDia = Math.Ceiling(Math.Round((.MaxShaftDia.GetM + 2 * .MiniWall() * 25.4) * 100, 2)) / 100
                ' After MiniWall, which fills the grade 7 clearance that Calc02a reads.
                .Calc02a()
                dblMaxHousDia = dblMinHousDia + Int(.DiaRunClear.GetM / 3 * 100) / 100
                If .TypeOfInst.GetValue = 4 Then
                    ' The matcher reads the housing from the engine.
                    .MaxHousDia.SetM(dblMaxHousDia)
                    StaxlMatcher(HasError, False, strMessage)
                End If
            Loop Until .TypeOfStaxl.GetValue = intTypeOfStaxl
            If .TypeOfInst.GetValue = 5 AndAlso .MaxShaftDia.Geti >= 6.75 AndAlso .MaxShaftDia.Geti <= 36 Then
                .DovetailDataStandard()
                dblMinHousDia = Math.Round(.DovetailWidthAcrossFlats.GetM, 2)
                dblMaxHousDia = dblMinHousDia
            End If
        End With
    End Sub
End Class
