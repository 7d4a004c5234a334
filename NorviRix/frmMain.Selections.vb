' Handles the selection combos and numeric text boxes of the bearing sizing form. Changing the
' type of service or the grade reloads the dependent lists through the Load helpers and toggles
' which input groups are enabled. When Interactive is True, these changes also fill default
' operating temperatures, presets and design-tip popups. The installation type decides which
' housing, keeper, bonding-agent and grooved-style inputs are open, and for installations 4 and 5
' it also calls RunSizing. In each field, Enter is swallowed and moves focus along a fixed chain:
' service, grade, lubrication, installation, grooved style, then the bonding agent or the
' temperature units, often opening the next list. Numeric boxes filter keys with MaskInput, select
' their contents on focus and reformat with UserFormatNumber on leave. Several of them record the
' typed value with its linear scale in the dblEntered fields, which the rest of the form shares.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub cboTypeOfService_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeOfService.SelectedIndexChanged

        ' The service text is looked up twice. The ID from GetTypeOfServiceID2 drives every branch
        ' in this handler and the LoadBondingAgent call, while the RecID from
        ' GetTypeOfServiceRecID is used only to reload the grade list.
        Dim intTypeOfServiceID As Integer = GetTypeOfServiceID2(cboTypeOfService.Text)
        Dim intTypeOfServiceRecID As Integer = GetTypeOfServiceRecID(cboTypeOfService.Text)
        Dim intGradeOfElreriaSizingID As Integer = GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text)
        ' The temperature defaults below write metric or imperial numbers depending on this flag,
        ' which is read from the units combo at the moment of the change.
        Dim bMetricTemperature As Boolean = isMetricTemperature(cboTempUnits.Text)

        ' The grade list is reloaded first. The loaders below read cboGradeOfElreria.Text as it
        ' stands after this call. intGradeOfElreriaSizingID was read before the reload.
        LoadGradeOfElreria3(Me, intTypeOfServiceRecID)
        ' These three loaders take the grade and service as text, not IDs, so they see whatever
        ' grade the reload left selected. LoadBondingAgent alone receives the grade ID captured
        ' earlier.
        LoadTypeOfLubrication2(Me, cboGradeOfElreria.Text, cboTypeOfService.Text)
        LoadTypeOfInstallation2(Me, cboGradeOfElreria.Text)
        LoadGroovedBearingStyle2(Me, cboGradeOfElreria.Text, cboTypeOfService.Text)
        LoadBondingAgent(Me, intTypeOfServiceID, intGradeOfElreriaSizingID)

        ' Check if user wants a design tip popup

        If Interactive Then
            ' The popups and default overwrites in this handler run only when Interactive is True.
            ' Code that sets the combos with Interactive False still gets the list reloads and the
            ' enable states, but no message boxes, no grooved-style preset and no temperature
            ' defaults.
            If intTypeOfServiceID = 4 Then
                MsgBox("Please check with ELRERIA whether this bearing can use Standard Clearance if application governed by Class Rules", MsgBoxStyle.Information, "Design Tip")
            End If
        End If

        ' The rudder-bearing temperature group and its pintle and stock options are usable only
        ' for services 3 and 4 while automatic temperature is checked. For example, service 3 with
        ' the box unchecked disables all three controls. The option chosen there feeds the
        ' minimum-temperature defaults below.
        If (intTypeOfServiceID = 3 And Me.chkAutomaticTemperature.Checked) Or (intTypeOfServiceID = 4 And Me.chkAutomaticTemperature.Checked) Then
            Me.grpRudderBearingDefaultTemperature.Enabled = True
            Me.rbRudderPintleBearing.Enabled = True
            Me.rbRudderStockBearing.Enabled = True
        Else
            Me.grpRudderBearingDefaultTemperature.Enabled = False
            Me.rbRudderPintleBearing.Enabled = False
            Me.rbRudderStockBearing.Enabled = False
        End If

        ' Service 6 is the only one that opens the required dry start time. The white or grey
        ' background mirrors the enabled state, the same convention used for every input toggled
        ' in this file.
        If intTypeOfServiceID = 6 Then
            Me.lblRequiredDryStartTime.Enabled = True
            Me.txtRequiredDryStartTime.Enabled = True
            Me.Label35.Enabled = True
            Me.txtRequiredDryStartTime.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)

            ' Only an empty box or the exact text 0 is replaced by 1800; any other speed,
            ' including 0.0, is kept.
            If Me.txtShaftSpeed.Text = "" Or Me.txtShaftSpeed.Text = "0" Then
                Me.txtShaftSpeed.Text = "1800"
            End If

        Else
            Me.lblRequiredDryStartTime.Enabled = False
            Me.txtRequiredDryStartTime.Enabled = False
            Me.Label35.Enabled = False
            Me.txtRequiredDryStartTime.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

        End If

        ' Pump clearance settings apply to services 5 and 6 and are disabled for every other ID,
        ' including one that the lookup did not recognise.
        Select Case intTypeOfServiceID

            Case 5, 6

                Me.grpPumpClearance.Enabled = True

            Case Else

                Me.grpPumpClearance.Enabled = False

        End Select


        If Interactive Then
            If intTypeOfServiceID = 7 Then
                ' Service 7 forces the grooved bearing style text to None, after
                ' LoadGroovedBearingStyle2 has already refilled that list in this call.
                Me.cboGroovedBearingStyle.Text = "None"
            End If
        End If


        If Interactive Then

            If Me.chkAutomaticTemperature.Checked Then

                ' Defaults are chosen by grade first (5 and 6 against all others), then by
                ' service. Here, services 1 and 2 get 45 and -2, services 3 and 4 get 30 with a
                ' minimum set by the rudder option, and services 5 to 9 get 30 and -2. Each
                ' imperial pair is the metric pair converted to Fahrenheit; for example, -2 times
                ' 1.8 plus 32 gives 28.4. A service ID not listed leaves both boxes untouched.
                If Not intGradeOfElreriaSizingID = 5 And Not intGradeOfElreriaSizingID = 6 Then

                    Select Case intTypeOfServiceID

                        Case 1, 2
                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "45"
                                Me.txtMinimumOperatingTemperature.Text = "-2"

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "113"
                                Me.txtMinimumOperatingTemperature.Text = "28.4"

                            End If

                        Case 3, 4

                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "30"
                                ' IIf evaluates both strings and picks one by the rudder stock
                                ' option: stock bearing gives -25, pintle gives -2. So service 3,
                                ' metric, with stock checked ends at 30 and -25.
                                Me.txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-25", "-2")

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "86"
                                Me.txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-13", "28.4")

                            End If

                        Case 5, 6, 7, 8, 9
                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "30"
                                Me.txtMinimumOperatingTemperature.Text = "-2"

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "86"
                                Me.txtMinimumOperatingTemperature.Text = "28.4"

                            End If

                    End Select

                Else

                    ' For grades 5 and 6, the maximum rises to 55 for services 1, 2, 5, 6, 7 and
                    ' 8. Service 9 has no case here, so its temperatures keep whatever the boxes
                    ' held.
                    Select Case intTypeOfServiceID

                        Case 1, 2, 5, 6, 7, 8
                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "55"
                                Me.txtMinimumOperatingTemperature.Text = "-2"

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "131"
                                Me.txtMinimumOperatingTemperature.Text = "28.4"

                            End If

                        Case 3, 4

                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "30"
                                Me.txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-25", "-2")


                            Else

                                Me.txtMaximumOperatingTemperature.Text = "86"
                                Me.txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-13", "28.4")

                            End If

                    End Select

                End If

            End If

        End If

    End Sub

    Private Sub cboTypeOfService_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTypeOfService.KeyPress
        ' Setting KeyChar to Chr(0) swallows Enter so the combo does not act on it. Focus then
        ' moves to the grade combo with its list already dropped open. Every other key falls
        ' through unchanged.
        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            cboGradeOfElreria.Focus()
            cboGradeOfElreria.DroppedDown = True
        End If
    End Sub

    Private Sub cboGradeOfElreria_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGradeOfElreria.KeyPress
        ' Next step of the Enter chain: from grade to type of lubrication, opening that list.
        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            cboTypeOfLubrication.Focus()
            cboTypeOfLubrication.DroppedDown = True
        End If
    End Sub


    ''' <summary>
    ''' Refreshes the lists that depend on the grade without touching the grade list itself, then
    ''' applies temperature defaults and grade-specific presets when interactive.
    ''' </summary>
    Private Sub cboGradeOfElreria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGradeOfElreria.SelectedIndexChanged

        ' Verify Customer Selection

        Dim intTypeOfServiceID As Integer = GetTypeOfServiceID2(cboTypeOfService.Text)
        Dim intGradeOfElreriaSizingID As Integer = GetGradeOfElreriaSizingID2(cboGradeOfElreria.Text)
        Dim bMetricTemperature As Boolean = isMetricTemperature(cboTempUnits.Text)

        ' These are the same four loaders as in the type-of-service handler, in the same order,
        ' with both IDs read from the current combo texts.
        LoadTypeOfLubrication2(Me, cboGradeOfElreria.Text, cboTypeOfService.Text)
        LoadTypeOfInstallation2(Me, cboGradeOfElreria.Text)
        LoadGroovedBearingStyle2(Me, cboGradeOfElreria.Text, cboTypeOfService.Text)
        LoadBondingAgent(Me, intTypeOfServiceID, intGradeOfElreriaSizingID)

        If Interactive Then

            If Me.chkAutomaticTemperature.Checked Then

                ' The grouping here differs from the type-of-service handler. For grades 5 and 6,
                ' service 7 falls with 3 and 4, and service 9 is covered. For example, service 7
                ' with grade 5 gets 30 and -2 here but 55 and -2 from the service handler, so the
                ' result depends on which combo changed last.
                If intGradeOfElreriaSizingID = 5 Or intGradeOfElreriaSizingID = 6 Then

                    Select Case intTypeOfServiceID

                        Case 1, 2, 5, 6, 8, 9
                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "55"
                                Me.txtMinimumOperatingTemperature.Text = "-2"

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "131"
                                Me.txtMinimumOperatingTemperature.Text = "28.4"

                            End If

                        Case 3, 4, 7

                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "30"
                                Me.txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-25", "-2")

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "86"
                                Me.txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-13", "28.4")

                            End If

                    End Select

                Else

                    ' For every other grade the table matches the type-of-service handler, so both
                    ' handlers give the same defaults.
                    Select Case intTypeOfServiceID

                        Case 1, 2
                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "45"
                                Me.txtMinimumOperatingTemperature.Text = "-2"

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "113"
                                Me.txtMinimumOperatingTemperature.Text = "28.4"

                            End If

                        Case 3, 4  'COMPLETE
                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "30"
                                Me.txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-25", "-2")

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "86"
                                Me.txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-13", "28.4")

                            End If

                        Case 5, 6, 7, 8, 9  'COMPLETE
                            If bMetricTemperature Then

                                Me.txtMaximumOperatingTemperature.Text = "30"
                                Me.txtMinimumOperatingTemperature.Text = "-2"

                            Else

                                Me.txtMaximumOperatingTemperature.Text = "86"
                                Me.txtMinimumOperatingTemperature.Text = "28.4"

                            End If

                    End Select

                End If

            End If
        End If

        If Interactive Then

            ' Only grade 5 opens the composite thickness group. Any other grade closes it, resets
            ' the choice to the standard option and greys the thickness box; text already typed in
            ' the box is left as it was.
            If intGradeOfElreriaSizingID = 5 Then
                Me.grpGM2401ThicknessOfComposite.Enabled = True
            Else
                Me.grpGM2401ThicknessOfComposite.Enabled = False
                Me.rbCompositeStandard.Checked = True
                Me.txtGM2401Thk.Enabled = False
                Me.lblUnit07.Enabled = False
                Me.Label36.Enabled = False
                Me.txtGM2401Thk.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
            End If

            ' Grades 4 and 6 force TG-75 as the bonding agent. The installation handler forces
            ' Bonded for the same two grade IDs.
            If intGradeOfElreriaSizingID = 6 Or intGradeOfElreriaSizingID = 4 Then
                Me.cboBondingAgent.Text = "TG-75"
            End If

            ' These presets run after the loaders above, so the refill earlier in this call cannot
            ' overwrite them.
            If intGradeOfElreriaSizingID = 7 Then
                Me.cboTypeOfInstallation.Text = "Interference Freeze Fit"
            End If


            If intGradeOfElreriaSizingID = 2 Then
                ' NOTE: When COMPAC selected grooved bearing style automatically selected. 
                Me.cboGroovedBearingStyle.Text = "COMPAC (upper half grooved)"
            End If


        End If

    End Sub

    Private Sub cboTypeOfLubrication_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTypeOfLubrication.KeyPress
        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            ' Enter chain: from lubrication to installation type, opening that list.
            cboTypeOfInstallation.Focus()
            cboTypeOfInstallation.DroppedDown = True
        End If
    End Sub

    Private Sub cboTypeOfLubrication_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeOfLubrication.SelectedIndexChanged

        Dim intTypeOfService As Integer = GetTypeOfServiceID2(cboTypeOfService.Text)
        Dim intTypeOfLubrication As Integer = GetTypeOfLubricationID2(cboTypeOfLubrication.Text)

        ' These design tips apply only to service 1, one for lubrication ID 5 and one for ID 3.
        ' Unlike the other popups in this file, they are not gated by Interactive, so they appear
        ' whenever the lubrication selection changes.
        If intTypeOfService = 1 And intTypeOfLubrication = 5 Then
            MsgBox("If TL3G required for Marine Propeller Shaft, please select Propeller Shaft-Thor-Lube and Grooved Bearing Style 'Grooved'", MsgBoxStyle.Information, "Design Tip")
        End If

        If intTypeOfService = 1 And intTypeOfLubrication = 3 Then
            MsgBox("If Oil required, Please Check ELRERIA for Material Compatibility!", MsgBoxStyle.Information, "Design Tip")
        End If

    End Sub

    Private Sub cboTypeOfInstallation_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTypeOfInstallation.KeyPress
        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            ' Enter chain: from installation type to grooved bearing style.
            cboGroovedBearingStyle.Focus()
            cboGroovedBearingStyle.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Declared Friend, so code elsewhere in the assembly can call it as well as the combo event.
    ''' It reads every ID once on entry and then opens or greys the inputs that the chosen
    ''' installation uses.
    ''' </summary>
    Friend Sub cboTypeOfInstallation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeOfInstallation.SelectedIndexChanged

        Dim HasError As Boolean
        Dim strErrorMessage As String
        strErrorMessage = ""

        Dim intTypeOfServiceID As Integer = GetTypeOfServiceID2(Me.cboTypeOfService.Text)
        Dim intGradeOfElreriaID As Integer = GetGradeOfElreriaSizingID2(Me.cboGradeOfElreria.Text)
        Dim intTypeOfInstallationID As Integer = GetTypeOfInstallationID2(cboTypeOfInstallation.Text)
        Dim bondingAgentID As Integer = GetBondingAgentID(cboBondingAgent.Text)
        Dim bMetricTemperature As Boolean = isMetricTemperature(cboTempUnits.Text)


        ' intTypeOfInstallationID was read before this assignment, so the rest of this call works
        ' with the installation that was selected on entry.
        If (intGradeOfElreriaID = 6 Or intGradeOfElreriaID = 4) Then
            cboTypeOfInstallation.Text = "Bonded"
        End If

        ' For installation 4, the Select Case below enables both housing boxes again. What this
        ' block leaves in place is the checked minimum-housing box and, when interactive, a
        ' RunSizing call made before the other controls change. Installation 5 calls RunSizing
        ' after its updates instead.
        If intTypeOfInstallationID = 4 Then

            txtMaxHousingDia.Enabled = False
            txtMinHousingDia.Enabled = False
            chkMinHousingDiameter.Checked = True

            If Interactive Then RunSizing(True, HasError, strErrorMessage)

        Else
            txtMaxHousingDia.Enabled = True
            txtMinHousingDia.Enabled = True
        End If

        If intTypeOfInstallationID = 3 Then
            ' Installation 3 renames the temperature label. Every other ID gets the two-line
            ' machine-shop caption, split by vbLf.
            Label14.Text = "Bonded Temperature"
        Else
            Label14.Text = "Machine Shop" & vbLf & "Ambient Temperature"
        End If

        ' Each case sets the full enabled state of the housing, keeper, staxl, bonding-agent and
        ' grooved-style inputs, greying disabled boxes with 192,192,192. An ID outside 1 to 6
        ' matches no case and leaves these controls as they were.
        Select Case intTypeOfInstallationID


            Case 1, 2 ' Machine-Shop or Ambient Temperature/Frost-Fit Method

                txtMaxHousingDia.Enabled = True
                txtMinHousingDia.Enabled = True

                txtNumberOfKeepers.Enabled = False
                txtNumberOfKeepers.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                Label19.Enabled = False
                txtTotalWidthOfKeepers.Enabled = False
                txtTotalWidthOfKeepers.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

                lblBondingAgent.Enabled = False
                cboTypeOfStaxl.Enabled = False
                cboTypeOfStaxl.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

                lblBondingAgentFilmThickness.Enabled = False
                cboBondingAgent.Enabled = False
                cboBondingAgent.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                txtBondAgentFilmThk.Enabled = False
                txtBondAgentFilmThk.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                lblBondingAgentFilmThickness.Enabled = False


                cboGroovedBearingStyle.Enabled = True
                cboGroovedBearingStyle.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                Label3.Enabled = True
                Label20.Enabled = False

                ' The custom temperature range on frmTempChartRange is offered only for
                ' installations 1 and 2. Cases 3 to 6 disable it and force the automatic option
                ' on.
                frmTempChartRange.OptionTempCustom.Enabled = True

            Case 3 ' Bonded

                txtMaxHousingDia.Enabled = True
                txtMinHousingDia.Enabled = True

                txtNumberOfKeepers.Enabled = False
                txtNumberOfKeepers.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                Label19.Enabled = False
                txtTotalWidthOfKeepers.Enabled = False
                txtTotalWidthOfKeepers.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                Label20.Enabled = False

                cboTypeOfStaxl.Enabled = False
                cboTypeOfStaxl.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                lblBondingAgentFilmThickness.Enabled = False

                lblBondingAgent.Enabled = True
                cboBondingAgent.Enabled = True
                cboBondingAgent.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)

                ' Bonding agent 1 has a fixed film thickness, filled in by
                ' cboBondingAgent_SelectedIndexChanged, so its box stays closed. Any other agent
                ' gets an editable box.
                If bondingAgentID = 1 Then

                    lblBondingAgentFilmThickness.Enabled = False
                    txtBondAgentFilmThk.Enabled = False
                    txtBondAgentFilmThk.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

                Else

                    lblBondingAgentFilmThickness.Enabled = True
                    txtBondAgentFilmThk.Enabled = True
                    txtBondAgentFilmThk.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)


                End If

                ' Whichever branch ran, the film-thickness label ends enabled in the bonded case,
                ' while the box itself follows the agent ID.
                lblBondingAgentFilmThickness.Enabled = True

                cboGroovedBearingStyle.Enabled = True
                cboGroovedBearingStyle.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                Label3.Enabled = True

                frmTempChartRange.OptionTempCustom.Enabled = False
                frmTempChartRange.OptionTempAuto.Checked = True

            Case 4 ' interference Bonded

                txtMaxHousingDia.Enabled = True
                txtMinHousingDia.Enabled = True

                ' Installation 4 is the only case that opens the keeper count, keeper width and
                ' staxl type inputs.
                txtNumberOfKeepers.Enabled = True
                txtNumberOfKeepers.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                Label19.Enabled = True
                txtTotalWidthOfKeepers.Enabled = True
                txtTotalWidthOfKeepers.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                Label20.Enabled = True

                lblBondingAgent.Enabled = True
                cboTypeOfStaxl.Enabled = True
                cboTypeOfStaxl.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)

                lblBondingAgentFilmThickness.Enabled = True
                cboBondingAgent.Enabled = False
                cboBondingAgent.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                txtBondAgentFilmThk.Enabled = False
                txtBondAgentFilmThk.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                lblBondingAgentFilmThickness.Enabled = False

                cboGroovedBearingStyle.Enabled = False
                cboGroovedBearingStyle.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                Label3.Enabled = False

                ' Installation 4 both disables and empties the grooved bearing style.
                cboGroovedBearingStyle.Text = ""

                frmTempChartRange.OptionTempCustom.Enabled = False
                frmTempChartRange.OptionTempAuto.Checked = True

            Case 5 ' New Built Construction Interference Caged/Clipped (G17-22 Clearance)

                ' Installation 5 is the only case that keeps the housing diameter boxes closed at
                ' the end. It checks the minimum-housing box and then sizes immediately when
                ' interactive.
                txtMaxHousingDia.Enabled = False
                txtMinHousingDia.Enabled = False

                txtNumberOfKeepers.Enabled = False
                txtNumberOfKeepers.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                Label19.Enabled = False
                txtTotalWidthOfKeepers.Enabled = False
                txtTotalWidthOfKeepers.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

                lblBondingAgent.Enabled = False
                cboTypeOfStaxl.Enabled = False
                cboTypeOfStaxl.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

                lblBondingAgentFilmThickness.Enabled = False
                cboBondingAgent.Enabled = False
                cboBondingAgent.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                txtBondAgentFilmThk.Enabled = False
                txtBondAgentFilmThk.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                lblBondingAgentFilmThickness.Enabled = False

                cboGroovedBearingStyle.Enabled = False
                cboGroovedBearingStyle.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                Label3.Enabled = False
                Label20.Enabled = False

                frmTempChartRange.OptionTempCustom.Enabled = False
                frmTempChartRange.OptionTempAuto.Checked = True

                chkMinHousingDiameter.Checked = True

                If Interactive Then RunSizing(True, HasError, strErrorMessage)

            Case 6 ' New Built Construction Interference Bonded Vertical Bearings w/ Flange (G18-22 Clearance)

                ' Installation 6 keeps the housing diameters open but closes every other optional
                ' input, and it does not run sizing.
                txtMaxHousingDia.Enabled = True
                txtMinHousingDia.Enabled = True

                txtNumberOfKeepers.Enabled = False
                txtNumberOfKeepers.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                Label19.Enabled = False
                txtTotalWidthOfKeepers.Enabled = False
                txtTotalWidthOfKeepers.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

                lblBondingAgent.Enabled = False
                cboTypeOfStaxl.Enabled = False
                cboTypeOfStaxl.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

                lblBondingAgentFilmThickness.Enabled = False
                cboBondingAgent.Enabled = False
                cboBondingAgent.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                txtBondAgentFilmThk.Enabled = False
                txtBondAgentFilmThk.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                lblBondingAgentFilmThickness.Enabled = False

                cboGroovedBearingStyle.Enabled = False
                cboGroovedBearingStyle.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                Label3.Enabled = False
                Label20.Enabled = False

                frmTempChartRange.OptionTempCustom.Enabled = False
                frmTempChartRange.OptionTempAuto.Checked = True


        End Select

    End Sub

    Private Sub cboGroovedBearingStyle_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGroovedBearingStyle.KeyPress

        ' The installation ID is read on every key but used only for Enter. Bonded (ID 3) moves to
        ' the bonding agent; any other installation skips to the temperature units.
        Dim intTypeOfInstallationID As Integer = GetTypeOfInstallationID2(cboTypeOfInstallation.Text)

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key

            e.KeyChar = Chr(0)

            If intTypeOfInstallationID = 3 Then
                cboBondingAgent.Focus()
                cboBondingAgent.DroppedDown = True
            Else
                cboTempUnits.Focus()
                cboTempUnits.DroppedDown = True
            End If


        End If

    End Sub

    Private Sub cboGroovedBearingStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGroovedBearingStyle.SelectedIndexChanged
    End Sub


    Friend Sub cboBondingAgent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBondingAgent.SelectedIndexChanged

        Dim dblFilmThk As Double
        ' When interactive, picking an agent resets the film thickness to that agent's default and
        ' stores the value, with its scale, in the shared dblEntered fields.
        If Interactive Then

            If GetBondingAgentID(cboBondingAgent.Text) = 1 Then

                ' Agent 1 uses 0.015 times 25.4, which is 0.381. When GetLinearScale returns 1,
                ' the box shows 0.38 with two decimals and scale 1 is stored. Otherwise the value
                ' is divided back by 25.4, shown as 0.015, and stored with scale 25.4.
                dblFilmThk = 0.015 * 25.4

                If GetLinearScale(cboLinearUnits.Text) = 1 Then
                    txtBondAgentFilmThk.Text = CStr(FormatNumber(Val(dblFilmThk), 2, TriState.UseDefault, TriState.False, TriState.False))
                    ' The stored value comes from the formatted text, so it carries the rounding:
                    ' 0.38 rather than 0.381.
                    dblEnteredBondAgentFilmThk = txtBondAgentFilmThk.Text
                    dblEnteredBondAgentFilmThkScale = 1
                Else
                    txtBondAgentFilmThk.Text = CStr(FormatNumber(Val(dblFilmThk) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False))
                    dblEnteredBondAgentFilmThk = txtBondAgentFilmThk.Text
                    dblEnteredBondAgentFilmThkScale = 25.4
                End If

                ' Agent 1's thickness is fixed, so the box is locked right after it is filled.
                txtBondAgentFilmThk.Enabled = False
                lblBondingAgentFilmThickness.Enabled = False
                txtBondAgentFilmThk.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                lblUnit01.Enabled = False


            Else

                ' Every other agent defaults to 0.5 times 25.4, which is 12.7. It shows as 12.70
                ' with scale 1, or as 0.500 with scale 25.4, and the box stays editable.
                dblFilmThk = 0.5 * 25.4

                If GetLinearScale(cboLinearUnits.Text) = 1 Then
                    txtBondAgentFilmThk.Text = CStr(FormatNumber(Val(dblFilmThk), 2, TriState.UseDefault, TriState.False, TriState.False))
                    dblEnteredBondAgentFilmThk = txtBondAgentFilmThk.Text
                    dblEnteredBondAgentFilmThkScale = 1
                Else
                    txtBondAgentFilmThk.Text = CStr(FormatNumber(Val(dblFilmThk) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False))
                    dblEnteredBondAgentFilmThk = txtBondAgentFilmThk.Text
                    dblEnteredBondAgentFilmThkScale = 25.4
                End If

                txtBondAgentFilmThk.Enabled = True
                lblBondingAgentFilmThickness.Enabled = True
                txtBondAgentFilmThk.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                lblUnit01.Enabled = False

            End If

        End If

    End Sub

    Private Sub cboBondingAgent_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBondingAgent.KeyPress

        Dim bondingAgentID As Integer = GetBondingAgentID(cboBondingAgent.Text)

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key

            e.KeyChar = Chr(0)

            ' Agent 1's thickness box is locked, so Enter skips it and opens the temperature
            ' units. Any other agent moves focus to the thickness box.
            If bondingAgentID = 1 Then
                cboTempUnits.Focus()
                cboTempUnits.DroppedDown = True
            Else
                txtBondAgentFilmThk.Focus()
            End If

        End If

    End Sub

    Private Sub txtBondAgentFilmThk_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBondAgentFilmThk.KeyPress
        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            cboTempUnits.Focus()
            cboTempUnits.DroppedDown = True
        Else
            ' Every other key goes through MaskInput, and the returned code replaces the typed
            ' character. The third argument here is 3, the same digit count the box is formatted
            ' with on leave.
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtBondAgentFilmThk, 3))
        End If
    End Sub

    Private Sub txtBondAgentFilmThk_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBondAgentFilmThk.GotFocus

        ' SelectAll is posted with BeginInvoke so that it runs after the focus change finishes.
        ' Selecting immediately can be undone by the mouse click that gave the focus.
        Me.BeginInvoke(New Action(Sub() txtBondAgentFilmThk.SelectAll()))

    End Sub

    Private Sub txtBondAgentFilmThk_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBondAgentFilmThk.LostFocus

        If Interactive Then
            If GetLinearScale(cboLinearUnits.Text) = 1 Then
                ' Both unit branches format to three decimals here. The keeper-width and
                ' composite-thickness boxes use two decimals for scale 1.
                txtBondAgentFilmThk.Text = UserFormatNumber(txtBondAgentFilmThk.Text, 3)
            Else
                txtBondAgentFilmThk.Text = UserFormatNumber(txtBondAgentFilmThk.Text, 3)
            End If
        End If

    End Sub

    Private Sub txtBondAgentFilmThk_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBondAgentFilmThk.KeyUp

        ' Every key except Return updates the shared value, so dblEnteredBondAgentFilmThk tracks
        ' the text as typed, not only on leave. A lone point or blank text is recorded as 0. The
        ' scale always comes from the current linear units.
        If e.KeyCode <> Keys.Return Then
            If txtBondAgentFilmThk.Text <> "." And Trim(txtBondAgentFilmThk.Text) <> "" Then
                dblEnteredBondAgentFilmThk = txtBondAgentFilmThk.Text
                dblEnteredBondAgentFilmThkScale = modPublic.GetLinearScale(cboLinearUnits.Text)
            Else
                dblEnteredBondAgentFilmThk = 0
                dblEnteredBondAgentFilmThkScale = modPublic.GetLinearScale(cboLinearUnits.Text)
            End If
        End If

    End Sub

    Private Sub cboTypeOfStaxl_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTypeOfStaxl.KeyPress

        Dim intTypeOfInstallationID As Integer = GetTypeOfInstallationID2(cboTypeOfInstallation.Text)

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key

            e.KeyChar = Chr(0)

            ' Only installation 4 opens the keepers, so Enter moves to the keeper count there and
            ' to the temperature units otherwise.
            If intTypeOfInstallationID = 4 Then
                txtNumberOfKeepers.Focus()
            Else
                cboTempUnits.Focus()
                cboTempUnits.DroppedDown = True
            End If

        End If

    End Sub

    Private Sub txtNumberOfKeepers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumberOfKeepers.GotFocus

        ' This uses the same deferred SelectAll as the film-thickness box, and the other numeric
        ' boxes below repeat it.
        Me.BeginInvoke(New Action(Sub() txtNumberOfKeepers.SelectAll()))

    End Sub

    Private Sub txtNumberOfKeepers_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumberOfKeepers.KeyPress

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            ' Enter chain: from keeper count to total keeper width. Other keys are filtered with 1
            ' as MaskInput's third argument, as for load, shaft speed and dry start time.
            txtTotalWidthOfKeepers.Focus()
        Else
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtNumberOfKeepers, 1))
        End If

    End Sub

    Private Sub txtTotalWidthOfKeepers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalWidthOfKeepers.GotFocus

        Me.BeginInvoke(New Action(Sub() txtTotalWidthOfKeepers.SelectAll()))

    End Sub

    Private Sub txtTotalWidthOfKeepers_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalWidthOfKeepers.KeyPress

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            ' Enter moves focus to the temperature units without dropping its list open, unlike
            ' most other steps in the chain.
            cboTempUnits.Focus()
        ElseIf modPublic.GetLinearScale(cboLinearUnits.Text) = 1 Then
            ' The mask argument follows the linear units: 2 when GetLinearScale returns 1,
            ' otherwise 3. This matches the digits used when the box is reformatted on leave.
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtTotalWidthOfKeepers, 2))
        Else
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtTotalWidthOfKeepers, 3))
        End If

    End Sub

    Private Sub txtTotalWidthOfKeepers_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotalWidthOfKeepers.KeyUp

        If Asc(CStr(e.KeyCode)) <> 13 Then
            ' Like the film-thickness KeyUp, this records the typed width with its scale, or 0 for
            ' blank text or a lone point.
            If txtTotalWidthOfKeepers.Text <> "." And Trim(txtTotalWidthOfKeepers.Text) <> "" Then
                dblEnteredTotalWidthOfKeepers = txtTotalWidthOfKeepers.Text
                dblEnteredTotalWidthOfKeepersScale = modPublic.GetLinearScale(cboLinearUnits.Text)
            Else
                dblEnteredTotalWidthOfKeepers = 0
                dblEnteredTotalWidthOfKeepersScale = modPublic.GetLinearScale(cboLinearUnits.Text)
            End If
        End If

    End Sub

    Private Sub txtTotalWidthOfKeepers_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalWidthOfKeepers.LostFocus

        If Interactive Then
            If modPublic.GetLinearScale(cboLinearUnits.Text) = 1 Then
                ' Two decimals for scale 1 and three otherwise, the same split as the key filter.
                txtTotalWidthOfKeepers.Text = UserFormatNumber(txtTotalWidthOfKeepers.Text, 2)
            Else
                txtTotalWidthOfKeepers.Text = UserFormatNumber(txtTotalWidthOfKeepers.Text, 3)
            End If
        End If

    End Sub

    Private Sub txtGM2401Thk_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGM2401Thk.GotFocus

        Me.BeginInvoke(New Action(Sub() txtGM2401Thk.SelectAll()))

    End Sub

    Private Sub txtGM2401Thk_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGM2401Thk.KeyPress

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            ' Enter moves to the next control in tab order: forward, tab stops only, searching
            ' nested containers, and wrapping at the end.
            Me.SelectNextControl(txtGM2401Thk, True, True, True, True)
        ElseIf modPublic.GetLinearScale(cboLinearUnits.Text) = 1 Then
            ' The mask digits follow the linear units, as in the keeper-width box.
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtGM2401Thk, 2))
        Else
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtGM2401Thk, 3))
        End If

    End Sub

    Private Sub txtGM2401Thk_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGM2401Thk.KeyUp

        If e.KeyCode <> Keys.Return Then
            ' Every key except Return keeps dblEnteredGM2401Thk and its scale in step with the
            ' text; blank text or a lone point gives 0.
            If txtGM2401Thk.Text <> "." And Trim(txtGM2401Thk.Text) <> "" Then
                dblEnteredGM2401Thk = txtGM2401Thk.Text
                dblEnteredGM2401ThkScale = modPublic.GetLinearScale(cboLinearUnits.Text)
            Else
                dblEnteredGM2401Thk = 0
                dblEnteredGM2401ThkScale = modPublic.GetLinearScale(cboLinearUnits.Text)
            End If
        End If

    End Sub

    Private Sub txtGM2401Thk_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGM2401Thk.LostFocus

        If Interactive Then
            If modPublic.GetLinearScale(cboLinearUnits.Text) = 1 Then
                ' Two decimals for scale 1 and three otherwise, matching the key filter above.
                txtGM2401Thk.Text = UserFormatNumber(txtGM2401Thk.Text, 2)
            Else
                txtGM2401Thk.Text = UserFormatNumber(txtGM2401Thk.Text, 3)
            End If
        End If

    End Sub

    Private Sub txtLoadOnBearing_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoadOnBearing.GotFocus

        Me.BeginInvoke(New Action(Sub() txtLoadOnBearing.SelectAll()))

    End Sub

    Private Sub txtLoadOnBearing_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoadOnBearing.KeyPress

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            ' Enter chain: from the bearing load straight to the shaft speed.
            txtShaftSpeed.Focus()
        Else
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtLoadOnBearing, 1))
        End If

    End Sub

    Private Sub txtLoadOnBearing_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoadOnBearing.LostFocus

        If Interactive Then
            ' The reformat with one as UserFormatNumber's digit argument runs only when
            ' interactive. With Interactive False, a focus change leaves the text exactly as set.
            txtLoadOnBearing.Text = UserFormatNumber(txtLoadOnBearing.Text, 1)
        End If

    End Sub

    Private Sub txtShaftSpeed_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShaftSpeed.GotFocus

        Me.BeginInvoke(New Action(Sub() txtShaftSpeed.SelectAll()))

    End Sub

    ''' <summary>
    ''' The dry start time is open only for service 6, so Enter goes to the next enabled control in
    ''' tab order.
    ''' </summary>
    Private Sub txtShaftSpeed_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShaftSpeed.KeyPress

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            Me.SelectNextControl(txtShaftSpeed, True, True, True, True)
        Else
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtShaftSpeed, 1))
        End If

    End Sub

    Private Sub txtShaftSpeed_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShaftSpeed.LostFocus

        If Interactive Then
            txtShaftSpeed.Text = UserFormatNumber(txtShaftSpeed.Text, 1)
        End If

    End Sub

    Private Sub txtRequiredDryStartTime_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRequiredDryStartTime.GotFocus

        Me.BeginInvoke(New Action(Sub() txtRequiredDryStartTime.SelectAll()))

    End Sub

    Private Sub txtRequiredDryStartTime_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRequiredDryStartTime.KeyPress

        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            ' Enter moves to the next tab stop in the same way as the shaft speed box.
            Me.SelectNextControl(txtRequiredDryStartTime, True, True, True, True)
        Else
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtRequiredDryStartTime, 1))
        End If

    End Sub

    Private Sub txtRequiredDryStartTime_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRequiredDryStartTime.LostFocus

        If Interactive Then
            ' This uses the same interactive-only one-digit reformat as the load and shaft speed
            ' boxes.
            txtRequiredDryStartTime.Text = UserFormatNumber(txtRequiredDryStartTime.Text, 1)
        End If

    End Sub

    Private Sub cboTempUnits_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTempUnits.KeyPress
        If Asc(e.KeyChar) = 13 Then 'CONVERT/ENTER key
            e.KeyChar = Chr(0)
            ' Enter moves from the temperature units to the maximum operating temperature, one of
            ' the two boxes filled by the automatic defaults above.
            txtMaximumOperatingTemperature.Focus()
        End If
    End Sub

End Class
