Imports PrireZo

' The engine keeps its data in shared modules and the forms share the settings: test classes run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The engine's jobs through PrireZo.clsBearingSizing with the shipped data file, then the rules
''' and error paths they rest on.
''' </summary>
Public Class EngineTests

    Private Shared ReadOnly DataFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Elreria Data File.thormat")

    ' A marine propeller shaft (service 1), SXL (grade 1), water (lubrication 1), installed as
    ' given, shaft 100 mm in a 125.00/124.95 mm housing 400 mm long, 45/-2/21 °C.
    Private Shared Function Sizing(ByVal Installation As Integer, ByVal Shaft As Double, ByVal MaxHousing As Double, ByVal MinHousing As Double,
                                   Optional ByVal Service As Integer = 1, Optional ByVal Grade As Integer = 1) As clsBearingSizing
        Dim objSizing As New clsBearingSizing
        objSizing.LoadData(DataFile)
        Dim values() As Object = {Nothing, 1, Service, Grade, 1, Installation, 1, 1, 0.381, Shaft, MaxHousing, MinHousing, 400, 45, -2, 21,
                                  0, 100, 1000, 1, 0, 0, True, 0, 0, 0, True, 0, 1}
        For n As Integer = 1 To 28
            objSizing.SetInputValue(n, values(n))
        Next
        Return objSizing
    End Function

    Private Shared Function Run(ByVal objSizing As clsBearingSizing, ByRef strMessage As String) As Boolean
        Dim HasError As Boolean
        strMessage = ""
        objSizing.Main(Nothing, New System.Windows.Forms.DataGridView, HasError, False, strMessage)
        Return HasError
    End Function

    <Fact>
    Public Sub FreezeFitSizesFromTheInputs()
        Dim objSizing = Sizing(1, 100, 125, 124.95)
        Dim msg As String = ""
        Assert.False(Run(objSizing, msg), msg)
        Dim od = CDbl(objSizing.GetOutValue(3)), id = CDbl(objSizing.GetOutValue(1))
        Dim wall = CDbl(objSizing.GetOutValue(8)), clearance = CDbl(objSizing.GetOutValue(23))
        Assert.InRange(od, 125.01, 126)             ' an interference over the housing
        Assert.InRange(id, 100.01, 102)             ' a running clearance over the shaft
        Assert.InRange(CDbl(objSizing.GetOutValue(6)), 390, 400)
        Assert.Equal((od - id) / 2, wall, 1)
        Assert.True(clearance > 0)
        Assert.Contains(",", objSizing.GetOutValue(4))
        ' The bearing pressure in MPa and in psi are the same pressure.
        Assert.Equal(Val(objSizing.GetOutValue(32)) / 0.006894757, Val(objSizing.GetOutValue(47)), 0)
    End Sub

    <Fact>
    Public Sub BondedSizesInsideTheHousing()
        Dim objSizing = Sizing(3, 100, 125, 124.95)
        Dim msg As String = ""
        Assert.False(Run(objSizing, msg), msg)
        ' Bonded: the finished OD sits inside the housing, less the two bond films.
        Assert.Equal(124.95 - 2 * 0.381, CDbl(objSizing.GetOutValue(3)), 2)
        Assert.True(CDbl(objSizing.GetOutValue(1)) > 100)
        Assert.EndsWith(" liters", objSizing.GetOutValue(46))
    End Sub

    <Fact>
    Public Sub StaxlStavesAreMatchedAndSized()
        Dim objSizing = Sizing(4, 262, 300, 299.95)
        Dim HasError As Boolean, msg As String = ""
        ' Housing 300 is module 7, whose only type is G (11); a radial gap of 19 suits it.
        Assert.Equal(11, objSizing.RunSTAXLMatcher(HasError, False, msg))
        Assert.False(HasError)
        Assert.False(Run(objSizing, msg), msg)
        Assert.Equal("11", objSizing.GetOutValue(34))
        Assert.True(CInt(objSizing.GetOutValue(35)) > 0)
        Assert.True(CDbl(objSizing.GetOutValue(36)) > 0)
    End Sub

    <Fact>
    Public Sub ImpossibleInputsComeBackWithTheEnginesMessage()
        Dim msg As String = ""
        Assert.True(Run(Sizing(1, 0, 125, 124.95), msg))
        Assert.Equal("Maximum Shaft Diameter must be greater than 1.00 mm.", msg)
        Assert.True(Run(Sizing(1, 130, 125, 124.95), msg))
        Assert.Equal("Maximum Shaft Diameter must be smaller than the Housing Diameter.", msg)
        Dim objComposite = Sizing(3, 100, 125, 124.95, Grade:=5)
        objComposite.SetInputValue(22, False)
        objComposite.SetInputValue(23, 8)
        Assert.True(Run(objComposite, msg))
        Assert.Equal("If the thickness of GM2401 is greater than half wall, use standard design option.", msg)
        Assert.True(Run(Sizing(4, 240, 800, 799.95), msg))
        Assert.StartsWith("Standard STAXL Staves suit for housing diameter from 240 to 790 mm", msg)
        Dim HasError As Boolean
        ' A gap too wide for the module still returns its type, with HasError set.
        Assert.Equal(11, Sizing(4, 240, 300, 299.95).RunSTAXLMatcher(HasError, False, msg))
        Assert.True(HasError)
    End Sub

    <Fact>
    Public Sub PressFitInterferenceGrowsFromTheNormalFitBelowTheInstallationTemperature()
        ' Grade 5 pressed in: at a minimum of 21 °C (the installation temperature) the normal fit,
        ' a tenth of a degree colder the cold fit, which only adds the shrinkage of that tenth.
        Dim msg As String = "", interference(1) As Double
        For Each c In {New Double() {0, 21}, New Double() {1, 20.9}}
            Dim objSizing = Sizing(2, 100, 125, 124.95, Grade:=5)
            objSizing.SetInputValue(14, c(1))
            Assert.False(Run(objSizing, msg), msg)
            interference(CInt(c(0))) = CDbl(objSizing.GetOutValue(10))
        Next
        Assert.InRange(interference(1) - interference(0), 0, 0.01)
    End Sub

    ' As the program suggests a housing: with the boxes still empty (as after New), Main, then
    ' GetPreferredHousingDiameters.
    Private Shared Sub Suggest(ByVal Installation As Integer, ByVal Shaft As Double, ByRef MaxHousing As Double, ByRef MinHousing As Double)
        Dim objSizing = Sizing(Installation, Shaft, 0, 0)
        Dim msg As String = ""
        Run(objSizing, msg)
        objSizing.GetPreferredHousingDiameters(MaxHousing, MinHousing)
    End Sub

    <Fact>
    Public Sub PreferredHousingCarriesItsOwnBearingsBand()
        Dim msg As String = "", x, y As Double
        Assert.False(Run(Sizing(1, 300, 340, 339.9), msg), msg)   ' an earlier, larger bearing
        Suggest(1, 100, x, y)
        ' Wall 0.0625 x (3.937 - 1) + 0.02 in each side; clearance 0.3162 mm, a third 0.10.
        Assert.Equal(110.35, y, 6)
        Assert.Equal(110.45, x, 6)
        Assert.False(Run(Sizing(1, 100, x, y), msg), msg)
    End Sub

    <Fact>
    Public Sub PreferredStaxlHousingIsOneTheMatcherAccepts()
        Dim msg As String = "", x, y As Double, HasError As Boolean
        ' Shaft 300 takes type F (10), wall 1.2 x 18 mm, with no rounding noise; shaft 500 takes B35 (4).
        For Each c In {New Double() {300, 343.2, 343.55, 10}, New Double() {500, 560, 560.51, 4}}
            Suggest(4, c(0), x, y)
            Assert.Equal(c(1), y, 6)
            Assert.Equal(c(2), x, 6)
            Dim objSizing = Sizing(4, c(0), x, y)
            Assert.Equal(CInt(c(3)), objSizing.RunSTAXLMatcher(HasError, False, msg))
            Assert.False(HasError)
            Assert.False(Run(objSizing, msg), msg)
        Next
    End Sub

    <Fact>
    Public Sub StandardDovetailTakesTheTablesFlatsAndItsOwnFigures()
        Dim msg As String = "", x, y As Double
        Assert.False(Run(Sizing(6, 300, 350, 349.9), msg), msg)    ' a custom bearing first
        Suggest(5, 300, x, y)
        Assert.Equal(340.28, y, 6)
        Assert.Equal(y, x, 6)
        Dim objSizing = Sizing(5, 300, x, y)
        Assert.False(Run(objSizing, msg), msg)
        Assert.EndsWith("(Standard)", objSizing.GetOutValue(40))
        ' The row 11.75 < shaft <= 11.875 in: flats 13.397, series 4, 16 slots, bore 12.625, slot 2.062 in.
        Assert.Equal({"340.28", "4", "16", "320.67", "52.37"}, {objSizing.GetOutValue(43), objSizing.GetOutValue(41), objSizing.GetOutValue(42), objSizing.GetOutValue(44), objSizing.GetOutValue(45)})
    End Sub

    <Fact>
    Public Sub StandardDovetailOutsideTheTableKeepsTheEnginesMessage()
        Dim msg As String = "", x, y As Double
        Suggest(5, 150, x, y)
        Assert.True(Run(Sizing(5, 150, x, y), msg))
        Assert.StartsWith("Standard Dovetail Staves suit for shaft from 172 mm", msg)
    End Sub

    <Fact>
    Public Sub TheThorLubeServiceGivesItsGrooveDepthInBothUnits()
        Dim objSizing = Sizing(1, 150, 180, 179.95, Service:=2)
        objSizing.SetInputValue(6, 2)
        Dim msg As String = ""
        Assert.False(Run(objSizing, msg), msg)
        Assert.Equal("5.00", objSizing.GetOutValue(18))
        Assert.Equal("0.197", objSizing.GetOutValue(53))
    End Sub
End Class
