' Holds the bearing calculator's inputs, results and lookup tables as public fields, most of them
' unit-aware value objects. Its constructor sets their captions, decimal settings and defaults,
' and fills the 1-based tables. Integer selectors such as TypeOfLube, GradOfThor and
' DovetailSizeNoOfStave pick entries from those tables by index. DovetailDataCustom reworks the
' dovetail stave results from DovetailDataStandard to fit the entered housing diameter. It must
' run after that call, and it writes shared class members such as DovetailStaveName and the
' Dovetail* fields.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Partial Public Class clsElreria
    '    Elreria Property Classes
    Public MaxHousDia As New clsDimension       'Property for maximum housing diameter in inches
    Public MinHousDia As New clsDimension       'Property for minimum housing diameter in inches
    Public MaxShaftDia As New clsDimension      'Property for maximum shafting diameter in inches
    Public HousLen As New clsDimension          'Property for housing length in inches
    Public MinOperTemp As New clsTemperature    'Minimum operating temperature
    Public MachShopAmbTemp As New clsTemperature 'Machining shop ambient temperature
    Public MaxOperTemp As New clsTemperature    'Maximum operating temperature

    Public MinDesignTemp As New clsTemperature 'Minimum design temperature

    ''' <summary>
    ''' These selectors hold 1-based positions in the matching ...List arrays filled in New, for
    ''' example TypeOfLube 3 reads TypeOfLubeList(3) = "Oil". New starts each one at 1 because index
    ''' 0 of every list is never filled.
    ''' </summary>
    Public TypeOfLube As New clsNumber          'Lubrication type
    Public GradOfThor As New clsNumber         'Grade of Elreria
    Public GradeOfElreriaMaterialID As New clsNumber    'Grade of Elreria material ID for the bearing
    Public TypeOfServ As New clsNumber          'Type of service
    Public TypeOfInst As New clsNumber          'Installation type
    Public TypeOfStaxl As New clsNumber         'Staxl Type
    Public NoOfKeep As New clsNumber            'Number of keepers per stave
    Public WidthOfKeep As New clsDimension      'Width of stave keepers
    Public StaxlMoldedThick As New clsDimension 'Molded Thickness of Staves
    Public StaxlCordLen As New clsDimension     'Cord length of Staves
    Public StaxlLen As New clsDimension         'Length of bearing staves

    Public BondAgent As New clsNumber           'Bonding Agent
    Public BondAgentThick As New clsDimension   'Bonding Agent Film Thickness

    Public StylOfGroov As New clsNumber         'Grooved bearing style

    '    Friction Property Classes
    Public BearLoad As New clsWeight             'Load on bearing
    Public BearRpm As New clsNumber             'Shaft RPM

    '    Outputs from C++ Properties and Objects
    Public BearOutDia As New clsDimension               'Bearing Output Diameter
    ''' <summary>
    ''' Each ...Print twin in this block gets the same decimal settings as its partner in New but no
    ''' caption.
    ''' </summary>
    Public BearOutDiaPrint As New clsDimension               'Bearing Output Diameter
    Public BearOutDiaTol As New clsDimText              'Bearing Output Diameter Tolerance
    Public BearOutDiaTolBCUse As New clsDimension
    Public BearInDia As New clsDimension                'Bearing inside Diameter
    Public BearInDiaTol As New clsDimText               'Bearing inside diameter tolerance
    Public BearInDiaPrint As New clsDimension
    Public BearWallthick As New clsDimension            'Bearing Wall Thickness
    Public BearWallThickTol As New clsDimText
    Public BearWallThickPrint As New clsDimension
    Public CircInter As New clsDimension                'Circumferencial Interference
    Public MachBearInDia As New clsDimension            'Machined bearing inside diameter
    Public MachBearInDiaTol As New clsDimText           'Machined bearing inside diameter tolerance
    Public CalcMachBearLen As New clsDimension          'calculated machined bearing length
    Public CalcMachBearLenPrint As New clsDimension
    Public MachLenBearTol As New clsDimText             'Machine bearing length tolerance
    Public MinInstDiaClear As New clsDimension          'Minimum installed diametrical clearance
    Public MinInstDiaClearPrint As New clsDimension

    Public PressOnBear As New clsPressure       'Pressure on bearing
    Public PeriVel As New clsSpeed              'Peripheral velocity
    Public AmtOfInter As New clsDimension       'Amount of interference

    Public NewAmtOfInter As New clsDimension       'New Amount of interference based on thickness of yellow vs black

    Public BoreClosAmt As New clsDimension      'Bore closure amount
    Public BorClosFact As New clsNumber         'Bore closure factor
    Public DiaRunClear As New clsDimension      'Diametric running clearance
    Public DiaTherExp As New clsDimension       'Diametric thermal expansion
    Public DiaWatSwell As New clsDimension      'Diametric absorption allowance
    Public AxiTherExp As New clsDimension       'Axial thermal expansion
    Public AxiWatSwell As New clsDimension      'Axial absorption allowance
    Public ActuMinWallThick As New clsDimension 'Actual minimum wall thickness
    Public DryIce As New clsDimension           'Bearing outside diameter after dry ice cooling
    Public Nitrogen As New clsDimension         'Bearing outside diameter after nitrogen cooling
    Public RecQtyOfAdh As New clsVolume         'Recomended quantity of adhesive
    Public ReqdMinWallThick As New clsDimension 'Required minimum wall thickness
    Public ColdInter As New clsDimension        'Cold interference
    Public NormalInter As New clsDimension      'Normal interference
    Public AddInter As New clsDimension         'Additional interference
    Public AdjNoOfGroov As New clsNumber        'Adjusted number of grooves
    Public NoOfGroov As New clsNumber           'Number of grooves
    Public WidthOfGroov As New clsDimension     'Width of grooves
    Public DepthOfGroov As New clsDimension     'Depth of grooves
    Public FilletOfGroov As New clsDimension    'fillet Radius of grooves
    Public PressFitForc As New clsWeight        'Press fit force

    '    Staves
    Public NoStavFullCirc As New clsNumber      'Number of staves for full circle

    '    Array of widths of grooves at different diameters
    Public NWDGroovI(9, 3) As Single
    Public NWDGroovM(9, 3) As Single

    ''' <summary>
    ''' Twelve usable slots, 1 to 12, one for each index of TypeOfStaxlList; slot 0 is unused.
    ''' </summary>
    Public ChordWidth(12) As Single

    Public TypeOfServList(9) As String      'Type of service string array
    Public TypeOfInstList(6) As String      'Type of installation String array
    Public BondAgentList(3) As String       'Bonding agent string array
    Public TypeOfLubeList(5) As String      'Type of lubrication string array
    Public GradOfThorList(7) As String      'Grade of elreria string array
    Public StylOfGroovList(3) As String     'Style of groove string array

    ''' <summary>
    ''' These three arrays are parallel and are read with the same TypeOfStaxl index. For example,
    ''' index 2 is "A35", with molded thickness 35 and cord length 84.
    ''' </summary>
    Public TypeOfStaxlList(12) As String    'List of types of staxl available
    Public StaxlMoldedThickList(12) As Single    'List of molded Thickness of available Staxl
    Public StaxlCordLenlist(12) As Single    'List of Cord length of available Staxl

    ''' <summary>
    ''' WarningsSet and Warnings are paired by index 1 to 21: a True flag at position n goes with
    ''' the message text at Warnings(n).
    ''' </summary>
    Public WarningsSet(21) As Boolean      'Array of boolean values for messages
    Public Warnings(21) As String       'Array of values for messages
    ''' <summary>
    ''' Two widths per STAXL type, in columns 1 and 2, for rows 1 to 12 matching TypeOfStaxlList;
    ''' row and column 0 are unused.
    ''' </summary>
    Public StaxlWidth(12, 2) As Single  'Array of widths of different Staxl series

    Public CompositeCustomValue As New clsNumber

    Public GM2401ThickNess As New clsDimension          'Thickness of GM2401 Black
    Public GM2401ThickNessPrint As New clsDimension     'Thickness of GM2401 Black

    Public CompositeRegularThick As New clsDimension    ' Thickness of Composite Regular Yellow
    Public CompositeRegularID As New clsDimension       ' Inside Diameter of Composite Regular Yellow
    Public CompositeRegularIDPrint As New clsDimension   'Inside Diameter of Composite Regular Yellow

    'Dry start duration

    Public DurationDryStart As New clsTime

    Public DiaTherExpDryStart As New clsDimension 'Diametric Thermal Expansion for Dry Start

    Public InstAmbTemp As New clsTemperature

    'Dovetail stave properties

    Public MaxShaftDiaNew As New clsDimension               'Property for maximum shafting diameter in inches
    ''' <summary>
    ''' Both dovetail lists are indexed 1 to 10 by DovetailSizeNoOfStave. The thickness list stores
    ''' strings, which are converted when passed to Seti in DovetailDataCustom; series 10, for
    ''' example, is "TEJO" with 1.1875.
    ''' </summary>
    Public DovetailStaveNameList(10) As String        'Contains the name of the different types of available DovetailStaves
    Public DovetailStaveThicknessListI(10) As String        'Contains the wall thickness of staves
    Public DovetailStaveCarrierInsideDia As New clsDimension        'Inside diameter of the carrier on assembly
    Public DovetailWidthOfSlot As New clsDimension      'Width of slot on carrier
    Public DovetailStaveThickness As New clsDimension   'Thickness of Staves
    Public DovetailWidthAcrossFlats As New clsDimension 'Width across flats on assembly
    ''' <summary>
    ''' Used directly as an array index into both dovetail lists, so its value must be 0 to 10. Any
    ''' value above 10 throws IndexOutOfRangeException in DovetailDataCustom.
    ''' </summary>
    Public DovetailSizeNoOfStave As New clsNumber       'Present size and number of dovetail staves
    Public DovetailNoSlotTotal As New clsNumber         'Total number of staves required


    Public RudderBearingValue As New clsNumber          ' Value used to say whether rudder is of type with staves or not

    ''' <summary>
    ''' Both helper objects are created with each instance of this class.
    ''' </summary>
    Public NewThorPlas As New clsThorPlas
    Public NewVerticalTurbine As New clsVerticalTurbine

    ''' <summary>
    ''' Adapts the standard dovetail design to the actual housing. For shafts over 36 (Geti), it
    ''' picks series 10 and computes the stave count from the flats circumference. For smaller
    ''' shafts, it scales the standard count and carrier diameter by how far the housing exceeds the
    ''' standard flats. In both branches, the half radial gap between housing and shaft picks the
    ''' "(Standard)" or "(Modified Thickness)" name and the carrier inside diameter.
    ''' </summary>
    Public Sub DovetailDataCustom()
        ' Holds the housing diameter minus the standard flats width, measured before the flats
        ' width is overwritten.
        Dim FlatsIncrease As New clsDimension

        ' Must run first: it supplies the series number, flats width, stave count and carrier
        ' inside diameter that the smaller-shaft branch below adjusts.
        Call DovetailDataStandard()

        ' The threshold compares the shaft's Geti value, so a shaft of exactly 36 takes the
        ' scaling branch.
        If MaxShaftDia.Geti > 36 Then
            DovetailWidthAcrossFlats.Seti(MaxHousDia.Geti)
            ' Large shafts always use a fixed slot width and series 10, so no standard table
            ' lookup affects this branch.
            DovetailWidthOfSlot.Seti(3.187)
            DovetailSizeNoOfStave.SetValue(10)
            ' Stave count is the flats circumference divided by slot width plus 16, all in GetM
            ' values. For example, flats GetM 1000 and slot GetM 84 give 3141.6 / 100 ≈ 31.4,
            ' stored as passed to SetValue.
            DovetailNoSlotTotal.SetValue((DovetailWidthAcrossFlats.GetM * 3.1416) / (DovetailWidthOfSlot.GetM + 16))

            ' Series 10 reads thickness 1.1875 from the inch list.
            DovetailStaveThickness.Seti(DovetailStaveThicknessListI((DovetailSizeNoOfStave.GetValue)))
            ' Half the absolute housing-minus-shaft difference is the radial space per side. If it
            ' is under the stave thickness less 3 (GetM values), the standard stave fits.
            If ((Math.Abs((MaxHousDia.GetM) - (MaxShaftDia.GetM))) / 2 < (DovetailStaveThickness.GetM - 3)) Then
                DovetailStaveName = DovetailStaveNameList((DovetailSizeNoOfStave.GetValue)) + Space(5) + "(Standard)"
                ' The standard case sets the carrier bore a fixed 1.063 below the flats width,
                ' regardless of stave thickness.
                DovetailStaveCarrierInsideDia.Seti(DovetailWidthAcrossFlats.Geti - 1.063)
            Else
                DovetailStaveName = DovetailStaveNameList((DovetailSizeNoOfStave.GetValue)) + Space(5) + "(Modified Thickness)"
                ' The modified case sets the carrier bore to flats width minus stave thickness;
                ' e.g. flats 40 with 1.1875 thick staves gives 38.8125.
                DovetailStaveCarrierInsideDia.Seti(DovetailWidthAcrossFlats.Geti - DovetailStaveThickness.Geti)
            End If
        Else
            FlatsIncrease.Clear()
            ' Must come before the flats width is set to the housing diameter, otherwise the
            ' increase would always be zero.
            FlatsIncrease.Seti(MaxHousDia.Geti - DovetailWidthAcrossFlats.Geti)
            ' Scales the standard stave count by housing over standard flats; e.g. 12 staves,
            ' flats 10, housing 12 gives 12 × 12 / 10 = 14.4. A zero flats width skips scaling to
            ' avoid division by zero, leaving the count from DovetailDataStandard.
            If (DovetailWidthAcrossFlats.Geti) <> 0 Then
                DovetailNoSlotTotal.SetValue(DovetailNoSlotTotal.GetValue * MaxHousDia.Geti / DovetailWidthAcrossFlats.Geti)
            End If
            DovetailWidthAcrossFlats.Seti(MaxHousDia.Geti)
            ' Uses the series chosen by DovetailDataStandard; that series must be 0 to 10 here.
            DovetailStaveThickness.Seti(DovetailStaveThicknessListI((DovetailSizeNoOfStave.GetValue)))
            If ((Math.Abs((MaxHousDia.GetM) - (MaxShaftDia.GetM))) / 2 < (DovetailStaveThickness.GetM - 3)) Then
                DovetailStaveName = DovetailStaveNameList((DovetailSizeNoOfStave.GetValue)) + Space(5) + "(Standard)"
                ' In the standard case, the carrier bore grows by the same amount as the flats.
                ' For example, bore 9 with flats going from 10 to 12 becomes 11.
                DovetailStaveCarrierInsideDia.Seti(DovetailStaveCarrierInsideDia.Geti + FlatsIncrease.Geti)
            Else
                DovetailStaveName = DovetailStaveNameList((DovetailSizeNoOfStave.GetValue)) + Space(5) + "(Modified Thickness)"
                ' The modified case ignores the standard carrier bore and derives it from the new
                ' flats width minus the series thickness.
                DovetailStaveCarrierInsideDia.Seti(DovetailWidthAcrossFlats.Geti - DovetailStaveThickness.Geti)
            End If
        End If

    End Sub

    Public Sub New()
        InstAmbTemp.SetC(21)                        'Sets default installation ambient temperature to 21 Celsius
        DimScale = 1                                'Scale factor to change Metric to English
        RenFormUnload = True                        'In between calculations
        TemperatureLabel = "Machined at"                  'Initial label for temperature
        ' These three groove dimensions have automatic conversion turned off, while DryIce and
        ' Nitrogen below have it turned on.
        WidthOfGroov.SetAutoConvert(False)
        DepthOfGroov.SetAutoConvert(False)
        FilletOfGroov.SetAutoConvert(False)

        'In english

        NWDGroovI(1, 1) = 3
        NWDGroovI(1, 2) = 0.125
        NWDGroovI(1, 3) = 0.125
        NWDGroovI(2, 1) = 6
        NWDGroovI(2, 2) = 0.1875
        NWDGroovI(2, 3) = 0.1875
        NWDGroovI(3, 1) = 8
        NWDGroovI(3, 2) = 0.25
        NWDGroovI(3, 3) = 0.1875
        NWDGroovI(4, 1) = 10
        NWDGroovI(4, 2) = 0.3125
        NWDGroovI(4, 3) = 0.25
        NWDGroovI(5, 1) = 12
        NWDGroovI(5, 2) = 0.3125
        NWDGroovI(5, 3) = 0.25
        NWDGroovI(6, 1) = 14
        NWDGroovI(6, 2) = 0.375
        NWDGroovI(6, 3) = 0.25
        NWDGroovI(7, 1) = 16
        NWDGroovI(7, 2) = 0.375
        NWDGroovI(7, 3) = 0.275
        NWDGroovI(8, 1) = 20
        NWDGroovI(8, 2) = 0.375
        NWDGroovI(8, 3) = 0.275
        NWDGroovI(9, 1) = 24
        NWDGroovI(9, 2) = 0.4375
        NWDGroovI(9, 3) = 0.275

        'In millimeters

        NWDGroovM(1, 1) = 3
        NWDGroovM(1, 2) = 3
        NWDGroovM(1, 3) = 3
        NWDGroovM(2, 1) = 6
        NWDGroovM(2, 2) = 5
        NWDGroovM(2, 3) = 5
        NWDGroovM(3, 1) = 8
        NWDGroovM(3, 2) = 6
        NWDGroovM(3, 3) = 5
        NWDGroovM(4, 1) = 10
        NWDGroovM(4, 2) = 8
        NWDGroovM(4, 3) = 6
        NWDGroovM(5, 1) = 12
        NWDGroovM(5, 2) = 8
        NWDGroovM(5, 3) = 6
        NWDGroovM(6, 1) = 14
        NWDGroovM(6, 2) = 9.5
        NWDGroovM(6, 3) = 6
        NWDGroovM(7, 1) = 16
        NWDGroovM(7, 2) = 9.5
        NWDGroovM(7, 3) = 7
        NWDGroovM(8, 1) = 20
        NWDGroovM(8, 2) = 9.5
        NWDGroovM(8, 3) = 7
        NWDGroovM(9, 1) = 24
        NWDGroovM(9, 2) = 11
        NWDGroovM(9, 3) = 7

        ' Values step down from 3.307 at index 1 to 1.654 at index 12, following the STAXL type
        ' order set later in this constructor.
        ChordWidth(1) = 3.307
        ChordWidth(2) = 3.307
        ChordWidth(3) = 3.071
        ChordWidth(4) = 3.071
        ChordWidth(5) = 3.071
        ChordWidth(6) = 3.071
        ChordWidth(7) = 2.953
        ChordWidth(8) = 2.953
        ChordWidth(9) = 2.598
        ChordWidth(10) = 2.283
        ChordWidth(11) = 1.969
        ChordWidth(12) = 1.654

        ' Every list selector starts at 1, so a fresh object shows Water, SXL, Marine Propeller
        ' Shaft, Interference Freeze Fit, TG-75, None and A42.
        TypeOfStaxl.SetValue(1)
        TypeOfLube.SetValue(1)
        TypeOfServ.SetValue(1)
        TypeOfInst.SetValue(1)
        BondAgent.SetValue(1)
        GradOfThor.SetValue(1)
        StylOfGroov.SetValue(1)
        TempScale = 1                               'Set temperature to English = Fahrenheit

        MaxOperTemp.SetText("Maximum Operating Temperature")
        MinOperTemp.SetText("Minimum Operating Temperature")
        MachShopAmbTemp.SetText("Machine Shop Ambient Temperature")
        InstAmbTemp.SetText("Installation Ambient Temperature")
        MaxHousDia.SetText("Maximum Housing Diameter")
        MaxHousDia.SetDecLenM(2)
        MaxHousDia.SetDecLenI(3)
        MinHousDia.SetText("Minimum Housing Diameter")
        MinHousDia.SetDecLenM(2)
        MinHousDia.SetDecLenI(3)
        MaxShaftDia.SetText("Maximum Shaft Diameter")
        MaxShaftDia.SetDecLenM(2)
        MaxShaftDia.SetDecLenI(3)
        HousLen.SetText("Housing Length")
        HousLen.SetDecLenM(2)
        HousLen.SetDecLenI(3)
        GM2401ThickNess.SetText("Thickness of GM2401 (black)")
        GM2401ThickNess.SetDecLenM(2)
        GM2401ThickNess.SetDecLenI(3)
        GM2401ThickNessPrint.SetDecLenM(2)
        GM2401ThickNessPrint.SetDecLenI(3)
        CompositeRegularID.SetText("Inside Diameter of Regular (yellow)")
        CompositeRegularID.SetDecLenM(2)
        CompositeRegularID.SetDecLenI(3)
        CompositeRegularIDPrint.SetDecLenM(2)
        CompositeRegularIDPrint.SetDecLenI(3)

        BearLoad.SetText("Load on Bearing")
        ' Weights use the K and P decimal variants; the bearing load uses 0 for both, while
        ' PressFitForc later uses 2 and 3.
        BearLoad.SetDecLenK(0)
        BearLoad.SetDecLenP(0)
        BearRpm.SetText("Shaft RPM")

        NoOfKeep.SetText("Number of Keepers")
        BondAgentThick.SetText("Bonding Agent Film Thickness")
        BondAgentThick.Seti(0.015)
        BondAgentThick.SetDecLenM(3)
        BondAgentThick.SetDecLenI(3)
        WidthOfKeep.SetText("Total Width of Keepers")
        WidthOfKeep.SetDecLenM(2)
        WidthOfKeep.SetDecLenI(3)

        TypeOfLube.SetText("Type of Lubrication")
        ' Slots 1 to 5 are filled, matching the declared upper bound of 5; slot 0 stays Nothing.
        TypeOfLubeList(1) = "Water"
        TypeOfLubeList(2) = "Dry"
        TypeOfLubeList(3) = "Oil"
        TypeOfLubeList(4) = "Grease"
        TypeOfLubeList(5) = "TL3G"

        GradOfThor.SetText("Grade of Elreria Used")
        ' Seven grades fill slots 1 to 7, the full declared range of GradOfThorList.
        GradOfThorList(1) = "SXL"
        GradOfThorList(2) = "COMPAC"
        GradOfThorList(3) = "XL"
        GradOfThorList(4) = "HPSXL"
        GradOfThorList(5) = "Composite-Standard"
        GradOfThorList(6) = "GM2401-Metal Carrier"
        GradOfThorList(7) = "ThorPlas-Blue"

        TypeOfServ.SetText("Type of Service")
        ' Nine service types fill slots 1 to 9, the full declared range of TypeOfServList.
        TypeOfServList(1) = "Marine Propeller Shaft"
        TypeOfServList(2) = "Marine Propeller Shaft-Thor-Lube"
        TypeOfServList(3) = "Rudder - With 1.5 mm MIC"
        TypeOfServList(4) = "Rudder - Elreria Standard"
        TypeOfServList(5) = "Ind. Vertical Pump"
        TypeOfServList(6) = "Ind. Vertical Pump - Dry Start"
        TypeOfServList(7) = "Ind. Oscillating Rotation"
        TypeOfServList(8) = "Ind. Other Full Rotation"
        TypeOfServList(9) = "Ind. Vertical Turbine - MGB"

        TypeOfInst.SetText("Type of Installation")
        ' Entries 5 and 6 are the two dovetail stave variants; slots 1 to 6 fill the array.
        TypeOfInstList(1) = "Interference Freeze Fit"
        TypeOfInstList(2) = "Interference Press Fit"
        TypeOfInstList(3) = "Bonded"
        TypeOfInstList(4) = "STAXL Staves"
        TypeOfInstList(5) = "Dovetail Staves - Standard"
        TypeOfInstList(6) = "Dovetail Staves - Custom"

        BondAgent.SetText("Bonding Agent")
        ' Three bonding agents fill slots 1 to 3 of BondAgentList.
        BondAgentList(1) = "TG-75"
        BondAgentList(2) = "Chocking Compound"
        BondAgentList(3) = "Other"

        TypeOfStaxl.SetText("Type of STAXL")
        ' The 42 or 35 in the first eight names matches their molded thickness row, for example
        ' A42 with 42.25 and A35 with 35.
        TypeOfStaxlList(1) = "A42"
        TypeOfStaxlList(2) = "A35"
        TypeOfStaxlList(3) = "B42"
        TypeOfStaxlList(4) = "B35"
        TypeOfStaxlList(5) = "C42"
        TypeOfStaxlList(6) = "C35"
        TypeOfStaxlList(7) = "D42"
        TypeOfStaxlList(8) = "D35"
        TypeOfStaxlList(9) = "E"
        TypeOfStaxlList(10) = "F"
        TypeOfStaxlList(11) = "G"
        TypeOfStaxlList(12) = "H"

        ' Types 1 to 8 alternate between 25/40 and 25/33, pairing with the 42 and 35 series. Types
        ' 9 to 12 get narrower pairs, ending at 15/20.
        StaxlWidth(1, 1) = 25
        StaxlWidth(1, 2) = 40
        StaxlWidth(2, 1) = 25
        StaxlWidth(2, 2) = 33
        StaxlWidth(3, 1) = 25
        StaxlWidth(3, 2) = 40
        StaxlWidth(4, 1) = 25
        StaxlWidth(4, 2) = 33
        StaxlWidth(5, 1) = 25
        StaxlWidth(5, 2) = 40
        StaxlWidth(6, 1) = 25
        StaxlWidth(6, 2) = 33
        StaxlWidth(7, 1) = 25
        StaxlWidth(7, 2) = 40
        StaxlWidth(8, 1) = 25
        StaxlWidth(8, 2) = 33
        StaxlWidth(9, 1) = 20
        StaxlWidth(9, 2) = 30.5
        StaxlWidth(10, 1) = 18
        StaxlWidth(10, 2) = 25
        StaxlWidth(11, 1) = 16
        StaxlWidth(11, 2) = 21
        StaxlWidth(12, 1) = 15
        StaxlWidth(12, 2) = 20

        ' Molded thickness per STAXL type, same index as TypeOfStaxlList; the 35 series is
        ' constant while the 42 series varies slightly, from 42.25 to 42.62.
        StaxlMoldedThickList(1) = 42.25
        StaxlMoldedThickList(2) = 35
        StaxlMoldedThickList(3) = 42.25
        StaxlMoldedThickList(4) = 35
        StaxlMoldedThickList(5) = 42.55
        StaxlMoldedThickList(6) = 35
        StaxlMoldedThickList(7) = 42.62
        StaxlMoldedThickList(8) = 35
        StaxlMoldedThickList(9) = 32.87
        StaxlMoldedThickList(10) = 27.1
        StaxlMoldedThickList(11) = 22.83
        StaxlMoldedThickList(12) = 21.46

        ' Cord length per STAXL type, in pairs for types 1 to 8, then falling from 66 to 42 for
        ' types 9 to 12.
        StaxlCordLenlist(1) = 84
        StaxlCordLenlist(2) = 84
        StaxlCordLenlist(3) = 78
        StaxlCordLenlist(4) = 78
        StaxlCordLenlist(5) = 78
        StaxlCordLenlist(6) = 78
        StaxlCordLenlist(7) = 75
        StaxlCordLenlist(8) = 75
        StaxlCordLenlist(9) = 66
        StaxlCordLenlist(10) = 58
        StaxlCordLenlist(11) = 50
        StaxlCordLenlist(12) = 42

        StaxlMoldedThick.SetText("Molded Thickness of Staves")
        StaxlCordLen.SetText("Outside Cord Length of Staves")
        StaxlLen.SetText("Supplied Length of Staves")

        StaxlMoldedThick.SetDecLenI(3)
        StaxlMoldedThick.SetDecLenM(2)

        StaxlCordLen.SetDecLenI(3)
        StaxlCordLen.SetDecLenM(2)

        StaxlLen.SetDecLenI(3)
        StaxlLen.SetDecLenM(2)

        StylOfGroov.SetText("Grooved Bearing Style")
        ' Three styles fill slots 1 to 3; style 3 pairs with the "Grooves are on top half only."
        ' message in Warnings(4).
        StylOfGroovList(1) = "None"
        StylOfGroovList(2) = "Grooved"
        StylOfGroovList(3) = "COMPAC (upper half grooved)"

        DurationDryStart.SetText("Required Duration for Dry Start")
        DurationDryStart.SetUnit("Seconds")
        ' Messages are indexed to match WarningsSet. Most end with vbNewLine, so several flagged
        ' messages joined together each land on their own line.
        Warnings(1) = "Maximum operating temperature too high." & vbNewLine
        Warnings(2) = "Water temperature too high." & vbNewLine
        Warnings(3) = "Wall too thin for interference fit.  Use adhesive bonding or consult Elreria Bearings Inc. for alternatives." & vbNewLine
        Warnings(4) = "Grooves are on top half only."
        Warnings(6) = "Housing tolerance is larger than 1/3 the running clearance.  Please check with Elreria Bearings Inc." & vbNewLine
        Warnings(7) = "Wall too thin for STAXL stave. Increase housing to suit the minimum thickness of staves." & vbNewLine
        Warnings(8) = "Housing too big. Check STAXL stave thickness." & vbNewLine
        Warnings(9) = "Amount of interference increased to increase bearing retention." & vbNewLine
        Warnings(10) = "Interference calculation assumes that after machining, the thickness of outer shell (yellow)" & vbNewLine & "is half of wall thickness for standard design." & vbNewLine
        Warnings(11) = "Composite & GM2401 is not for dry applications.  Contact Distributor or Elreria Bearings." & vbNewLine
        Warnings(12) = "Positive flow of lubricant is required." & vbNewLine
        Warnings(13) = "Means of axial retention required." & vbNewLine
        Warnings(14) = "The remaining wall thickness except for GM2401 is outer shell (yellow) for customized design." & vbNewLine & "Bearing should be bonded if outer shell is too thin." & vbNewLine & "Thickness of GM2401 to be based on groove depth required. Contact Distributor or Elreria Bearings." & vbNewLine
        Warnings(15) = "Fitting is OK. Bearing inside diameter is to be machined after fitting staves into housing." & vbNewLine
        Warnings(16) = "If pressure less than 0.07 MPa or load not given, bearing pressure is assumed as 0.07 MPa (10 psi)." & vbNewLine
        Warnings(17) = "Oil Temperature too high." & vbNewLine
        Warnings(18) = "Bearing inside diameter is to be machined after fitting staves into housing." & vbNewLine
        Warnings(19) = "Width of slot on carrier is measured at bottom edge of dovetail flat. Standard angle is 10°." & vbNewLine
        Warnings(20) = "Wall too thin for ThorPlas-Blue interference fit. Consult Elreria Bearings Inc." & vbNewLine
        Warnings(21) = "Wall too thick for ThorPlas-Blue bearings. Consult Elreria Bearings Inc." & vbNewLine
        ' Series names 1 to 10, read by DovetailSizeNoOfStave and paired with
        ' DovetailStaveThicknessListI at the same index.
        DovetailStaveNameList(1) = "BOYNE"
        DovetailStaveNameList(2) = "DNESTR"
        DovetailStaveNameList(3) = "LARCH"
        DovetailStaveNameList(4) = "NETHE"
        DovetailStaveNameList(5) = "RUFIJI"
        DovetailStaveNameList(6) = "EAGLE"
        DovetailStaveNameList(7) = "HALIL"
        DovetailStaveNameList(8) = "PELLY"
        DovetailStaveNameList(9) = "NEMUNAS"
        DovetailStaveNameList(10) = "TEJO"
        DovetailWidthAcrossFlats.SetText("Width Across Flats")
        DovetailWidthAcrossFlats.SetDecLenI(3)
        DovetailWidthAcrossFlats.SetDecLenM(2)
        DovetailWidthOfSlot.SetText("Width of Slot on Carrier")
        DovetailWidthOfSlot.SetDecLenI(3)
        DovetailWidthOfSlot.SetDecLenM(2)
        DovetailStaveCarrierInsideDia.SetText("Inside Diameter of Carrier")
        DovetailStaveCarrierInsideDia.SetDecLenI(3)
        DovetailStaveCarrierInsideDia.SetDecLenM(2)
        DovetailSizeNoOfStave.SetText("Dovetail Stave Series Number")
        DovetailNoSlotTotal.SetText("Number of Staves Required")

        ' Thicknesses rise in steps, with pairs or groups sharing a value: series 1 to 2 use 0.875
        ' and series 9 to 10 use 1.1875.
        DovetailStaveThicknessListI(1) = 0.875
        DovetailStaveThicknessListI(2) = 0.875
        DovetailStaveThicknessListI(3) = 0.9375
        DovetailStaveThicknessListI(4) = 0.9375
        DovetailStaveThicknessListI(5) = 0.9375
        DovetailStaveThicknessListI(6) = 0.9375
        DovetailStaveThicknessListI(7) = 1.0625
        DovetailStaveThicknessListI(8) = 1.0625
        DovetailStaveThicknessListI(9) = 1.1875
        DovetailStaveThicknessListI(10) = 1.1875

        ' The machined diameters, lengths and clearances below keep the 2 (M) and 3 (I) decimal
        ' settings, as do their Print twins.
        BearOutDia.SetText("Machined Bearing Outside Diameter")
        BearOutDia.SetDecLenM(2)
        BearOutDia.SetDecLenI(3)
        BearOutDiaPrint.SetDecLenM(2)
        BearOutDiaPrint.SetDecLenI(3)

        BearInDia.SetText("Machined Bearing Inside Diameter")
        BearInDia.SetDecLenM(2)
        BearInDia.SetDecLenI(3)
        BearOutDiaTolBCUse.SetDecLenI(3)
        BearOutDiaTolBCUse.SetDecLenM(2)
        BearInDiaPrint.SetDecLenM(2)
        BearInDiaPrint.SetDecLenI(3)
        MachBearInDia.SetText("Machined Bearing Inside Diameter")
        MachBearInDia.SetDecLenM(2)
        MachBearInDia.SetDecLenI(3)
        MinInstDiaClear.SetText("Minimum Installed Diametrical Clearance")
        MinInstDiaClear.SetDecLenM(2)
        MinInstDiaClear.SetDecLenI(3)
        MinInstDiaClearPrint.SetDecLenM(2)
        MinInstDiaClearPrint.SetDecLenI(3)
        CalcMachBearLen.SetText("Calculated Machined Bearing Length")
        CalcMachBearLen.SetDecLenM(2)
        CalcMachBearLen.SetDecLenI(3)
        CalcMachBearLenPrint.SetDecLenM(2)
        CalcMachBearLenPrint.SetDecLenI(3)


        CircInter.SetText("Circumferential Interference")
        CircInter.SetDecLenM(2)
        CircInter.SetDecLenI(3)


        PressOnBear.SetText("Pressure on Bearing")
        ' Pressure uses the M and P decimal variants, 3 and 2, unlike the dimensions above.
        PressOnBear.SetDecLenM(3)
        PressOnBear.SetDecLenP(2)

        PeriVel.SetText("Peripheral Velocity")
        PeriVel.SetDecLenM(2)
        PeriVel.SetDecLenI(1)

        AmtOfInter.SetText("Amount of Interference")
        AmtOfInter.SetDecLenM(2)
        AmtOfInter.SetDecLenI(3)

        BorClosFact.SetDecLen(3)

        BoreClosAmt.SetText("Bore Closure Amount")
        BoreClosAmt.SetDecLenM(2)
        BoreClosAmt.SetDecLenI(3)

        BorClosFact.SetText("Bore Closure Factor")
        DiaRunClear.SetText("Diametric Running Clearance")
        DiaRunClear.SetDecLenM(2)
        DiaRunClear.SetDecLenI(3)
        DiaTherExp.SetText("Diametric Thermal Expansion")
        DiaTherExp.SetDecLenM(2)
        DiaTherExp.SetDecLenI(3)
        DiaWatSwell.SetText("Diametric Absorption Allowance")
        DiaWatSwell.SetDecLenM(2)
        DiaWatSwell.SetDecLenI(3)
        AxiTherExp.SetText("Axial Thermal Expansion")
        AxiTherExp.SetDecLenM(2)
        AxiTherExp.SetDecLenI(3)
        AxiWatSwell.SetText("Axial Absorption Allowance")
        AxiWatSwell.SetDecLenM(2)
        AxiWatSwell.SetDecLenI(3)
        RecQtyOfAdh.SetText("Recommended Quantity of Adhesive")

        NoOfGroov.SetText("Number of Grooves")
        WidthOfGroov.SetText("Width of Grooves")
        WidthOfGroov.SetDecLenM(2)
        WidthOfGroov.SetDecLenI(3)
        DepthOfGroov.SetText("Depth of Grooves")
        DepthOfGroov.SetDecLenM(2)
        DepthOfGroov.SetDecLenI(3)
        FilletOfGroov.SetDecLenM(2)
        FilletOfGroov.SetDecLenI(3)
        FilletOfGroov.SetText("Radius of Groove Top Edge")
        PressFitForc.SetText("Press Fit Force")
        ' Press fit force gets 2 and 3 decimals, where BearLoad uses 0 for both.
        PressFitForc.SetDecLenK(2)
        PressFitForc.SetDecLenP(3)

        NoStavFullCirc.SetText("No. of Staves Required for Full Circle")
        ReqdMinWallThick.SetText("Required Minimum Wall Thickness")
        ReqdMinWallThick.SetDecLenM(2)
        ReqdMinWallThick.SetDecLenI(3)
        DryIce.SetText("Outside Diameter After Dry Ice Cooling")
        DryIce.SetDecLenM(2)
        DryIce.SetDecLenI(3)
        ' Both cooled outside diameters turn automatic conversion on, unlike the groove dimensions
        ' earlier.
        DryIce.SetAutoConvert(True)
        Nitrogen.SetText("Outside Diameter After Nitrogen Cooling")
        Nitrogen.SetDecLenM(2)
        Nitrogen.SetDecLenI(3)
        Nitrogen.SetAutoConvert(True)
        ActuMinWallThick.SetDecLenI(3)
        ActuMinWallThick.SetDecLenM(2)
        ActuMinWallThick.SetText("Actual Minimum Wall Thickness")
        BearWallthick.SetText("Bearing Wall Thickness")
        BearWallthick.SetDecLenI(3)
        BearWallthick.SetDecLenM(2)
        BearWallThickPrint.SetDecLenI(3)
        BearWallThickPrint.SetDecLenM(2)

    End Sub

End Class
