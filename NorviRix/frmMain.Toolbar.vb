' Runs the main window's toolbar, menus and start-up sequence. Four check buttons, each with a
' matching menu item, pick one of the General Information, Input Data, Results and Temperature
' Chart views, and their CheckStateChanged handlers keep no more than one of them checked. Click
' handlers switch the visible panel; before Results or the chart they run the sizing, and when it
' fails they fall back to Input Data. At start-up the Shown handler checks registration, loads the
' data file and then checks the General Information button, whose handler edits the project fields
' in a dialog and hands on to Input Data. New, Open, Save and Save As share the Saved and
' SavedName fields to decide whether a file dialog is needed, and helper functions filter numeric
' key presses and rescale tolerance strings.
Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

  'critical dimensions in current unit of measure

  Private Sub tsbG_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbG.CheckStateChanged
    ' The dialog is built on every state change, including when the button is unchecked, and it is
    ' disposed at the end in both cases.
    Dim objdiaGeneralInfo As New diaGeneralInfo

    ' Setting the other buttons to False raises their CheckStateChanged handlers, but those
    ' handlers act only on a checked state, so this does not recurse.
    If tsbG.Checked = True Then
      tsbI.Checked = False
      tsbR.Checked = False
      tsbT.Checked = False

      tsmGeneralInformation.Checked = True
      tsmInputData.Checked = False
      tsmResults.Checked = False
      tsmTemperatureChart.Checked = False

      objdiaGeneralInfo.TextBox1.Text = tbi1ElreriaDistributor
      objdiaGeneralInfo.TextBox2.Text = tbi2Customer
      objdiaGeneralInfo.TextBox3.Text = tbi3ProjectReference
      objdiaGeneralInfo.TextBox4.Text = tbi4CalculatedBy
      objdiaGeneralInfo.TextBox5.Text = tbi5CheckedBy
      objdiaGeneralInfo.TextBox6.Text = tbi6Comments
      objdiaGeneralInfo.TextBox7.Text = tbi7DrawingNumber
      objdiaGeneralInfo.TextBox8.Text = tbi8MRPNumber

      ' The ShowDialog result is not checked, so the text is copied back into the fields whichever
      ' way the dialog closes.
      objdiaGeneralInfo.ShowDialog()

      tbi1ElreriaDistributor = objdiaGeneralInfo.TextBox1.Text
      tbi2Customer = objdiaGeneralInfo.TextBox2.Text
      tbi3ProjectReference = objdiaGeneralInfo.TextBox3.Text
      tbi4CalculatedBy = objdiaGeneralInfo.TextBox4.Text
      tbi5CheckedBy = objdiaGeneralInfo.TextBox5.Text
      tbi6Comments = objdiaGeneralInfo.TextBox6.Text
      tbi7DrawingNumber = objdiaGeneralInfo.TextBox7.Text
      tbi8MRPNumber = objdiaGeneralInfo.TextBox8.Text

      ' tsbI_Click checks tsbI, which clears tsbG through tsbI's handler, and shows Input Data.
      tsbI_Click(Nothing, Nothing)
    End If
    objdiaGeneralInfo.Dispose()
    objdiaGeneralInfo = Nothing
  End Sub

  ''' <summary>
  ''' This handler and the R and T handlers below follow the same pattern as tsbG's: a newly checked
  ''' button clears the other three buttons and checks only its own menu item. They change no
  ''' panels; the Click handlers do that.
  ''' </summary>
  Private Sub tsbI_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbI.CheckStateChanged
    If tsbI.Checked = True Then
      tsbG.Checked = False
      tsbR.Checked = False
      tsbT.Checked = False

      tsmGeneralInformation.Checked = False
      tsmInputData.Checked = True
      tsmResults.Checked = False
      tsmTemperatureChart.Checked = False

    End If
  End Sub

  Private Sub tsbR_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbR.CheckStateChanged
    If tsbR.Checked = True Then
      tsbG.Checked = False
      tsbI.Checked = False
      tsbT.Checked = False

      tsmGeneralInformation.Checked = False
      tsmInputData.Checked = False
      tsmResults.Checked = True
      tsmTemperatureChart.Checked = False

    End If
  End Sub

  Private Sub tsbT_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbT.CheckStateChanged
    If tsbT.Checked = True Then
      tsbG.Checked = False
      tsbI.Checked = False
      tsbR.Checked = False

      tsmGeneralInformation.Checked = False
      tsmInputData.Checked = False
      tsmResults.Checked = False
      tsmTemperatureChart.Checked = True
    End If
  End Sub

  Private Sub frmMain_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
    Dim objfrmUR As New frmUserRegistration

    ' Before the registration check passes, the main form is hidden so that only the registration
    ' dialog is visible.
    If ProgramStarter.GoodToGo() = False Then
      Me.Visible = False
      objfrmUR.ShowDialog()
    End If
    ' The data file is loaded once the check passes, also when it passed in the dialog above.
    If ProgramStarter.GoodToGo() Then
      ' With no stored path, the data file is first looked for in the application folder. If it is
      ' found, that path is stored in the settings for later starts; otherwise the user is asked
      ' to pick a file.
      If My.Settings.DataFile = "" Then
        If My.Computer.FileSystem.FileExists(CleanPath(My.Application.Info.DirectoryPath) & "Elreria Data File.thormat") Then
          My.Settings.DataFile = CleanPath(My.Application.Info.DirectoryPath) & "Elreria Data File.thormat"
          My.Settings.Save()
          Call LoadDataFile(Me)
        Else
          tsmDataFile_Click(Nothing, Nothing)
        End If
      Else
        ' A stored path whose file no longer exists sends the user to the picker instead of
        ' loading.
        If My.Computer.FileSystem.FileExists(My.Settings.DataFile) = False Then
          tsmDataFile_Click(Nothing, Nothing)
        Else
          Call LoadDataFile(Me)
        End If
      End If

      ' An empty or missing service-type collection means the data file gave nothing usable. The
      ' message is shown, but start-up goes on to the final check below.
      If collTypeOfService Is Nothing Then
        MsgBox("No Data, Elreria Bearings Sizing Calculation Program cannot start")
      ElseIf collTypeOfService.Count = 0 Then
        MsgBox("No Data, Elreria Bearings Sizing Calculation Program cannot start")
      End If

    End If

    ' GoodToGo is asked again, so the state after the registration dialog decides whether the
    ' program ends. The form is hidden here, and a hidden form ignores Close under Mono.
    If ProgramStarter.GoodToGo() = False Then
      Application.Exit()
      Exit Sub
    Else
      Me.Visible = True
    End If

    ' Checking tsbG raises tsbG_CheckStateChanged, which opens the General Information dialog and
    ' then switches to Input Data.
    tsbG.Checked = True

    objfrmUR = Nothing
  End Sub

  Private Sub tsbR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbR.Click
    Dim HasError As Boolean
    Dim strErrorMessage As String

    HasError = False
    strErrorMessage = ""

    ' The flag is set before every sizing run started from this view.
    RunSTAXLMatcher = True

    ' Results are shown only if sizing succeeds and HasError is still False. Any other
    ' outcome returns to Input Data.
    If RunSizing(False, HasError, strErrorMessage) = True And HasError = False Then
      ' Checking tsbR raises its CheckStateChanged handler, which clears the other buttons and
      ' menu items. This method then shows only the results panel.
      tsbR.Checked = True
      lblHeader.Text = "Results"
      lblHeader.ForeColor = Color.DarkGreen
      scrInputData.Visible = False
      rtbResults.Visible = True
      dgvTemperatureChart.Visible = False
    Else
      tsbI_Click(Nothing, Nothing)
    End If
  End Sub

  Private Sub tsbI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbI.Click
    ' tsbI_CheckStateChanged clears the other buttons when this changes the state; the menu item
    ' and panels are also set here so the view is right even when tsbI was already checked.
    tsbI.Checked = True
    tsmInputData.Checked = True
    lblHeader.Text = "Input Data"
    lblHeader.ForeColor = Color.Blue
    scrInputData.Visible = True
    rtbResults.Visible = False
    dgvTemperatureChart.Visible = False
  End Sub

  Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    ' FormatDateTime follows the current culture, so the status bar shows the date and time in the
    ' user's regional format.
    tssDate.Text = FormatDateTime(Now, DateFormat.ShortDate)
    tssTime.Text = FormatDateTime(Now, DateFormat.LongTime)
  End Sub

  Private Sub tsbT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbT.Click
    Dim HasError As Boolean
    Dim strErrorMessage As String

    HasError = False
    strErrorMessage = ""

    RunSTAXLMatcher = True

    ' For a bonded installation the frmOrderOfMBRun default instance is shown modally before
    ' sizing.
    If cboTypeOfInstallation.Text = "Bonded" Then frmOrderOfMBRun.ShowDialog()

    If RunSizing(False, HasError, strErrorMessage) = True And HasError = False Then
      tsbT.Checked = True
      lblHeader.Text = "Temperature Chart"
      lblHeader.ForeColor = Color.Red
      scrInputData.Visible = False
      rtbResults.Visible = False
      dgvTemperatureChart.Visible = True

      ' Columns 0 and 1 are switched by temperature unit. If the combo text is neither value, the
      ' column visibility stays as it was.
      If cboTempUnits.Text = "Celsius" Then
        dgvTemperatureChart.Columns(0).Visible = True
        dgvTemperatureChart.Columns(1).Visible = False
      ElseIf cboTempUnits.Text = "Fahrenheit" Then
        dgvTemperatureChart.Columns(0).Visible = False
        dgvTemperatureChart.Columns(1).Visible = True
      End If

      ' Columns 2 to 6 are shown for metric and columns 7 to 11 for imperial, and the other group
      ' is hidden. Any other combo text leaves the columns unchanged.
      If cboLinearUnits.Text = "Metric (mm)" Then
        dgvTemperatureChart.Columns(2).Visible = True
        dgvTemperatureChart.Columns(3).Visible = True
        dgvTemperatureChart.Columns(4).Visible = True
        dgvTemperatureChart.Columns(5).Visible = True
        dgvTemperatureChart.Columns(6).Visible = True
        dgvTemperatureChart.Columns(7).Visible = False
        dgvTemperatureChart.Columns(8).Visible = False
        dgvTemperatureChart.Columns(9).Visible = False
        dgvTemperatureChart.Columns(10).Visible = False
        dgvTemperatureChart.Columns(11).Visible = False
      ElseIf cboLinearUnits.Text = "Imperial (in)" Then
        dgvTemperatureChart.Columns(2).Visible = False
        dgvTemperatureChart.Columns(3).Visible = False
        dgvTemperatureChart.Columns(4).Visible = False
        dgvTemperatureChart.Columns(5).Visible = False
        dgvTemperatureChart.Columns(6).Visible = False
        dgvTemperatureChart.Columns(7).Visible = True
        dgvTemperatureChart.Columns(8).Visible = True
        dgvTemperatureChart.Columns(9).Visible = True
        dgvTemperatureChart.Columns(10).Visible = True
        dgvTemperatureChart.Columns(11).Visible = True
      End If
    Else
      tsbI_Click(Nothing, Nothing)
    End If
  End Sub

  Private Sub tsbG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbG.Click
  End Sub

  ''' <summary>
  ''' Filters a key press for a numeric text box: it returns the key code to accept it, or 0 to
  ''' reject it. Backspace (8) and Enter (13) always pass. Other keys must be digits (48 to 57) or
  ''' the period (46).
  ''' </summary>
  Private Function MaskInput(ByVal MyData As Integer, ByVal MyObject As TextBox, ByVal nDecimals As Integer) As Integer
    Dim DotLoc As Integer

    If MyData = 8 Then
      MaskInput = MyData
    ElseIf (MyData < 48 Or MyData > 57) And MyData <> 46 And MyData <> 13 Then
      MaskInput = 0
    ElseIf MyData = 13 Then
      MaskInput = MyData
    Else
      ' InStr is 1-based and SelectionStart is 0-based. For example, in "12.34" DotLoc is 3, so a
      ' caret at 2 is before the dot and is accepted.
      DotLoc = InStr(1, MyObject.Text, ".", vbTextCompare)
      If DotLoc > 0 Then
        ' A second period is rejected unless the current selection contains the existing one and
        ' so would replace it.
        If MyData = 46 And InStr(1, MyObject.SelectedText, ".", vbTextCompare) = 0 Then
          MaskInput = 0
        ElseIf InStr(1, MyObject.Text, ".", vbTextCompare) > MyObject.SelectionStart Then
          MaskInput = MyData
        ElseIf Len(MyObject.Text) - DotLoc >= nDecimals And MyObject.SelectionLength = 0 Then
          MaskInput = 0
        Else
          MaskInput = MyData
        End If
      Else
        MaskInput = MyData
      End If
    End If
  End Function

  ''' <summary>
  ''' Converts a "upper, lower" tolerance pair by dividing both values by DimScale. TolIn must hold
  ''' a comma, or Tol(1) does not exist. The first character of each part is kept as its sign.
  ''' </summary>
  Private Function GetAdjustedTolerance(ByVal TolIn As String, ByVal DimScale As Double, ByVal RoundingDigits As Integer) As String
    Dim TolOut As String
    Dim AdjTol(1) As String
    Dim Tol() As String
    Dim tempUpTol As String
    Dim tempDnTol As String
    Dim tempUpSign As String
    Dim tempDnSign As String

    Tol = Split(TolIn, ",", , CompareMethod.Text)
    tempUpSign = Microsoft.VisualBasic.Left(Trim(Tol(0)), 1)
    tempDnSign = Microsoft.VisualBasic.Left(Trim(Tol(1)), 1)
    ' Example: TolIn "+0.5, -0.3", DimScale 25.4, RoundingDigits 3. Then 0.5 / 25.4 gives "0.020",
    ' and Val skips the leading space, so −0.3 / 25.4 gives "-0.012".
    tempUpTol = FormatNumber(Val(Tol(0)) / DimScale, RoundingDigits)
    tempDnTol = FormatNumber(Val(Tol(1)) / DimScale, RoundingDigits)
    ' After scaling, values larger in size than 0.035 are rounded to two places and then padded
    ' back to RoundingDigits. For example, 2.0 / 25.4 gives "0.079", which becomes "0.080".
    If DimScale <> 1 Then
      If Val(tempUpTol) > 0.035 Then
        tempUpTol = FormatNumber(Math.Round(Val(tempUpTol), 2), RoundingDigits)
      ElseIf Val(tempUpTol) < -0.035 Then
        tempUpTol = FormatNumber(Math.Round(Val(tempUpTol), 2), RoundingDigits)
      End If
      If Val(tempDnTol) > 0.035 Then
        tempDnTol = FormatNumber(Math.Round(Val(tempDnTol), 2), RoundingDigits)
      ElseIf Val(tempDnTol) < -0.035 Then
        tempDnTol = FormatNumber(Math.Round(Val(tempDnTol), 2), RoundingDigits)
      End If
    End If
    ' Putting the sign in front of an already negative number gives "--". Collapsing that to one
    ' "-" makes the example "+0.020, -0.012".
    tempUpSign = Replace(tempUpSign & tempUpTol, "--", "-", , , CompareMethod.Text)
    tempDnSign = Replace(tempDnSign & tempDnTol, "--", "-", , , CompareMethod.Text)
    TolOut = tempUpSign & ", " & tempDnSign
    Return TolOut
  End Function

  ''' <summary>
  ''' Builds a groove depth tolerance with a zero upper value. The lower value is half of the first
  ''' tolerance value, scaled, and takes the sign of the second part. An empty TolIn gives an empty
  ''' result.
  ''' </summary>
  Private Function GetGrooveDepthTolerance(ByVal TolIn As String, ByVal DimScale As Double, ByVal RoundingDigits As Integer) As String
    Dim TolOut As String
    Dim tsign As String
    Dim toltemp As String
    Dim Tol(1) As String

    If TolIn <> "" Then
      Tol = Split(TolIn, ",", , CompareMethod.Text)
      tsign = Microsoft.VisualBasic.Left(Trim(Tol(0)), 1)
      toltemp = Microsoft.VisualBasic.Left(Trim(Tol(1)), 1)
      ' Example: TolIn "+0.2, -0.1", DimScale 1, RoundingDigits 2 gives 0.2 / 1 / 2 = "0.10" after
      ' the "-" sign, so the result is "+0.00, -0.10".
      toltemp = Replace(toltemp & FormatNumber(Val(Tol(0)) / DimScale / 2, RoundingDigits), "--", "-", , , CompareMethod.Text)
      ' Any RoundingDigits other than 2 gets a three-decimal zero upper value.
      If RoundingDigits = 2 Then
        TolOut = "+0.00, " & toltemp
      Else
        TolOut = "+0.000, " & toltemp
      End If
    Else
      TolOut = ""
    End If
    Return TolOut
  End Function

  Private Sub tsmGeneralInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGeneralInformation.Click
    ' Only an actual change of state raises tsbG_CheckStateChanged, so the dialog opens only when
    ' tsbG was unchecked.
    tsbG.Checked = True
  End Sub

  Private Sub tsmInputData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmInputData.Click
    ' The menu handlers pass Nothing because the toolbar handlers do not use sender or e.
    tsbI_Click(Nothing, Nothing)
  End Sub

  Private Sub tsmResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmResults.Click
    tsbR_Click(Nothing, Nothing)
  End Sub

  Private Sub tsmTemperatureChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTemperatureChart.Click
    tsbT_Click(Nothing, Nothing)
  End Sub

  Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    Me.Close()
  End Sub

  Private Sub tsbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click
    Dim objdiaGeneralInfo As New diaGeneralInfo

    ' The view switches to Input Data before the question, so the reset happens on the visible
    ' input panel.
    tsbI_Click(Nothing, Nothing)

    If MsgBox("This will clear All current Input Data.  Do you really want to do this?", MsgBoxStyle.YesNo, "New Input Data") = MsgBoxResult.Yes Then
      ' The unit combos are reset before the GetLinearScale calls below, so every stored scale
      ' matches the first linear unit.
      cboLinearUnits.SelectedIndex = 0
      cboTempUnits.SelectedIndex = 0
      rbCompositeStandard.Checked = True
      rbRudderStockBearing.Checked = True
      rbPumpElreriaMiniumClearance.Checked = True
      cboTypeOfService.SelectedIndex = 0
      cboGradeOfElreria.SelectedIndex = 0
      cboTypeOfLubrication.SelectedIndex = 0
      cboTypeOfInstallation.SelectedIndex = 0
      cboGroovedBearingStyle.SelectedIndex = 0
      cboBondingAgent.SelectedIndex = 0
      txtBondAgentFilmThk.Text = "0.381"
      cboTypeOfStaxl.SelectedIndex = 0
      txtNumberOfKeepers.Text = "0"
      txtTotalWidthOfKeepers.Text = "0.00"
      txtAllowanceForStackUpTolerance.Text = "0.00"
      txtMaximumOperatingTemperature.Text = "45"
      txtMinimumOperatingTemperature.Text = "-2"
      txtMachineShopAmbientTemperature.Text = "21"
      chkAutomaticTemperature.Checked = False
      chkMinHousingDiameter.Checked = False
      dblEnteredBondAgentFilmThk = 0
      dblEnteredBondAgentFilmThkScale = GetLinearScale(cboLinearUnits.Text)
      dblEnteredGM2401Thk = 0
      dblEnteredGM2401ThkScale = GetLinearScale(cboLinearUnits.Text)
      dblEnteredHousingLength = 0
      dblEnteredHousingLengthScale = GetLinearScale(cboLinearUnits.Text)
      dblEnteredMaxHousingDiameter = 0
      dblEnteredMaxHousingDiameterScale = GetLinearScale(cboLinearUnits.Text)
      dblEnteredMaxShaftDiameter = 0
      dblEnteredMaxShaftDiameterScale = GetLinearScale(cboLinearUnits.Text)
      dblEnteredMinHousingDiameter = 0
      dblEnteredMinHousingDiameterScale = GetLinearScale(cboLinearUnits.Text)
      dblEnteredTotalWidthOfKeepers = 0
      dblEnteredTotalWidthOfKeepersScale = GetLinearScale(cboLinearUnits.Text)
      dblAllowanceForStackUpTolerance = 0
      dblAllowanceForStackUpToleranceScale = GetLinearScale(cboLinearUnits.Text)
      txtMaxShaftDia.Text = "0.00"
      txtMaxHousingDia.Text = "0.00"
      txtMinHousingDia.Text = "0.00"
      txtHousingLength.Text = "0.00"
      txtLoadOnBearing.Text = "0"
      txtShaftSpeed.Text = "0"
      txtRequiredDryStartTime.Text = "30"

      ' Clearing Saved and SavedName makes the next Save ask for a file name.
      Saved = False
      SavedName = ""
      Text = "Elreria Bearings Sizing Calculation Program, " & strVersion

      ' The dialog starts with empty fields. Whatever it holds when it closes becomes the new
      ' general information.
      objdiaGeneralInfo.TextBox1.Text = ""
      objdiaGeneralInfo.TextBox2.Text = ""
      objdiaGeneralInfo.TextBox3.Text = ""
      objdiaGeneralInfo.TextBox4.Text = ""
      objdiaGeneralInfo.TextBox5.Text = ""
      objdiaGeneralInfo.TextBox6.Text = ""
      objdiaGeneralInfo.TextBox7.Text = ""
      objdiaGeneralInfo.TextBox8.Text = ""
      objdiaGeneralInfo.ShowDialog()

      tbi1ElreriaDistributor = objdiaGeneralInfo.TextBox1.Text
      tbi2Customer = objdiaGeneralInfo.TextBox2.Text
      tbi3ProjectReference = objdiaGeneralInfo.TextBox3.Text
      tbi4CalculatedBy = objdiaGeneralInfo.TextBox4.Text
      tbi5CheckedBy = objdiaGeneralInfo.TextBox5.Text
      tbi6Comments = objdiaGeneralInfo.TextBox6.Text
      tbi7DrawingNumber = objdiaGeneralInfo.TextBox7.Text
      tbi8MRPNumber = objdiaGeneralInfo.TextBox8.Text
    End If
    ' Disposal happens whether or not the reset was confirmed.
    objdiaGeneralInfo.Dispose()
  End Sub

  Private Sub tsbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOpen.Click
    With OpenFileDialog1
      .Title = "Open"
      .Filter = "Bearing Input Data (*.bng)|*.bng"
      ' The dialog result is not checked. A cancel is seen as an empty FileName, because FileName
      ' is cleared after each accepted open.
      .ShowDialog()
      If Len(.FileName) <> 0 Then
        SavedName = .FileName
        ' Saved is set to True so that a later Save writes back to this file without asking.
        Saved = True
        Me.Text = "Elreria Bearings - " & .FileName
        OpenFileDialog1.FileName = ""
        ' The view switches to Input Data before LoadAssumptions fills the input controls from the
        ' file.
        tsbI_Click(Nothing, Nothing)
        LoadAssumptions(SavedName)
      End If
    End With
  End Sub

  Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
    ' Once a file name is known, Save writes straight to SavedName. Only an unsaved document, or
    ' Save As, shows the dialog.
    If Saved = False Then
      With SaveFileDialog1
        .Title = "Save"
        .Filter = "Bearing Input Data (*.bng)|*.bng"
        .ShowDialog()
        If Len(.FileName) = 0 Then
          Exit Sub
        Else
          SavedName = .FileName
          Me.Text = "Elreria Bearings - " & .FileName
          ' FileName is cleared so that cancelling a later Save leaves it empty and writes nothing.
          .FileName = ""
        End If
      End With
    End If
    SaveAssumptions(SavedName)
    ' Saved is set only after the write, and a cancelled dialog leaves the method before this
    ' point.
    Saved = True
  End Sub

  Private Sub NewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripMenuItem.Click
    tsbNew_Click(Nothing, Nothing)
  End Sub

  Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click
    tsbOpen_Click(Nothing, Nothing)
  End Sub

  Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripMenuItem.Click
    tsbSave_Click(Nothing, Nothing)
  End Sub

  ''' <summary>
  ''' Keeps the chosen data file in My.Settings.DataFile for the next start and loads it; a cancel
  ''' keeps the current one.
  ''' </summary>
  Private Sub tsmDataFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDataFile.Click
    With ofdDataFile
      .Title = "Data File"
      .Filter = "Elreria Data File (*.thormat)|*.thormat"
      If .ShowDialog() = DialogResult.OK Then
        My.Settings.DataFile = .FileName
        My.Settings.Save()
        LoadDataFile(Me)
      End If
    End With
  End Sub

  ''' <summary>
  ''' The dialog is the default instance, whose custom option the installation handler enables.
  ''' </summary>
  Private Sub CustomizeTemperatureChartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CustomizeTemperatureChartToolStripMenuItem.Click
    ' The scale is set from the current linear unit before each showing, so the dialog works in
    ' the unit selected now.
    frmTempChartRange.DimScale = GetLinearScale(cboLinearUnits.Text)
    frmTempChartRange.ShowDialog()
  End Sub

  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click
    ' Clearing Saved forces tsbSave_Click to show the file dialog even when a file name is already
    ' known.
    Saved = False
    tsbSave_Click(Nothing, Nothing)
  End Sub

  Private Sub PrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintToolStripMenuItem.Click
    tsbPrint_Click(Nothing, Nothing)
  End Sub

End Class
