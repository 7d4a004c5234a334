''' <summary>
''' Holds program-wide constants and shared state: input field indexes 1 to 28, output field indexes
''' 1 to 55, pressure and PV constants, and mutable globals for bearing data, output strings and
''' dimension objects. As a standard module, its members are shared and usable without
''' qualification. Fields created with New are built once, before the module is first used, and
''' every caller then sees the same objects. FormatDecimals turns a number into a string with a
''' fixed number of decimals. SetWindowPos with HWND_TOPMOST is the Win32 route for keeping a window
''' on top.
''' </summary>
Public Module modPublic
#Region "Variables"
#Region "System Constants"
    ''' <summary>
    ''' When passed as hWndInsertAfter to SetWindowPos, -1 is the Win32 value that places a window
    ''' above all non-topmost windows and keeps it there.
    ''' </summary>
    Public Const HWND_TOPMOST As Int32 = -1
#End Region

#Region "Field Constants"
    ''' <summary>
    ''' Input field indexes run from 1 to 28 with no gaps, and the number in each name equals its
    ''' value, so a new field should take the next free number.
    ''' </summary>
    Public Const in1DimScale As Integer = 1
    Public Const in2TypeOfService As Integer = 2
    Public Const in3GradeOfElreria As Integer = 3
    Public Const in4TypeOfLubrication As Integer = 4
    Public Const in5TypeOfInstallation As Integer = 5
    Public Const in6GroovedBearingStyle As Integer = 6
    Public Const in7BondingAgent As Integer = 7
    Public Const in8BondingAgentThickness As Integer = 8
    Public Const in9MaxShaftDia As Integer = 9
    Public Const in10MaxHousDia As Integer = 10
    Public Const in11MinHousDia As Integer = 11
    Public Const in12HousLen As Integer = 12
    Public Const in13MaxOperTemp As Integer = 13
    Public Const in14MinOperTemp As Integer = 14
    Public Const in15MachShopAmbTemp As Integer = 15
    Public Const in16DryStartTime As Integer = 16
    Public Const in17BearRPM As Integer = 17
    Public Const in18BearLoad As Integer = 18
    Public Const in19TypeOfSTAXL As Integer = 19
    Public Const in20NoOfKeep As Integer = 20
    Public Const in21WidthOfKeep As Integer = 21
    Public Const in22GM2401Standard As Integer = 22
    Public Const in23GM2401CustomThickness As Integer = 23
    Public Const in24RudderBearingValue As Integer = 24
    Public Const in25TempChartRangeStartValue As Integer = 25
    Public Const in26OptionTempAuto As Integer = 26
    Public Const in27TemperatureChartType As Integer = 27
    Public Const in28GradeOfElreriaMaterialID As Integer = 28

    ''' <summary>
    ''' These are writable globals shared by every module, so unlike the constants above they hold
    ''' whatever the last writer set, starting at 0 and False.
    ''' </summary>
    Public TempChartRangeStartValue As Integer
    Public OptionTempAuto As Boolean
#End Region

#Region "Pressure Constants"
    Public Const SternTubeBrgPress As Single = 0.55
    Public Const RudderSXLBrgPress As Single = 10.0#
    Public Const RudderXLBrgPress As Single = 5.5
    Public Const ThorPlasRudderPress As Single = 5.0#
    Public Const PumpBrgPress As Single = 0.07
    Public Const VerticalTurbinePress As Single = 0.5
    Public Const CompositeBrgPress As Single = 0.55
    Public Const FullRotationPress As Single = 0.5

    ''' <summary>
    ''' These are three ascending thresholds: 2, 10 and 31. The # suffix marks a Double literal,
    ''' which converts to Single exactly for these whole numbers.
    ''' </summary>
    Public Const ThorPlasBrgPressLow As Single = 2
    Public Const ThorPlasBrgPressMiddle As Single = 10.0#
    Public Const ThorPlasBrgPressHigh As Single = 31.0#
#End Region

    Public Const tplBoreCloseFactorConstant As Single = 1.1

    Public Const ThorPlasPVDry As Single = 7.35
    Public Const ThorPlasPVoil As Single = 30
    Public Const ThorPlasPVGrease As Single = 10
    Public Const ThorPlasPVWater As Single = 147

#Region "Field Constants for Output and Results"
    Public intTypeOfStaxl As Integer
#End Region

#Region "Output Field Constants"
    ''' <summary>
    ''' Output indexes run from 1 to 55 with no gaps and are numbered in their names, like the input
    ''' set.
    ''' </summary>
    Public Const out1MachBearID As Integer = 1
    Public Const out2MachBearIDTol As Integer = 2
    Public Const out3BearOD As Integer = 3
    Public Const out4BearODTol As Integer = 4
    Public Const out5MinInstDiaClear As Integer = 5
    Public Const out6CalcMachBearLen As Integer = 6
    Public Const out7MachLenBearTol As Integer = 7
    Public Const out8BearWallthick As Integer = 8
    Public Const out9BearWallThickTol As Integer = 9
    Public Const out10AmtOfInter As Integer = 10
    Public Const out11BorClosFact As Integer = 11
    Public Const out12BoreClosAmt As Integer = 12
    Public Const out13NoOfGroov As Integer = 13
    Public Const out14tplGrooveDepth As Integer = 14
    Public Const out15tplGrooveRadius As Integer = 15
    Public Const out16tplRadiusEdgeGroove As Integer = 16
    Public Const out17WidthOfGroov As Integer = 17
    Public Const out18DepthOfGroov As Integer = 18
    Public Const out19MachBearID2 As Integer = 19
    Public Const out20BearOD2 As Integer = 20
    Public Const out21CalcMachBearLen2 As Integer = 21
    Public Const out22BearWallthick2 As Integer = 22
    Public Const out23DiametricRunningClearance As Integer = 23
    Public Const out24DiametricThermalExpansion As Integer = 24
    Public Const out25DiametricAbsorptionAllowance As Integer = 25
    Public Const out26AxialThermalExpansion As Integer = 26
    Public Const out27AxialAbsorptionAllowance As Integer = 27
    Public Const out28PressFitForce As Integer = 28
    Public Const out29OutsideDiameterAfterDryIce As Integer = 29
    Public Const out30OutsideDiameterAfterNitrogen As Integer = 30
    Public Const out31IsWallOk As Integer = 31
    Public Const out32PressureOnBearing As Integer = 32
    Public Const out33PeripheralVelocity As Integer = 33
    Public Const out34TypeOfSTAXL As Integer = 34
    Public Const out35NoOfSTAXL As Integer = 35
    Public Const out36MoldedThicknesOfStaves As Integer = 36
    Public Const out37OutsideCordLengthOfStaves As Integer = 37
    Public Const out38CircInter As Integer = 38
    Public Const out39ResultsNotes As Integer = 39
    Public Const out40NameOfDovetailStave As Integer = 40
    Public Const out41DovetailStaveSeriesNumber As Integer = 41
    Public Const out42NumberOfStavesRequired As Integer = 42
    Public Const out43WidthAcrossFlats As Integer = 43
    Public Const out44InsideDiameterOfCarrier As Integer = 44
    Public Const out45WidthOfSlotInCarrier As Integer = 45
    Public Const out46RecommendedQuantityOfAdhesive As Integer = 46
    Public Const out47PressureOnBearingPSI As Integer = 47
    Public Const out48PeripheralVelocityFTpMin As Integer = 48
    Public Const out49tplGrooveDepthIn As Integer = 49
    Public Const out50tplGrooveRadiusIn As Integer = 50
    Public Const out51tplRadiusEdgeGrooveIn As Integer = 51
    Public Const out52WidthOfGroovIn As Integer = 52
    Public Const out53DepthOfGroovIn As Integer = 53
    Public Const out54DepthOfGroovTol As Integer = 54
    Public Const out55GM2401Thickness2 As Integer = 55
#End Region

    Friend dblThorplasMaxOD As Double

    Public isDebug As Boolean
    Public ResultsNotes As String

    ''' <summary>
    ''' One shared instance, created when the module initializes; every module reads and writes this
    ''' same object.
    ''' </summary>
    Public BearingData As New clsElreria
    ''' <summary>
    ''' An upper bound of 55 gives 56 slots, 0 to 55, so each output constant from 1 to 55 is a
    ''' valid index here, while no constant names slot 0.
    ''' </summary>
    Public strOutputValues(55) As String
    ''' <summary>
    ''' Each New runs once at module initialization, so all code shares these nine instances, and a
    ''' value written by one step stays until another step overwrites it.
    ''' </summary>
    Public tmpcMachinedBearingID As New clsDimension
    Public tmpcMachinedBearingOD As New clsDimension
    Public tmpcMachinedBearingLength As New clsDimension
    Public tmpcMachinedBearingIDPrint As New clsDimension
    Public tmpcMachinedBearingODPrint As New clsDimension
    Public tmpcMachinedBearingLengthPrint As New clsDimension
    Public tmpcMachinedBearingWall As New clsDimension
    Public tmpcMachinedBearingWallPrint As New clsDimension
    Public tmpcInstallClearPrint As New clsDimension
    Public isMetric As Boolean
    Public intTemperatureChartType As Integer
#End Region

    ''' <summary>
    ''' The value rounded and padded to nDecimals places, without a point when there are none: 12.5
    ''' with 2 gives "12.50", with 0 gives "12".
    ''' </summary>
    Friend Function FormatDecimals(ByVal dblValue As Double, ByVal nDecimals As Integer) As String
        ' Math.Round rounds midpoints to even, so 2.5 with 0 decimals gives "2" and 3.5 gives "4",
        ' and it throws when nDecimals is outside 0 to 15. With 0 decimals the pattern "0." leaves
        ' a trailing point, which TrimEnd removes.
        Return Format(Math.Round(dblValue, nDecimals), "0." & New String("0"c, nDecimals)).TrimEnd("."c)
    End Function

#Region "Declarations"
    ''' <summary>
    ''' Win32 call that sets a window's position and z-order; its Integer result is nonzero when the
    ''' call succeeds.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
#End Region

    '    Question: What does this module contain?
    '    Answer: This module declares the Global variables, constants and procedures
    '            used throughout the application.

End Module
