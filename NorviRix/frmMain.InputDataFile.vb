' Saves the form's bearing inputs to a comma-delimited text file and reads them back, using the
' Visual Basic file-number functions. LoadAssumptions must read fields in exactly the order
' SaveAssumptions prints them. Each measured value is written twice, metric then imperial (Celsius
' then Fahrenheit for temperatures), converted from the unit the form shows. Loading reads both
' copies and keeps the one that matches the unit codes at the top of the file. Choice lists are
' stored as numeric IDs and turned back into display text by lookup helpers. Loading also sets
' several dblEntered value and scale pairs and calls some change handlers directly with
' Interactive set to True.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields are pulled with Input, which splits on commas and line ends alike, so a saved line
    ''' such as "1,2" yields two successive reads; the order of reads below is the file layout.
    ''' </summary>
    Private Sub LoadAssumptions(ByVal strPathName As String)
        ' Any failure jumps to the close step: a missing file, a short file, or CDbl on an empty
        ' box. Fields read before the failure stay in the form; the rest keep their old values, and
        ' a message says so.
        On Error GoTo Err_Open_Assumption_File

        Dim sValue As String = ""
        Dim sOtherValue As String = ""
        Dim sGradeOfElreria As String = ""
        Dim sTypeOfLubrication As String = ""
        Dim sTypeOfService As String = ""
        Dim sTypeOfInstallation As String = ""
        Dim iFile As Short

        Interactive = False

        ' FreeFile returns a file number not already in use, so this file does not clash with any
        ' other file the program has open.
        iFile = FreeFile()

        FileOpen(iFile, strPathName, OpenMode.Input, OpenAccess.Default, OpenShare.Default)

        ' Interactive is True while the two unit combos are set. It stays False for the rest of
        ' the load except around the direct handler calls.
        Interactive = True

        ' First field: 1 selects metric lengths, and any other value selects imperial, including a
        ' blank, which Val reads as 0.
        Input(iFile, sValue)
        If Val(sValue) = 1 Then
            cboLinearUnits.Text = "Metric (mm)"
        Else
            cboLinearUnits.Text = "Imperial (in)"
        End If

        ' Second field of the first line: 1 selects Celsius, anything else Fahrenheit. Both unit
        ' combos must be set before the value lines, because every branch below tests them.
        Input(iFile, sValue)
        If Val(sValue) = 1 Then
            cboTempUnits.Text = "Celsius"
        Else
            cboTempUnits.Text = "Fahrenheit"
        End If

        Interactive = False

        ' Each temperature line holds Celsius first, then Fahrenheit. Both are read, and the one
        ' matching the current unit is kept.
        Input(iFile, sValue)
        Input(iFile, sOtherValue)
        ' A line saved as "100,212" puts 100 in the box under Celsius and 212 under Fahrenheit.
        If cboTempUnits.Text = "Celsius" Then
            txtMaximumOperatingTemperature.Text = sValue
        Else
            txtMaximumOperatingTemperature.Text = sOtherValue
        End If

        Input(iFile, sValue)
        Input(iFile, sOtherValue)
        If cboTempUnits.Text = "Celsius" Then
            txtMinimumOperatingTemperature.Text = sValue
        Else
            txtMinimumOperatingTemperature.Text = sOtherValue
        End If

        Input(iFile, sValue)
        Input(iFile, sOtherValue)
        If cboTempUnits.Text = "Celsius" Then
            txtMachineShopAmbientTemperature.Text = sValue
        Else
            txtMachineShopAmbientTemperature.Text = sOtherValue
        End If

        ' Each length line holds mm first, then inches. Here sOtherValue takes the first field and
        ' sValue the second.
        Input(iFile, sOtherValue)
        Input(iFile, sValue)
        If cboLinearUnits.Text = "Metric (mm)" Then
            txtMaxHousingDia.Text = sOtherValue
        Else
            txtMaxHousingDia.Text = sValue
        End If
        ' The parsed number and the scale taken from the unit combo are stored as a pair; every
        ' length below that has a dblEntered field updates its pair the same way.
        dblEnteredMaxHousingDiameter = CDbl(txtMaxHousingDia.Text)
        dblEnteredMaxHousingDiameterScale = GetLinearScale(cboLinearUnits.Text)

        Input(iFile, sOtherValue)
        Input(iFile, sValue)
        If cboLinearUnits.Text = "Metric (mm)" Then
            txtMinHousingDia.Text = sOtherValue
        Else
            txtMinHousingDia.Text = sValue
        End If
        dblEnteredMinHousingDiameter = CDbl(txtMinHousingDia.Text)
        dblEnteredMinHousingDiameterScale = GetLinearScale(cboLinearUnits.Text)

        Input(iFile, sOtherValue)
        Input(iFile, sValue)
        If cboLinearUnits.Text = "Metric (mm)" Then
            txtMaxShaftDia.Text = sOtherValue
        Else
            txtMaxShaftDia.Text = sValue
        End If
        dblEnteredMaxShaftDiameter = CDbl(txtMaxShaftDia.Text)
        dblEnteredMaxShaftDiameterScale = GetLinearScale(cboLinearUnits.Text)

        Input(iFile, sOtherValue)
        Input(iFile, sValue)
        If cboLinearUnits.Text = "Metric (mm)" Then
            txtHousingLength.Text = sOtherValue
        Else
            txtHousingLength.Text = sValue
        End If
        dblEnteredHousingLength = CDbl(txtHousingLength.Text)
        dblEnteredHousingLengthScale = GetLinearScale(cboLinearUnits.Text)

        ' These fields come from two saved lines, lubrication with grade and then service with
        ' installation. Lubrication and installation are applied after the grade handler has run,
        ' so anything that handler puts in those two boxes is overwritten.
        Input(iFile, sTypeOfLubrication)
        Input(iFile, sGradeOfElreria)
        Input(iFile, sTypeOfService)
        Input(iFile, sTypeOfInstallation)

        cboTypeOfService.Text = GetTypeOfServiceStringFromRecID(CInt(Val(sTypeOfService)))

        ' A stored 3 is looked up as a sizing ID and a stored 12 as a material ID; the cut-off is
        ' 10.
        If Val(sGradeOfElreria) < 10 Then
            cboGradeOfElreria.Text = GetGradeOfElreriaStringFromSizingID(CInt(Val(sGradeOfElreria)))
        Else
            cboGradeOfElreria.Text = GetGradeOfElreriaStringFromMaterialID(CInt(Val(sGradeOfElreria)))
        End If
        ' The handler gets Nothing for sender and event arguments, and Interactive is True only
        ' for the length of the call.
        Interactive = True
        cboGradeOfElreria_SelectedIndexChanged(Nothing, Nothing)
        Interactive = False

        cboTypeOfLubrication.Text = GetTypeOfLubricationString2(CInt(Val(sTypeOfLubrication)))

        cboTypeOfInstallation.Text = GetTypeOfInstallationString2(CInt(Val(sTypeOfInstallation)))

        ' The first field is the metric load and the second is that load times 2.205 (see
        ' SaveAssumptions). Unlike the lengths, no dblEntered pair is kept for the load.
        Input(iFile, sValue)
        Input(iFile, sOtherValue)

        If cboLinearUnits.Text = "Metric (mm)" Then
            txtLoadOnBearing.Text = sValue
        Else
            txtLoadOnBearing.Text = sOtherValue
        End If

        ' Shaft speed and keeper count are single unconverted fields, copied into their boxes as
        ' text.
        Input(iFile, sValue)
        txtShaftSpeed.Text = sValue

        Input(iFile, sValue)
        txtNumberOfKeepers.Text = sValue

        Input(iFile, sValue)
        Input(iFile, sOtherValue)
        If cboLinearUnits.Text = "Metric (mm)" Then
            txtTotalWidthOfKeepers.Text = sValue
        Else
            txtTotalWidthOfKeepers.Text = sOtherValue
        End If
        dblEnteredTotalWidthOfKeepers = CDbl(txtTotalWidthOfKeepers.Text)
        dblEnteredTotalWidthOfKeepersScale = GetLinearScale(cboLinearUnits.Text)

        Input(iFile, sValue)
        ' The stored bonding-agent ID is turned back into its display text before the handler
        ' runs.
        cboBondingAgent.Text = GetBondingAgentString(CInt(Val(sValue)))
        Interactive = True
        cboBondingAgent_SelectedIndexChanged(Nothing, Nothing)
        Interactive = False

        Input(iFile, sValue)
        Input(iFile, sOtherValue)
        If cboLinearUnits.Text = "Metric (mm)" Then
            txtBondAgentFilmThk.Text = sValue
        Else
            txtBondAgentFilmThk.Text = sOtherValue
        End If
        dblEnteredBondAgentFilmThk = CDbl(txtBondAgentFilmThk.Text)
        dblEnteredBondAgentFilmThkScale = GetLinearScale(cboLinearUnits.Text)

        ' 1 means custom composite and anything else standard. The handler runs whichever button
        ' was set, so both outcomes pass through it.
        Input(iFile, sValue)
        If Val(sValue) = 1 Then
            rbCompositeCustom.Checked = True
        Else
            rbCompositeStandard.Checked = True
        End If
        Interactive = True
        rbCompositeCustom_CheckedChanged(Nothing, Nothing)
        Interactive = False

        Input(iFile, sValue)
        Input(iFile, sOtherValue)
        If cboLinearUnits.Text = "Metric (mm)" Then
            txtGM2401Thk.Text = sValue
        Else
            txtGM2401Thk.Text = sOtherValue
        End If
        dblEnteredGM2401Thk = CDbl(txtGM2401Thk.Text)
        dblEnteredGM2401ThkScale = GetLinearScale(cboLinearUnits.Text)

        ' Dry start time is one unconverted field.
        Input(iFile, sValue)
        txtRequiredDryStartTime.Text = sValue

        ' STAXL type and grooved style share one saved line and are read as two fields.
        Input(iFile, sValue)
        cboTypeOfStaxl.Text = GetTypeOfSTAXLString(CInt(Val(sValue)))

        Input(iFile, sValue)
        cboGroovedBearingStyle.Text = GetGroovedBearingStyleString2(CInt(Val(sValue)))

        Input(iFile, sValue)
        ' 2 selects the rudder stock bearing; anything else, including the 1 written for pintle,
        ' selects the pintle bearing.
        If Val(sValue) = 2 Then
            rbRudderStockBearing.Checked = True
        Else
            rbRudderPintleBearing.Checked = True
        End If

        ' The eight title-block strings are saved in double quotes, which Input strips, so a comma
        ' inside a value stays part of that value.
        Input(iFile, sValue)
        tbi1ElreriaDistributor = sValue
        Input(iFile, sValue)
        tbi2Customer = sValue
        Input(iFile, sValue)
        tbi3ProjectReference = sValue
        Input(iFile, sValue)
        tbi4CalculatedBy = sValue
        Input(iFile, sValue)
        tbi5CheckedBy = sValue
        Input(iFile, sValue)
        tbi6Comments = sValue
        Input(iFile, sValue)
        tbi7DrawingNumber = sValue
        Input(iFile, sValue)
        tbi8MRPNumber = sValue

        Input(iFile, sValue)
        ' 1 selects user-defined pump clearance and anything else minimum clearance; the handler
        ' runs either way.
        If Val(sValue) = 1 Then
            rbPumpUserDefindedClearance.Checked = True
        Else
            rbPumpElreriaMiniumClearance.Checked = True
        End If
        Interactive = True
        rbPumpUserDefindedClearance_CheckedChanged(Nothing, Nothing)
        Interactive = False

        Input(iFile, sValue)
        Input(iFile, sOtherValue)
        If cboLinearUnits.Text = "Metric (mm)" Then
            txtAllowanceForStackUpTolerance.Text = sValue
        Else
            txtAllowanceForStackUpTolerance.Text = sOtherValue
        End If
        dblAllowanceForStackUpTolerance = CDbl(txtAllowanceForStackUpTolerance.Text)
        dblAllowanceForStackUpToleranceScale = GetLinearScale(cboLinearUnits.Text)
        ' Errors that called handlers ignored are not this load's.
        Err.Clear()

' Reached after the last field or after an error. The file is closed and Interactive ends True on
' both paths; after an error the user is told that the file was not read to its end.
Err_Open_Assumption_File:
        If Err.Number <> 0 Then MsgBox("The input data file could not be read completely: " & Err.Description, MsgBoxStyle.Exclamation, "Warning")

        FileClose(iFile)

        Interactive = True
    End Sub

    ''' <summary>
    ''' Writes the layout that LoadAssumptions reads, one PrintLine per line, with paired values
    ''' separated by a comma. Boxes are parsed with Val, which gives 0 for blank or non-numeric text
    ''' rather than failing, so a save completes even with empty inputs. Output mode replaces any
    ''' existing file of that name.
    ''' </summary>
    Private Sub SaveAssumptions(ByVal SavedName As String)
        Dim iSavedFile As Short
        Dim MM_PER_IN As Double
        Dim DC_TO_DF_SCALE As Double
        Dim DC_TO_DF_OFFSET As Double
        Dim CurrentLinearUnits As Integer
        Dim CurrentTempUnits As Integer

        ' Unit codes are 1 and 2, but LoadAssumptions only checks for 1 and treats every other
        ' value as the second unit.
        If cboLinearUnits.Text = "Metric (mm)" Then
            CurrentLinearUnits = 1
        Else
            CurrentLinearUnits = 2
        End If

        ' There are 25.4 mm per inch, and F = C × 1.8 + 32.
        MM_PER_IN = 25.4
        DC_TO_DF_SCALE = 1.8
        DC_TO_DF_OFFSET = 32

        If cboTempUnits.Text = "Celsius" Then
            CurrentTempUnits = 1
        Else
            CurrentTempUnits = 2
        End If

        iSavedFile = FreeFile()

        FileOpen(iSavedFile, SavedName, OpenMode.Output, OpenAccess.Default, OpenShare.Default)

        ' First line, for example "1,2" for metric lengths with Fahrenheit temperatures.
        PrintLine(iSavedFile, CurrentLinearUnits & "," & CurrentTempUnits)

        ' Temperatures are written unrounded. In Fahrenheit, a box holding 212 gives (212 − 32) /
        ' 1.8 = 100, so the line is "100,212", the same line a Celsius entry of 100 produces.
        If CurrentTempUnits = 1 Then
            PrintLine(iSavedFile, Val(txtMaximumOperatingTemperature.Text) & "," & Val(txtMaximumOperatingTemperature.Text) * DC_TO_DF_SCALE + DC_TO_DF_OFFSET)
        Else
            PrintLine(iSavedFile, (Val(txtMaximumOperatingTemperature.Text) - DC_TO_DF_OFFSET) / DC_TO_DF_SCALE & "," & Val(txtMaximumOperatingTemperature.Text))
        End If

        If CurrentTempUnits = 1 Then
            PrintLine(iSavedFile, Val(txtMinimumOperatingTemperature.Text) & "," & Val(txtMinimumOperatingTemperature.Text) * DC_TO_DF_SCALE + DC_TO_DF_OFFSET)
        Else
            PrintLine(iSavedFile, (Val(txtMinimumOperatingTemperature.Text) - DC_TO_DF_OFFSET) / DC_TO_DF_SCALE & "," & Val(txtMinimumOperatingTemperature.Text))
        End If

        If CurrentTempUnits = 1 Then
            PrintLine(iSavedFile, Val(txtMachineShopAmbientTemperature.Text) & "," & Val(txtMachineShopAmbientTemperature.Text) * DC_TO_DF_SCALE + DC_TO_DF_OFFSET)
        Else
            PrintLine(iSavedFile, (Val(txtMachineShopAmbientTemperature.Text) - DC_TO_DF_OFFSET) / DC_TO_DF_SCALE & "," & Val(txtMachineShopAmbientTemperature.Text))
        End If

        ' Lengths keep 2 decimals in mm and 3 in inches. In inches, 2 gives 2 × 25.4 = 50.8 and
        ' the line "50.8,2". In mm, 10 gives 10 / 25.4 ≈ 0.3937, rounded to "10,0.394".
        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtMaxHousingDia.Text), 2) & "," & Math.Round(Val(txtMaxHousingDia.Text) / MM_PER_IN, 3))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtMaxHousingDia.Text) * MM_PER_IN, 2) & "," & Math.Round(Val(txtMaxHousingDia.Text), 3))
        End If

        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtMinHousingDia.Text), 2) & "," & Math.Round(Val(txtMinHousingDia.Text) / MM_PER_IN, 3))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtMinHousingDia.Text) * MM_PER_IN, 2) & "," & Math.Round(Val(txtMinHousingDia.Text), 3))
        End If

        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtMaxShaftDia.Text), 2) & "," & Math.Round(Val(txtMaxShaftDia.Text) / MM_PER_IN, 3))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtMaxShaftDia.Text) * MM_PER_IN, 2) & "," & Math.Round(Val(txtMaxShaftDia.Text), 3))
        End If

        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtHousingLength.Text), 2) & "," & Math.Round(Val(txtHousingLength.Text) / MM_PER_IN, 3))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtHousingLength.Text) * MM_PER_IN, 2) & "," & Math.Round(Val(txtHousingLength.Text), 3))
        End If

        ' Lubrication and grade IDs share one line, and service and installation share the next.
        ' LoadAssumptions reads these four fields in this order.
        PrintLine(iSavedFile, GetTypeOfLubricationID2(cboTypeOfLubrication.Text) & "," & GetGradeOfElreriaMaterialID2(cboGradeOfElreria.Text))

        PrintLine(iSavedFile, GetTypeOfServiceRecID(cboTypeOfService.Text) & "," & GetTypeOfInstallationID2(cboTypeOfInstallation.Text))

        ' The load uses a factor of 2.205 rather than 25.4. A metric 100 becomes "100,220.5", and
        ' an imperial 220.5 gives 220.5 / 2.205 = 100, the same line.
        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtLoadOnBearing.Text), 2) & "," & Math.Round(Val(txtLoadOnBearing.Text) * 2.205, 3))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtLoadOnBearing.Text) / 2.205, 2) & "," & Math.Round(Val(txtLoadOnBearing.Text), 3))
        End If
        ' Speed and keeper count are written as typed, one field per line, with no conversion or
        ' rounding.
        PrintLine(iSavedFile, txtShaftSpeed.Text)

        PrintLine(iSavedFile, txtNumberOfKeepers.Text)

        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtTotalWidthOfKeepers.Text), 2) & "," & Math.Round(Val(txtTotalWidthOfKeepers.Text) / MM_PER_IN, 3))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtTotalWidthOfKeepers.Text) * MM_PER_IN, 2) & "," & Math.Round(Val(txtTotalWidthOfKeepers.Text), 3))
        End If
        ' The bonding agent is stored as its ID, which LoadAssumptions maps back to text.
        PrintLine(iSavedFile, GetBondingAgentID(cboBondingAgent.Text))

        ' Film thickness carries one extra decimal in each unit, 3 in mm and 4 in inches. For
        ' example, 0.05 mm gives 0.05 / 25.4 ≈ 0.00197, so the line is "0.05,0.002".
        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtBondAgentFilmThk.Text), 3) & "," & Math.Round(Val(txtBondAgentFilmThk.Text) / MM_PER_IN, 4))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtBondAgentFilmThk.Text) * MM_PER_IN, 3) & "," & Math.Round(Val(txtBondAgentFilmThk.Text), 4))
        End If

        ' Written as 1 or 0; LoadAssumptions treats any value other than 1 as standard.
        If rbCompositeCustom.Checked Then
            PrintLine(iSavedFile, "1")
        Else
            PrintLine(iSavedFile, "0")
        End If

        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtGM2401Thk.Text), 2) & "," & Math.Round(Val(txtGM2401Thk.Text) / MM_PER_IN, 3))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtGM2401Thk.Text) * MM_PER_IN, 2) & "," & Math.Round(Val(txtGM2401Thk.Text), 3))
        End If

        ' Dry start time is written as typed, then STAXL type and grooved style share the next
        ' line.
        PrintLine(iSavedFile, txtRequiredDryStartTime.Text)
        PrintLine(iSavedFile, GetTypeOfSTAXLID(cboTypeOfStaxl.Text) & "," & GetGroovedBearingStyleID2(cboGroovedBearingStyle.Text))
        ' A line is written even when neither rudder bearing is checked, so the fields after it
        ' keep their places.
        If rbRudderStockBearing.Checked Then
            PrintLine(iSavedFile, "2")
        Else
            PrintLine(iSavedFile, "1")
        End If

        ' Each title-block string is wrapped in double quotes so that Input reads it as one field,
        ' commas included.
        PrintLine(iSavedFile, Chr(34) & tbi1ElreriaDistributor & Chr(34))
        PrintLine(iSavedFile, Chr(34) & tbi2Customer & Chr(34))
        PrintLine(iSavedFile, Chr(34) & tbi3ProjectReference & Chr(34))
        PrintLine(iSavedFile, Chr(34) & tbi4CalculatedBy & Chr(34))
        PrintLine(iSavedFile, Chr(34) & tbi5CheckedBy & Chr(34))
        PrintLine(iSavedFile, Chr(34) & tbi6Comments & Chr(34))
        PrintLine(iSavedFile, Chr(34) & tbi7DrawingNumber & Chr(34))
        PrintLine(iSavedFile, Chr(34) & tbi8MRPNumber & Chr(34))

        ' Written as 1 or 0; LoadAssumptions selects minimum clearance for anything other than 1.
        If rbPumpUserDefindedClearance.Checked Then
            PrintLine(iSavedFile, "1")
        Else
            PrintLine(iSavedFile, "0")
        End If

        ' The stack-up allowance is the last line. It uses the same rounding as the other lengths,
        ' 2 decimals in mm and 3 in inches.
        If CurrentLinearUnits = 1 Then
            PrintLine(iSavedFile, Math.Round(Val(txtAllowanceForStackUpTolerance.Text), 2) & "," & Math.Round(Val(txtAllowanceForStackUpTolerance.Text) / MM_PER_IN, 3))
        Else
            PrintLine(iSavedFile, Math.Round(Val(txtAllowanceForStackUpTolerance.Text) * MM_PER_IN, 2) & "," & Math.Round(Val(txtAllowanceForStackUpTolerance.Text), 3))
        End If

        FileClose(iSavedFile)
    End Sub

End Class
