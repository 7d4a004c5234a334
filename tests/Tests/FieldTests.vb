Imports System.Reflection
Imports System.Windows.Forms
Imports NorviRix

''' <summary>
''' The input fields of frmMain, created directly (behind the registration check) and loaded with
''' the shipped data file: keys typed one by one through each field's own KeyPress and KeyUp, the
''' format it takes on leaving, the entered lengths reaching the sizing and the rudder defaults.
''' </summary>
Public Class FieldTests
    Implements IDisposable

    ''' <summary>
    ''' These flags find frmMain's non-public instance members by name, which is how every handler
    ''' and RunSizing is reached here; GetMethod gives Nothing for a name the form lacks, so Type
    ''' checks for a KeyUp handler before calling one.
    ''' </summary>
    Private Const F As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own freshly
    ''' loaded form, and Dispose frees it afterwards.
    ''' </summary>
    Private ReadOnly frm As New frmMain
    ' Any dialog is noted and closed, so none can hold a test.
    Private ReadOnly Seen As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks only from a running message loop, so it can fire while a modal
    ''' dialog's own loop is blocking a handler call, and close that dialog.
    ''' </summary>
    Private WithEvents Watcher As New Timer With {.Interval = 50}

    Public Sub New()
        ' The data file path goes into the settings first, ahead of the load handler and
        ' LoadDataFile, and the watcher starts last, once the form is ready.
        NorviRix.My.MySettings.Default.DataFile = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Elreria Data File.thormat")
        Handler("frmMain_Load")
        LoadDataFile(frm)
        Watcher.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer stops before the form is disposed.
        Watcher.Stop()
        frm.Dispose()
    End Sub

    Private Sub Watcher_Tick(sender As Object, e As EventArgs) Handles Watcher.Tick
        ' Closing a form changes Application.OpenForms, so the loop leaves after one close; a
        ' second dialog is caught on a later tick. Each caption is kept in Seen, which the typing
        ' tests expect to stay empty.
        For Each f As Form In Application.OpenForms
            If f IsNot frm AndAlso f.Modal AndAlso f.Visible Then Seen.Add(f.Text) : f.Close() : Exit For
        Next
    End Sub

    Private Function Handler(ByVal name As String, Optional ByVal e As EventArgs = Nothing) As Object
        ' The handler is called as the event would call it, with a Nothing sender and
        ' EventArgs.Empty unless other arguments are given; an exception inside it arrives wrapped
        ' in a TargetInvocationException.
        Return GetType(frmMain).GetMethod(name, F).Invoke(frm, {Nothing, If(e, EventArgs.Empty)})
    End Function

    ' Types the keys at the end of the box as a user does: each through KeyPress, kept only if it
    ' comes back, then the key-up.
    Private Sub Type(ByVal txt As TextBox, ByVal keys As String, Optional ByVal clear As Boolean = True)
        ' Passing False for clear appends the keys to the existing text.
        If clear Then txt.Text = ""
        For Each ch As Char In keys
            txt.SelectionStart = txt.TextLength
            Dim e As New KeyPressEventArgs(ch)
            Handler(txt.Name & "_KeyPress", e)
            ' A handler refuses a key by setting KeyChar to Chr(0), so only keys that come back
            ' are added: "12a.3b45" keeps 1, 2, ".", 3, 4 and drops a, b and the 5 past two
            ' decimals, giving "12.34".
            If e.KeyChar <> Chr(0) Then txt.Text &= e.KeyChar
            ' Not every box has a KeyUp handler. The key code sent is the same for every
            ' character.
            If GetType(frmMain).GetMethod(txt.Name & "_KeyUp", F) IsNot Nothing Then Handler(txt.Name & "_KeyUp", New KeyEventArgs(Windows.Forms.Keys.D0))
        Next
    End Sub

    Private Function Leave(ByVal txt As TextBox) As String
        ' The LostFocus handler reformats the text, so a blank box comes back as zero at the
        ' field's decimal length.
        Handler(txt.Name & "_LostFocus")
        Return txt.Text
    End Function

    Private Sub Choose(ByVal cbo As ComboBox, ByVal id As Func(Of String, Integer), ByVal wanted As Integer)
        ' The item whose id equals wanted is selected; First throws when no item matches.
        cbo.SelectedIndex = Enumerable.Range(0, cbo.Items.Count).First(Function(i) id(cbo.Items(i)) = wanted)
    End Sub

    Private Function LengthFields() As TextBox()
        ' These four length fields share one rule: two decimals in mm and three in inches.
        Return {frm.txtMinHousingDia, frm.txtHousingLength, frm.txtGM2401Thk, frm.txtTotalWidthOfKeepers}
    End Function

    ' Sizes the bearing; the first number after a results label, column 2 the one after that.
    Private Function Result(ByVal label As String, Optional ByVal column As Integer = 1) As Double
        ' Sizing is rerun on every call, so each result reflects the fields as they are now.
        GetType(frmMain).GetMethod("RunSizing", F).Invoke(frm, {False, False, ""})
        Dim line = frm.rtbResults.Text.Split(ChrW(10)).First(Function(l) l.StartsWith(label))
        ' Text after the label is split on tabs and spaces with empty pieces dropped, and column
        ' picks the nth piece. Val reads its leading number and gives 0 for a piece that does not
        ' start with one.
        Return Val(line.Substring(label.Length).Split({ChrW(9), " "c}, StringSplitOptions.RemoveEmptyEntries)(column - 1))
    End Function

    Private Shared Sub Near(ByVal expected As Double, ByVal actual As Double, ByVal tolerance As Double)
        Assert.InRange(actual, expected - tolerance, expected + tolerance)
    End Sub

    <Fact>
    Public Sub LengthFieldsRefuseLettersAndStopAtTwoDecimalsInMmAndThreeInInches()
        For Each txt In LengthFields()
            Type(txt, "12a.3b45")
            Assert.Equal("12.34", txt.Text)
        Next
        ' Index 1 of the linear units box is inches, where the same keys stop at three decimals.
        frm.cboLinearUnits.SelectedIndex = 1
        For Each txt In LengthFields()
            Type(txt, "1x.23456")
            Assert.Equal("1.234", txt.Text)
        Next
        ' The bonding film keeps 3 decimals in either unit.
        frm.cboLinearUnits.SelectedIndex = 0
        ' The refused "a" and the fourth decimal are dropped, leaving "0.381".
        Type(frm.txtBondAgentFilmThk, "0.3a815")
        Assert.Equal("0.381", frm.txtBondAgentFilmThk.Text)
        Type(frm.txtBondAgentFilmThk, "0.5")
        Assert.Equal("0.500", Leave(frm.txtBondAgentFilmThk))
    End Sub

    <Fact>
    Public Sub LoadSpeedAndDryStartTimeRefuseLettersAndStopAtOneDecimal()
        For Each txt In {frm.txtLoadOnBearing, frm.txtShaftSpeed, frm.txtRequiredDryStartTime}
            ' "1q5.25" loses the q and the second decimal, leaving "15.2".
            Type(txt, "1q5.25")
            Assert.Equal("15.2", txt.Text)
        Next
    End Sub

    <Fact>
    Public Sub TemperaturesRefuseLettersAndLetBackspaceThrough()
        For Each txt In {frm.txtMaximumOperatingTemperature, frm.txtMinimumOperatingTemperature, frm.txtMachineShopAmbientTemperature}
            Type(txt, "1a2")
            Assert.Equal("12", txt.Text)
            Dim e As New KeyPressEventArgs(ChrW(8))
            Handler(txt.Name & "_KeyPress", e)
            ' Backspace must come back unchanged rather than as Chr(0), or the user could not
            ' delete.
            Assert.Equal(ChrW(8), e.KeyChar)
        Next
    End Sub

    <Fact>
    Public Sub LeavingAFieldFormatsItAndABlankOneBecomesZero()
        For Each txt In LengthFields()
            Type(txt, "7.5")
            Assert.Equal("7.50", Leave(txt))
            Type(txt, "")
            Assert.Equal("0.00", Leave(txt))
        Next
        For Each txt In {frm.txtLoadOnBearing, frm.txtShaftSpeed, frm.txtRequiredDryStartTime}
            Type(txt, "1800")
            Assert.Equal("1800.0", Leave(txt))
            Type(txt, "")
            Assert.Equal("0.0", Leave(txt))
        Next
        frm.cboLinearUnits.SelectedIndex = 1
        For Each txt In LengthFields()
            Type(txt, "2.5")
            Assert.Equal("2.500", Leave(txt))
        Next
    End Sub

    <Fact>
    Public Sub TypedHousingLengthsReachTheSizingInMmAndAfterSwitchingToInches()
        Type(frm.txtMaxShaftDia, "100")
        Type(frm.txtMaxHousingDia, "125")
        Type(frm.txtMinHousingDia, "124.95")
        Type(frm.txtHousingLength, "400")
        Dim closure = Result("Bore Closure Amount:"), length = Result("Calculated Machined Bearing Length:")
        ' A smaller minimum housing diameter is a tighter fit, so the bore closes more.
        Type(frm.txtMinHousingDia, "124.92")
        Assert.True(Result("Bore Closure Amount:") > closure)
        Type(frm.txtHousingLength, "304.8")
        Dim shorter = Result("Calculated Machined Bearing Length:")
        ' 304.8 mm is 12 in, 95.2 mm shorter than 400, so the bearing must shrink by at least 90
        ' mm but stay above 290.
        Assert.InRange(shorter, 290, length - 90)

        ' Inches show the same bearing; a length typed in inches is taken as inches.
        frm.cboLinearUnits.SelectedIndex = 1
        ' Switching units leaves the bearing unchanged: the same length, divided by 25.4, to
        ' within 0.001 in.
        Near(shorter / 25.4, Result("Calculated Machined Bearing Length:"), 0.001)
        ' 15.748 in is 399.999 mm, so the 400 mm length returns.
        Type(frm.txtHousingLength, "15.748")
        Near(length / 25.4, Result("Calculated Machined Bearing Length:"), 0.001)
        ' 4.919 in is 124.94 mm, near the 124.92 typed before, so the closure agrees to within
        ' 0.03 mm.
        Type(frm.txtMinHousingDia, "4.919")
        Near(closure, Result("Bore Closure Amount:") * 25.4, 0.03)
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub TypedGM2401AndFilmThicknessesReachTheSizingInMmAndInches()
        Type(frm.txtMaxShaftDia, "100")
        Type(frm.txtMaxHousingDia, "125")
        Type(frm.txtMinHousingDia, "124.95")
        Type(frm.txtHousingLength, "400")
        ' Grade 5 is picked by its sizing ID, not by its place in the list.
        Choose(frm.cboGradeOfElreria, AddressOf GetGradeOfElreriaSizingID2, 5)
        frm.rbCompositeCustom.Checked = True
        Type(frm.txtGM2401Thk, "3.25")
        Assert.Equal(3.25, Result("Thickness of GM2401 (black):", 2))
        frm.cboLinearUnits.SelectedIndex = 1
        ' 3.25 mm shown in inches is 0.12795, printed as 0.128.
        Assert.Equal(0.128, Result("Thickness of GM2401 (black):", 2))
        Type(frm.txtGM2401Thk, "0.1")
        Assert.Equal(0.1, Result("Thickness of GM2401 (black):", 2))

        ' A thicker bonding film leaves a thinner bearing wall, typed in inches or in mm.
        Choose(frm.cboTypeOfInstallation, AddressOf GetTypeOfInstallationID2, 3)
        Dim wall = Result("Bearing Wall Thickness:")
        Type(frm.txtBondAgentFilmThk, "0.1")
        ' The film was 0.015 in (0.381 mm) before, so raising it to 0.1 in thins the wall by the
        ' 0.085 in difference.
        Near(wall - (0.1 - 0.015), Result("Bearing Wall Thickness:"), 0.0015)
        frm.cboLinearUnits.SelectedIndex = 0
        Type(frm.txtBondAgentFilmThk, "0.38")
        ' 0.38 mm is about 0.01496 in, close to the starting film, so the wall returns to its
        ' first value, now in mm.
        Near(wall * 25.4, Result("Bearing Wall Thickness:"), 0.03)
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub RudderChoiceSetsTheDefaultMinimumTemperatureInCelsiusAndFahrenheit()
        ' With automatic temperature on, picking a rudder bearing writes its default minimum
        ' temperature.
        frm.chkAutomaticTemperature.Checked = True
        Choose(frm.cboTypeOfService, AddressOf GetTypeOfServiceID2, 3)
        frm.rbRudderPintleBearing.Checked = True
        Assert.Equal("-2", frm.txtMinimumOperatingTemperature.Text)
        frm.rbRudderStockBearing.Checked = True
        Assert.Equal("-25", frm.txtMinimumOperatingTemperature.Text)
        ' At index 1 the temperature box is in Fahrenheit: -2 °C is 28.4 °F and -25 °C is -13 °F.
        frm.cboTempUnits.SelectedIndex = 1
        frm.rbRudderPintleBearing.Checked = True
        Assert.Equal("28.4", frm.txtMinimumOperatingTemperature.Text)
        frm.rbRudderStockBearing.Checked = True
        Assert.Equal("-13", frm.txtMinimumOperatingTemperature.Text)

        ' A service that is not a rudder keeps its own default.
        Choose(frm.cboTypeOfService, AddressOf GetTypeOfServiceID2, 1)
        frm.rbRudderPintleBearing.Checked = True
        Assert.Equal("28.4", frm.txtMinimumOperatingTemperature.Text)
        frm.rbRudderStockBearing.Checked = True
        Assert.Equal("28.4", frm.txtMinimumOperatingTemperature.Text)
    End Sub
End Class
