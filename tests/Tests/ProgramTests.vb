Imports System.Reflection
Imports System.Windows.Forms
Imports NorviRix

''' <summary>
''' The program's jobs on frmMain itself, started behind the registration check: the default frmMain
''' as the application framework creates it, without its Shown handler (the check), and then what
''' that handler does once the check passes. Dialogs are answered by a timer that ticks inside their
''' modal loops; one that no test expects is noted and closed.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    Private Shared ReadOnly ShippedDataFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Elreria Data File.thormat")
    Private Shared ReadOnly Settings As NorviRix.My.MySettings = NorviRix.My.MySettings.Default
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "nrx" & Guid.NewGuid().ToString("N"))
    ' Answers by dialog caption, each used once, in order.
    Private ReadOnly Answers As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly Handled As New List(Of Form)
    ' Caption and message of every dialog that was answered or closed, in order.
    Private ReadOnly Seen As New List(Of String)
    Private WithEvents Watcher As New Timer With {.Interval = 50}
    Private frm As frmMain

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        Settings.DataFile = ShippedDataFile
        Settings.Save()
        frm = Start()
        Watcher.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watcher.Stop()
        NorviRix.My.MyProject.Forms.frmMain = Nothing
        IO.Directory.Delete(Folder, True)
    End Sub

    Private Shared Function Start() As frmMain
        NorviRix.My.MyProject.Forms.frmMain = Nothing
        NorviRix.My.MyProject.Forms.frmTempChartRange = Nothing
        Dim f As frmMain = NorviRix.My.MyProject.Forms.frmMain
        Dim check = GetType(frmMain).GetMethod("frmMain_Shown", BindingFlags.NonPublic Or BindingFlags.Instance)
        RemoveHandler f.Shown, CType([Delegate].CreateDelegate(GetType(EventHandler), f, check), EventHandler)
        f.Show()
        LoadDataFile(f)
        Return f
    End Function

    Private Sub Watcher_Tick(sender As Object, e As EventArgs) Handles Watcher.Tick
        For Each f As Form In Application.OpenForms
            If f IsNot frm AndAlso f.Modal AndAlso f.Visible AndAlso Not Handled.Contains(f) Then
                Handled.Add(f)
                AddHandler f.FormClosed, Sub() Handled.Remove(f)
                Dim message = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(f.Text & ": " & If(message Is Nothing, "", CStr(message.GetValue(f))))
                Dim answer = Answers.FindIndex(Function(a) a.Key = f.Text)
                If answer < 0 Then
                    f.Close()
                Else
                    Dim act = Answers(answer).Value
                    Answers.RemoveAt(answer)
                    act(f)
                End If
                Exit For
            End If
        Next
    End Sub

    ' Finds a control of the dialog by its type and, if given, its text (without the & of a key).
    Private Shared Function Find(Of T As Control)(ByVal c As Control, Optional ByVal text As String = Nothing) As T
        For Each k As Control In c.Controls
            If TypeOf k Is T AndAlso (text Is Nothing OrElse k.Text.Replace("&", "") = text) Then Return k
            Dim inner = Find(Of T)(k, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Sub Answer(ByVal caption As String, ByVal act As Action(Of Form))
        Answers.Add(New KeyValuePair(Of String, Action(Of Form))(caption, act))
    End Sub

    Private Shared Sub Press(ByVal f As Form, ByVal text As String)
        Find(Of Button)(f, text).PerformClick()
    End Sub

    ' Answers a file dialog as a user: the full name typed in its File name box, then Open or Save.
    Private Shared Function FileName(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   For Each k As Control In f.Controls
                       If k.GetType() Is GetType(ComboBox) AndAlso CType(k, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then k.Text = path
                   Next
                   Dim button = If(Find(Of Button)(f, "Open"), Find(Of Button)(f, "Save"))
                   button.PerformClick()
               End Sub
    End Function

    ' Types into a box as a user does: the text, then the key-up that keeps the entered value.
    Private Sub Type(ByVal txt As TextBox, ByVal value As String)
        txt.Text = value
        Dim keyUp = GetType(frmMain).GetMethod(txt.Name & "_KeyUp", BindingFlags.NonPublic Or BindingFlags.Instance)
        If keyUp IsNot Nothing Then keyUp.Invoke(frm, {txt, New KeyEventArgs(Keys.D0)})
    End Sub

    Private Shared Sub Choose(ByVal cbo As ComboBox, ByVal id As Func(Of String, Integer), ByVal wanted As Integer)
        For i As Integer = 0 To cbo.Items.Count - 1
            If id(cbo.Items(i)) = wanted Then cbo.SelectedIndex = i : Return
        Next
        Throw New ArgumentException("no item " & wanted & " in " & cbo.Name)
    End Sub

    ' A 100 mm shaft in a 125.00/124.95 mm housing 400 mm long, installed as given.
    Private Sub EnterBearing(ByVal installation As Integer, Optional ByVal shaft As String = "100",
                             Optional ByVal maxHousing As String = "125", Optional ByVal minHousing As String = "124.95")
        Choose(frm.cboTypeOfInstallation, AddressOf GetTypeOfInstallationID2, installation)
        Type(frm.txtMaxShaftDia, shaft)
        Type(frm.txtMaxHousingDia, maxHousing)
        Type(frm.txtMinHousingDia, minHousing)
        Type(frm.txtHousingLength, "400")
    End Sub

    Private Function ChartRow(ByVal row As Integer) As String
        Dim cells As New List(Of String)
        For c As Integer = 0 To frm.dgvTemperatureChart.ColumnCount - 1
            cells.Add(CStr(frm.dgvTemperatureChart.Item(c, row).Value))
        Next
        Return String.Join("|", cells)
    End Function

    <Fact>
    Public Sub DataFileFillsTheListsAndServiceAndGradeReloadThem()
        For Each cbo In {frm.cboTypeOfService, frm.cboGradeOfElreria, frm.cboTypeOfLubrication, frm.cboTypeOfInstallation, frm.cboGroovedBearingStyle}
            Assert.NotEmpty(cbo.Items)
            Assert.NotEqual("", cbo.Text)
        Next
        Assert.Equal(collTypeOfService.Count, frm.cboTypeOfService.Items.Count)
        ' Each service lists the grades the data file gives it, and each grade its installations.
        Dim gradeLists As New HashSet(Of String)
        For i As Integer = 0 To frm.cboTypeOfService.Items.Count - 1
            frm.cboTypeOfService.SelectedIndex = i
            Dim recID = GetTypeOfServiceRecID(frm.cboTypeOfService.Text)
            Dim grades = (From g As clsGradeOfElreria In collGradeOfElreria Where g.gotServiceRecID = recID Select g.gotGradeOfElreria).ToList()
            Assert.Equal(grades, frm.cboGradeOfElreria.Items.Cast(Of String)())
            gradeLists.Add(String.Join("|", grades))
        Next
        Assert.True(gradeLists.Count > 1)
        Dim installationLists As New HashSet(Of String)
        For i As Integer = 0 To frm.cboGradeOfElreria.Items.Count - 1
            frm.cboGradeOfElreria.SelectedIndex = i
            Dim grade = frm.cboGradeOfElreria.Text
            Dim installations = (From t As clsTypeOfInstallation In collTypeOfInstallation Where t.toiGradeOfElreria = grade Select t.toiTypeOfInstallation).ToList()
            Assert.Equal(installations, frm.cboTypeOfInstallation.Items.Cast(Of String)())
            Assert.Contains(frm.cboTypeOfInstallation.Text, installations)
            installationLists.Add(String.Join("|", installations))
        Next
        Assert.True(installationLists.Count > 1)
        ' A chosen bonding agent stays through a grade change.
        frm.cboBondingAgent.SelectedIndex = 1
        Dim agent = frm.cboBondingAgent.Text
        frm.cboGradeOfElreria.SelectedIndex = 0
        Assert.Equal(agent, frm.cboBondingAgent.Text)
    End Sub

    <Fact>
    Public Sub DataFileMenuLoadsAnotherFileAndKeepsIt()
        ' Another data file: the shipped one less its last service record.
        Dim lines = IO.File.ReadAllLines(ShippedDataFile).ToList()
        lines.RemoveAt(lines.FindLastIndex(Function(l) l.TrimStart().StartsWith("<A1 ")))
        Dim other = IO.Path.Combine(Folder, "Other.thormat")
        IO.File.WriteAllLines(other, lines)
        Dim services = frm.cboTypeOfService.Items.Count

        Answer("Data File", FileName(other))
        frm.tsmDataFile.PerformClick()

        Assert.Equal(services - 1, frm.cboTypeOfService.Items.Count)
        Settings.Reload()
        Assert.Equal(other, Settings.DataFile)
        frm = Start()
        Assert.Equal(services - 1, frm.cboTypeOfService.Items.Count)
    End Sub

    <Fact>
    Public Sub GeneralInformationKeepsWhatIsTyped()
        Dim typed = {"Distributor", "Customer", "Project", "Calculated", "Checked", "Comments, two", "DRW-1", "MRP-2"}
        Answer("General Information", Sub(f)
                            For n As Integer = 1 To 8
                                f.Controls("TextBox" & n).Text = typed(n - 1)
                            Next
                            Press(f, "OK")
                        End Sub)
        frm.tsbG.Checked = True
        Assert.Equal(typed, {tbi1ElreriaDistributor, tbi2Customer, tbi3ProjectReference, tbi4CalculatedBy, tbi5CheckedBy, tbi6Comments, tbi7DrawingNumber, tbi8MRPNumber})
        Assert.True(frm.tsbI.Checked)

        Dim shown As String = Nothing
        Answer("General Information", Sub(f)
                            shown = CType(f, diaGeneralInfo).TextBox8.Text
                            Press(f, "OK")
                        End Sub)
        frm.tsmGeneralInformation.PerformClick()
        Assert.Equal("MRP-2", shown)

        ' Opened from Results, it goes back to the Input Data view.
        EnterBearing(1)
        frm.tsbR.PerformClick()
        Answer("General Information", Sub(f) Press(f, "OK"))
        frm.tsbG.Checked = True
        Assert.True(frm.scrInputData.Visible)
        Assert.False(frm.rtbResults.Visible)

        ' New asks for it blank and keeps what is typed there.
        Answer("New Input Data", Sub(f) Press(f, "Yes"))
        Answer("General Information", Sub(f)
                            f.Controls("TextBox2").Text = "New customer"
                            Press(f, "OK")
                        End Sub)
        frm.tsbNew.PerformClick()
        Assert.Equal({"", "New customer", ""}, {tbi1ElreriaDistributor, tbi2Customer, tbi8MRPNumber})
        Assert.Empty(Seen.Where(Function(s) s.StartsWith("Design Tip")))
    End Sub

    <Fact>
    Public Sub ResultsSizeInMillimetresAndInches()
        EnterBearing(1)
        frm.tsbR.PerformClick()
        Assert.True(frm.rtbResults.Visible)
        Assert.Equal("Results", frm.lblHeader.Text)
        Dim metric = frm.rtbResults.Text
        Assert.Contains("Machined Bearing Inside Diameter:", metric)
        Assert.Contains(" mm", metric)
        Assert.Contains(" °C", metric)

        frm.cboLinearUnits.SelectedIndex = 1
        frm.cboTempUnits.SelectedIndex = 1
        frm.tsmResults.PerformClick()
        Dim imperial = frm.rtbResults.Text
        Assert.Contains(" in", imperial)
        Assert.Contains(" °F", imperial)
        ' The same bearing: its inside diameter in inches is the one in millimetres.
        Assert.Equal(ResultValue(metric, "Machined Bearing Inside Diameter:") / 25.4, ResultValue(imperial, "Machined Bearing Inside Diameter:"), 2)
        Assert.Empty(Seen)
    End Sub

    Private Shared Function ResultValue(ByVal results As String, ByVal label As String) As Double
        Dim line = results.Split(ChrW(10)).First(Function(l) l.StartsWith(label))
        Return Val(line.Substring(label.Length).Trim())
    End Function

    <Fact>
    Public Sub ShaftLargerThanTheHousingShowsTheDesignTipAndReturnsToInputData()
        EnterBearing(1, shaft:="130")
        frm.tsbR.PerformClick()
        Assert.Equal({"Design Tip: Maximum Shaft Diameter must be smaller than the Housing Diameter."}, Seen)
        Assert.Equal("Input Data", frm.lblHeader.Text)
        Assert.True(frm.scrInputData.Visible)
        Assert.False(frm.rtbResults.Visible)
    End Sub

    <Fact>
    Public Sub TemperatureChartFollowsTheOrderOfBondingAndTheCustomChart()
        EnterBearing(1)
        frm.tsbT.PerformClick()
        Assert.True(frm.dgvTemperatureChart.Visible)
        Assert.Equal(CStr(Settings.TempChartRangeStartValue), CStr(frm.dgvTemperatureChart.Item(0, 3).Value))
        Assert.NotEqual("", CStr(frm.dgvTemperatureChart.Item(3, 3).Value))

        ' Options > Customize Temperature Chart: the chart starts at 10 °C, then custom dimensions.
        Answer("Customize Temperature Chart", Sub(f)
                            CType(f, frmTempChartRange).txtStartTemperature.Text = "10"
                            Press(f, "OK")
                        End Sub)
        frm.CustomizeTemperatureChartToolStripMenuItem.PerformClick()
        frm.tsmTemperatureChart.PerformClick()
        Assert.Equal("10", CStr(frm.dgvTemperatureChart.Item(0, 3).Value))
        Answer("Customize Temperature Chart", Sub(f)
                            Dim d = CType(f, frmTempChartRange)
                            d.OptionTempCustom.Checked = True
                            d.txtMachinedBearingOD.Text = "150"
                            d.txtMachinedBearingID.Text = "120"
                            d.txtMachinedBearingLength.Text = "300"
                            Press(f, "OK")
                        End Sub)
        frm.CustomizeTemperatureChartToolStripMenuItem.PerformClick()
        frm.tsbT.PerformClick()
        Assert.InRange(Val(frm.dgvTemperatureChart.Item(3, 3).Value), 119, 121)

        ' Bonded: the order of machining and bonding is asked first, and its choice is the chart's.
        EnterBearing(3)
        Dim charts As New List(Of String)
        For Each choice In {"rbOrderOne", "rbOrderTwo", "rbOrderThree"}
            Answer("Order of Machining and Bonding", Sub(f)
                                CType(f.Controls(choice), RadioButton).Checked = True
                                Press(f, "OK")
                            End Sub)
            frm.tsbT.PerformClick()
            Assert.True(frm.dgvTemperatureChart.Visible)
            charts.Add(ChartRow(10))
        Next
        Assert.Equal(3, intTemperatureChartType)
        Assert.Equal(3, charts.Distinct().Count)
        Assert.Empty(Answers)
    End Sub

    <Fact>
    Public Sub StaxlMatcherPicksTheTypeShownAndSuggestedHousingFillsBothDiameters()
        ' Choosing STAXL staves ticks Suggested Minimum Required Housing Diameter, which fills both
        ' housing diameters from the shaft as it is typed.
        Type(frm.txtHousingLength, "400")
        Choose(frm.cboTypeOfInstallation, AddressOf GetTypeOfInstallationID2, 4)
        Type(frm.txtMaxShaftDia, "300")
        Assert.True(frm.chkMinHousingDiameter.Checked)
        Dim maxHousing = Val(frm.txtMaxHousingDia.Text), minHousing = Val(frm.txtMinHousingDia.Text)
        Assert.InRange(minHousing, 300.01, 790)
        Assert.InRange(maxHousing, minHousing, minHousing + 1)

        ' Leaving the shaft box unticks it; then a housing with a 22.5 mm gap for the staves.
        frm.chkMinHousingDiameter.Checked = False
        Type(frm.txtMaxHousingDia, "345")
        Type(frm.txtMinHousingDia, "344.9")
        frm.cboTypeOfStaxl.SelectedIndex = 0
        frm.tsbR.PerformClick()
        Assert.Empty(Seen)
        Assert.True(frm.rtbResults.Visible)
        Assert.NotEqual(frm.cboTypeOfStaxl.Items(0), frm.cboTypeOfStaxl.Text)
        Assert.Contains("Type of STAXL:" & vbTab & vbTab & vbTab & vbTab & frm.cboTypeOfStaxl.Text & vbLf, frm.rtbResults.Text)
        ' Ticking the box sizes again without the matcher: the results keep the type shown.
        frm.chkMinHousingDiameter.Checked = True
        Assert.Contains("Type of STAXL:" & vbTab & vbTab & vbTab & vbTab & frm.cboTypeOfStaxl.Text & vbLf, frm.rtbResults.Text)

        ' A gap too wide for its module: the matcher's tip, and no results of the bearing before.
        frm.chkMinHousingDiameter.Checked = False
        Type(frm.txtMaxShaftDia, "240")
        Type(frm.txtMaxHousingDia, "300")
        Type(frm.txtMinHousingDia, "299.95")
        frm.tsbR.PerformClick()
        Assert.Equal({"Design Tip: Reduce Housing to suit Stave Thickness"}, Seen)
        Assert.DoesNotContain("Inside Diameter", frm.rtbResults.Text)
    End Sub

    <Fact>
    Public Sub InputDataSavedOpensBackToTheSameInputs()
        Dim bng = IO.Path.Combine(Folder, "bearing.bng")
        frm.cboTypeOfService.SelectedIndex = 1
        EnterBearing(1, shaft:="101.5", maxHousing:="126.3", minHousing:="126.1")
        Type(frm.txtLoadOnBearing, "2500")
        tbi2Customer = "Customer, Ltd"
        Dim inputs = Snapshot()

        Answer("Save", FileName(bng))
        frm.SaveAsToolStripMenuItem.PerformClick()
        Assert.True(IO.File.Exists(bng))

        ' New, answered Yes, clears the inputs and then asks for the General Information.
        Answer("New Input Data", Sub(f) Press(f, "Yes"))
        Answer("General Information", Sub(f) Press(f, "OK"))
        frm.tsbNew.PerformClick()
        Assert.Equal("0.00", frm.txtMaxShaftDia.Text)
        Assert.NotEqual(inputs, Snapshot())

        Answer("Open", FileName(bng))
        frm.OpenToolStripMenuItem.PerformClick()
        Assert.Equal(inputs, Snapshot())
        Assert.Equal("Customer, Ltd", tbi2Customer)

        ' Save writes to the opened file without asking.
        Type(frm.txtShaftSpeed, "250")
        IO.File.Delete(bng)
        frm.tsbSave.PerformClick()
        Assert.True(IO.File.Exists(bng))

        ' Save As, then Cancel, writes nothing, not even to the last file saved.
        Dim saved = IO.File.ReadAllText(bng)
        Type(frm.txtShaftSpeed, "300")
        Answer("Save", Sub(f) Press(f, "Cancel"))
        frm.SaveAsToolStripMenuItem.PerformClick()
        Assert.Equal(saved, IO.File.ReadAllText(bng))
        Assert.Empty(Answers)
    End Sub

    Private Function Snapshot() As String
        Return String.Join("|", frm.cboTypeOfService.Text, frm.cboGradeOfElreria.Text, frm.cboTypeOfLubrication.Text,
                           frm.cboTypeOfInstallation.Text, frm.txtMaxShaftDia.Text, frm.txtMaxHousingDia.Text,
                           frm.txtMinHousingDia.Text, frm.txtHousingLength.Text, frm.txtLoadOnBearing.Text,
                           frm.txtMaximumOperatingTemperature.Text, frm.txtMinimumOperatingTemperature.Text)
    End Function

    <Fact>
    Public Sub PaperSizeIsKeptAcrossARestartAndExitCloses()
        frm.tsiA4SizePaper.PerformClick()
        Settings.Reload()
        frm = Start()
        Assert.True(frm.tsiA4SizePaper.Checked)
        Assert.False(frm.tsiASizePaper.Checked)
        frm.tsiASizePaper.PerformClick()
        Settings.Reload()
        frm = Start()
        Assert.True(frm.tsiASizePaper.Checked)
        Assert.Equal("Print A Size", frm.tsbPrint.ToolTipText)

        frm.ExitToolStripMenuItem.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub RegistrationCheckPassesNoEmptyOrMadeUpCode()
        Dim kept = Settings.RegCode
        For Each code In {"", "1234567890", "12ABC34567"}
            Settings.RegCode = code
            Assert.False(ProgramStarter.GoodToGo())
        Next
        Settings.RegCode = kept

        ' Closing the registration form with the check still failing ends the program, with no
        ' General Information after it.
        GetType(frmMain).GetMethod("frmMain_Shown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm, EventArgs.Empty})
        Assert.Equal({"User Registration: "}, Seen)
        Assert.True(frm.IsDisposed)
        ' The quit that Application.Exit posts ends this dialog's loop, not a later test's.
        Using f As New Form
            f.ShowDialog()
        End Using
    End Sub

    <Fact>
    Public Sub CustomizedCompositeOpensTheGM2401Box()
        Choose(frm.cboGradeOfElreria, AddressOf GetGradeOfElreriaSizingID2, 5)
        frm.rbCompositeCustom.Checked = True
        Assert.True(frm.txtGM2401Thk.Enabled)
        frm.rbCompositeStandard.Checked = True
        Assert.False(frm.txtGM2401Thk.Enabled)
    End Sub
End Class
