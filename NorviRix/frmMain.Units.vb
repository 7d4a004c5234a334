' Converts the form's temperature, length and load entries when the user switches unit systems,
' and filters and formats numbers typed into those fields. The temperature combo rewrites three
' temperature boxes between Celsius and Fahrenheit, working from their current text. The
' linear-units combo instead rebuilds each length box from a stored value and the scale that was
' in effect when it was typed; the KeyUp handlers keep those stored pairs current. Conversions run
' only while Interactive is set. The strLast… fields remember the previous selection so that
' choosing the same unit again converts nothing. Pressing Enter in each field moves focus along a
' fixed chain of inputs.
Imports System.Runtime.InteropServices
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts only when the selection really changes, which is checked against strLastTempUnits.
    ''' Val reads the leading number of the text, so an empty box counts as 0 and becomes about
    ''' -17.78 °C. The result is written back as an unrounded Double, so 70 °F shows as
    ''' 21.1111111111111.
    ''' </summary>
    Private Sub cboTempUnits_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTempUnits.SelectedIndexChanged
        If Interactive Then
            If InStr(cboTempUnits.Text, "Celsius", CompareMethod.Text) > 0 And strLastTempUnits <> cboTempUnits.Text Then
                lblTempUnit01.Text = "°C"
                lblUnit09.Text = "°C"
                lblUnit10.Text = "°C"
                ' Example: 212 °F gives (212 - 32) * 5 / 9 = 100 °C.
                txtMaximumOperatingTemperature.Text = (Val(txtMaximumOperatingTemperature.Text) - 32) * 5 / 9
                txtMinimumOperatingTemperature.Text = (Val(txtMinimumOperatingTemperature.Text) - 32) * 5 / 9
                txtMachineShopAmbientTemperature.Text = (Val(txtMachineShopAmbientTemperature.Text) - 32) * 5 / 9
            ElseIf InStr(cboTempUnits.Text, "Fahren", CompareMethod.Text) > 0 And strLastTempUnits <> cboTempUnits.Text Then
                lblTempUnit01.Text = "°F"
                lblUnit09.Text = "°F"
                lblUnit10.Text = "°F"
                ' Example: 100 °C gives 100 * 9 / 5 + 32 = 212 °F.
                txtMaximumOperatingTemperature.Text = Val(txtMaximumOperatingTemperature.Text) * 9 / 5 + 32
                txtMinimumOperatingTemperature.Text = Val(txtMinimumOperatingTemperature.Text) * 9 / 5 + 32
                txtMachineShopAmbientTemperature.Text = Val(txtMachineShopAmbientTemperature.Text) * 9 / 5 + 32
            End If
        End If
        ' Recorded even when Interactive is off, so a value set while the form is being filled
        ' becomes the baseline without any conversion, and the next user change is compared
        ' against it.
        strLastTempUnits = cboTempUnits.Text
    End Sub

    Private Sub txtMaximumOperatingTemperature_GotFocus(sender As Object, e As EventArgs) Handles txtMaximumOperatingTemperature.GotFocus
        ' The SelectAll call is queued with BeginInvoke, so it runs only after the current focus
        ' event has finished.
        Me.BeginInvoke(New System.Action(Sub() txtMaximumOperatingTemperature.SelectAll()))
    End Sub
    Private Sub txtMaximumOperatingTemperature_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMaximumOperatingTemperature.KeyPress
        ' Character 13 is Enter, which moves focus to the minimum temperature box instead of being
        ' typed. Every other key is passed through MaskInput with this box and 1, and the
        ' character it returns replaces the key.
        If Asc(e.KeyChar) = 13 Then
            e.KeyChar = ""
            txtMinimumOperatingTemperature.Focus()
        Else
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtMaximumOperatingTemperature, 1))
        End If
    End Sub
    Private Sub txtMaximumOperatingTemperature_LostFocus(sender As Object, e As EventArgs) Handles txtMaximumOperatingTemperature.LostFocus
        ' IsNumeric fails on empty text, so clearing the box and leaving it shows the tip and
        ' sends focus back here. The text itself is left as it is.
        If Not IsNumeric(txtMaximumOperatingTemperature.Text) Then
            MsgBox("Please enter a numeric number for Maximum Operating Temperature.", vbInformation, "Design Tip")
            txtMaximumOperatingTemperature.Focus()
        End If
    End Sub

    Private Sub txtMinimumOperatingTemperature_GotFocus(sender As Object, e As EventArgs) Handles txtMinimumOperatingTemperature.GotFocus
        Me.BeginInvoke(New System.Action(Sub() txtMinimumOperatingTemperature.SelectAll()))
    End Sub
    Private Sub txtMinimumOperatingTemperature_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinimumOperatingTemperature.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.KeyChar = ""
            txtMachineShopAmbientTemperature.Focus()
        Else
            ' This field filters keys here instead of through MaskInput, letting only digits, the
            ' minus sign, the period and Backspace through. Keys are checked one at a time, so text
            ' such as "1-2" can still be built up, and the LostFocus check catches it.
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 46 And Asc(e.KeyChar) <> 8 Then
                e.KeyChar = ""
            End If
        End If
    End Sub
    Private Sub txtMinimumOperatingTemperature_LostFocus(sender As Object, e As EventArgs) Handles txtMinimumOperatingTemperature.LostFocus
        If Not IsNumeric(txtMinimumOperatingTemperature.Text) Then
            MsgBox("Please enter a numeric number for Minimum Operating Temperature.", vbInformation, "Design Tip")
            txtMinimumOperatingTemperature.Focus()
        End If
    End Sub

    Private Sub txtMachineShopAmbientTemperature_GotFocus(sender As Object, e As EventArgs) Handles txtMachineShopAmbientTemperature.GotFocus
        Me.BeginInvoke(New System.Action(Sub() txtMachineShopAmbientTemperature.SelectAll()))
    End Sub
    Private Sub txtMachineShopAmbientTemperature_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMachineShopAmbientTemperature.KeyPress
        ' Enter at the last temperature field moves focus to the linear-units combo and opens its
        ' list, so the unit choice comes next in the entry order.
        If Asc(e.KeyChar) = 13 Then
            e.KeyChar = ""
            cboLinearUnits.Focus()
            cboLinearUnits.DroppedDown = True
        Else
            e.KeyChar = ChrW(MaskInput(Asc(e.KeyChar), txtMachineShopAmbientTemperature, 1))
        End If
    End Sub
    Private Sub txtMachineShopAmbientTemperature_LostFocus(sender As Object, e As EventArgs) Handles txtMachineShopAmbientTemperature.LostFocus
        If Not IsNumeric(txtMachineShopAmbientTemperature.Text) Then
            MsgBox("Please enter a numeric number for Machine Shop Ambient Temperature.", vbInformation, "Design Tip")
            txtMachineShopAmbientTemperature.Focus()
        End If
    End Sub

    Private Sub lblUnit10_Click(sender As Object, e As EventArgs) Handles lblUnit10.Click
    End Sub


    ''' <summary>
    ''' SettingTempChartDefaults is True only while this handler runs. It is reset to False at the
    ''' end whatever the checkbox state, so when Interactive is off it is set and cleared straight
    ''' away.
    ''' </summary>
    Private Sub chkAutomaticTemperature_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutomaticTemperature.CheckedChanged
        SettingTempChartDefaults = chkAutomaticTemperature.Checked
        If Interactive Then
            ' Read before the grade handler runs, so the rudder decision below uses the service
            ' shown when the box was clicked.
            Dim intTypeOfServiceID As Integer = GetTypeOfServiceID2(cboTypeOfService.Text)
            Dim strTypeOfInstallation As String = cboTypeOfInstallation.Text
            Dim strBondingAgent As String = cboBondingAgent.Text

            ' Runs the grade-change logic with Nothing for both arguments while the flag above is
            ' set. The installation and bonding-agent texts are saved before the call and written
            ' back after it, so the user's choices in those two combos replace whatever the call
            ' leaves there.
            cboGradeOfElreria_SelectedIndexChanged(Nothing, Nothing)

            cboTypeOfInstallation.Text = strTypeOfInstallation
            cboBondingAgent.Text = strBondingAgent

            ' Means the rudder group is usable only when automatic temperature is checked and the
            ' service ID is 3 or 4. In every other case all three controls are disabled.
            If (intTypeOfServiceID = 3 And chkAutomaticTemperature.Checked) Or (intTypeOfServiceID = 4 And chkAutomaticTemperature.Checked) Then
                grpRudderBearingDefaultTemperature.Enabled = True
                rbRudderPintleBearing.Enabled = True
                rbRudderStockBearing.Enabled = True
            Else
                grpRudderBearingDefaultTemperature.Enabled = False
                rbRudderPintleBearing.Enabled = False
                rbRudderStockBearing.Enabled = False
            End If

            ' Ensures one rudder option is always selected. Setting the stock bearing to Checked
            ' raises its CheckedChanged event, which applies the default minimum temperature for
            ' that bearing.
            If rbRudderPintleBearing.Checked = False And rbRudderStockBearing.Checked = False Then
                rbRudderStockBearing.Checked = True
            End If
        End If
        SettingTempChartDefaults = False
    End Sub

    ''' <summary>
    ''' With automatic temperature on and a rudder service (3 or 4), the rudder choice sets the
    ''' default minimum temperature: -25 °C (-13 °F) for the stock bearing, -2 °C (28.4 °F) for
    ''' the pintle bearing. Both buttons apply the same rule.
    ''' </summary>
    Private Sub rbRudderPintleBearing_CheckedChanged(sender As Object, e As EventArgs) Handles rbRudderPintleBearing.CheckedChanged
        ' Does nothing outside Interactive mode, for other services, or when automatic temperature
        ' is off. The Fahrenheit defaults are the Celsius ones converted: -25 * 9 / 5 + 32 = -13
        ' and -2 * 9 / 5 + 32 = 28.4. Both buttons' events fire when the selection moves between
        ' them. Each run reads the stock button's current state, so once both buttons hold their
        ' final state the box shows the default for the chosen bearing.
        If Interactive Then
            Dim intTypeOfServiceID As Integer = GetTypeOfServiceID2(cboTypeOfService.Text)
            If (intTypeOfServiceID = 3 And chkAutomaticTemperature.Checked) Or (intTypeOfServiceID = 4 And chkAutomaticTemperature.Checked) Then
                If isMetricTemperature(cboTempUnits.Text) Then
                    txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-25", "-2")
                Else
                    txtMinimumOperatingTemperature.Text = IIf(rbRudderStockBearing.Checked = True, "-13", "28.4")
                End If
            End If
        End If
    End Sub
    Private Sub rbRudderStockBearing_CheckedChanged(sender As Object, e As EventArgs) Handles rbRudderStockBearing.CheckedChanged
        ' The stock button shares the pintle handler, because the rule depends only on which
        ' button ends up checked.
        rbRudderPintleBearing_CheckedChanged(sender, e)
    End Sub

    Private Sub cboLinearUnits_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboLinearUnits.KeyPress
        ' Enter in the units combo moves focus to the maximum shaft diameter box, which continues
        ' the entry chain.
        If Asc(e.KeyChar) = 13 Then
            e.KeyChar = ""
            txtMaxShaftDia.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Length boxes are rebuilt from the stored dblEntered… values and their scales, not from the
    ''' displayed text, so switching back and forth never compounds rounding. A scale of 1 marks a
    ''' value stored in millimetres, and any other scale marks inches. For example, 2 stored with an
    ''' inch scale shows as 2 * 25.4 = 50.80 mm, and it shows as 2.000 again on switching back. The
    ''' load has no stored copy, so it is converted from its text.
    ''' </summary>
    Private Sub cboLinearUnits_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLinearUnits.SelectedIndexChanged
        If Interactive Then
            'Metric
            If InStr(cboLinearUnits.Text, "Metric", CompareMethod.Text) > 0 And strLastLinearUnits <> cboLinearUnits.Text Then
                lblMassUnit01.Text = "kg"

                lblUnit01.Text = "mm"
                lblUnit02.Text = "mm"
                lblUnit03.Text = "mm"
                lblUnit04.Text = "mm"
                lblUnit05.Text = "mm"
                lblUnit06.Text = "mm"
                lblUnit07.Text = "mm"
                lblUnit08.Text = "mm"

                'Scale Form inputs' data by selected linear scale
                If dblEnteredMaxShaftDiameterScale = 1 Then
                    ' Metric values are shown with two decimals. The trailing TriState arguments
                    ' turn off parentheses for negative numbers and digit grouping, so large
                    ' values get no thousands separator and CDbl in the KeyUp handlers can read
                    ' them back.
                    txtMaxShaftDia.Text = FormatNumber(Val(dblEnteredMaxShaftDiameter), 2, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtMaxShaftDia.Text = FormatNumber(Val(dblEnteredMaxShaftDiameter) * 25.4, 2, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredMaxHousingDiameterScale = 1 Then
                    txtMaxHousingDia.Text = FormatNumber(Val(dblEnteredMaxHousingDiameter), 2, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtMaxHousingDia.Text = FormatNumber(Val(dblEnteredMaxHousingDiameter) * 25.4, 2, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredMinHousingDiameterScale = 1 Then
                    txtMinHousingDia.Text = FormatNumber(Val(dblEnteredMinHousingDiameter), 2, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtMinHousingDia.Text = FormatNumber(Val(dblEnteredMinHousingDiameter) * 25.4, 2, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredHousingLengthScale = 1 Then
                    txtHousingLength.Text = FormatNumber(Val(dblEnteredHousingLength), 2, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtHousingLength.Text = FormatNumber(Val(dblEnteredHousingLength) * 25.4, 2, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredBondAgentFilmThkScale = 1 Then
                    txtBondAgentFilmThk.Text = FormatNumber(Val(dblEnteredBondAgentFilmThk), 2, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtBondAgentFilmThk.Text = FormatNumber(Val(dblEnteredBondAgentFilmThk) * 25.4, 2, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredTotalWidthOfKeepersScale = 1 Then
                    txtTotalWidthOfKeepers.Text = FormatNumber(Val(dblEnteredTotalWidthOfKeepers), 2, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtTotalWidthOfKeepers.Text = FormatNumber(Val(dblEnteredTotalWidthOfKeepers) * 25.4, 2, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredGM2401ThkScale = 1 Then
                    txtGM2401Thk.Text = FormatNumber(Val(dblEnteredGM2401Thk), 2, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtGM2401Thk.Text = FormatNumber(Val(dblEnteredGM2401Thk) * 25.4, 2, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblAllowanceForStackUpToleranceScale = 1 Then
                    txtAllowanceForStackUpTolerance.Text = FormatNumber(Val(dblAllowanceForStackUpTolerance), 2, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtAllowanceForStackUpTolerance.Text = FormatNumber(Val(dblAllowanceForStackUpTolerance) * 25.4, 2, TriState.UseDefault, TriState.False, TriState.False)
                End If

                ' Pounds to kilograms, rounded to three places. Example: 100 lb gives 100 / 2.205
                ' = 45.351 kg. Converting back gives 45.351 * 2.205 = 99.998955, which rounds to
                ' 100 at two places.
                txtLoadOnBearing.Text = Round(Val(txtLoadOnBearing.Text) / 2.205, 3)

                'Imperial
            ElseIf InStr(cboLinearUnits.Text, "Imperial", CompareMethod.Text) > 0 And strLastLinearUnits <> cboLinearUnits.Text Then
                lblMassUnit01.Text = "lb"

                lblUnit01.Text = "in"
                lblUnit02.Text = "in"
                lblUnit03.Text = "in"
                lblUnit04.Text = "in"
                lblUnit05.Text = "in"
                lblUnit06.Text = "in"
                lblUnit07.Text = "in"
                lblUnit08.Text = "in"

                'Scale Form inputs' data by selected linear scale
                If dblEnteredMaxShaftDiameterScale = 1 Then
                    ' Imperial values are shown with three decimals. A value stored in millimetres
                    ' is divided by 25.4, so 50.8 becomes 2.000.
                    txtMaxShaftDia.Text = FormatNumber(Val(dblEnteredMaxShaftDiameter) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtMaxShaftDia.Text = FormatNumber(Val(dblEnteredMaxShaftDiameter), 3, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredMaxHousingDiameterScale = 1 Then
                    txtMaxHousingDia.Text = FormatNumber(Val(dblEnteredMaxHousingDiameter) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtMaxHousingDia.Text = FormatNumber(Val(dblEnteredMaxHousingDiameter), 3, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredMinHousingDiameterScale = 1 Then
                    txtMinHousingDia.Text = FormatNumber(Val(dblEnteredMinHousingDiameter) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtMinHousingDia.Text = FormatNumber(Val(dblEnteredMinHousingDiameter), 3, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredHousingLengthScale = 1 Then
                    txtHousingLength.Text = FormatNumber(Val(dblEnteredHousingLength) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtHousingLength.Text = FormatNumber(Val(dblEnteredHousingLength), 3, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredBondAgentFilmThkScale = 1 Then
                    txtBondAgentFilmThk.Text = FormatNumber(Val(dblEnteredBondAgentFilmThk) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtBondAgentFilmThk.Text = FormatNumber(Val(dblEnteredBondAgentFilmThk), 3, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredTotalWidthOfKeepersScale = 1 Then
                    txtTotalWidthOfKeepers.Text = FormatNumber(Val(dblEnteredTotalWidthOfKeepers) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtTotalWidthOfKeepers.Text = FormatNumber(Val(dblEnteredTotalWidthOfKeepers), 3, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblEnteredGM2401ThkScale = 1 Then
                    txtGM2401Thk.Text = FormatNumber(Val(dblEnteredGM2401Thk) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtGM2401Thk.Text = FormatNumber(Val(dblEnteredGM2401Thk), 3, TriState.UseDefault, TriState.False, TriState.False)
                End If

                If dblAllowanceForStackUpToleranceScale = 1 Then
                    txtAllowanceForStackUpTolerance.Text = FormatNumber(Val(dblAllowanceForStackUpTolerance) / 25.4, 3, TriState.UseDefault, TriState.False, TriState.False)
                Else
                    txtAllowanceForStackUpTolerance.Text = FormatNumber(Val(dblAllowanceForStackUpTolerance), 3, TriState.UseDefault, TriState.False, TriState.False)
                End If

                txtLoadOnBearing.Text = Round(Val(txtLoadOnBearing.Text) * 2.205, 2)
            End If
        End If
        ' Updated whether or not a conversion ran. A selection that matches neither "Metric" nor
        ' "Imperial" still becomes the new baseline, with no labels or values changed.
        strLastLinearUnits = cboLinearUnits.Text
    End Sub

    ''' <summary>
    ''' Sizing runs only when the box becomes checked. Unchecking it, including the programmatic
    ''' uncheck in txtMaxShaftDia_LostFocus, starts nothing here.
    ''' </summary>
    Private Sub chkMinHousingDiameter_CheckedChanged(sender As Object, e As EventArgs) Handles chkMinHousingDiameter.CheckedChanged
        Dim HasError As Boolean
        Dim strErrorMessage As String
        strErrorMessage = ""
        If Not Interactive Then Exit Sub
        If chkMinHousingDiameter.Checked Then
            RunSizing(True, HasError, strErrorMessage)
        End If
    End Sub

    Private Sub txtMaxShaftDia_GotFocus(sender As Object, e As EventArgs) Handles txtMaxShaftDia.GotFocus
        Me.BeginInvoke(New System.Action(Sub() txtMaxShaftDia.SelectAll()))
    End Sub
    ''' <summary>
    ''' Enter skips both housing-diameter boxes when the installation type ID is 5 and goes straight
    ''' to the housing length. Other keys go through MaskInput with 2 when the linear scale is 1 and
    ''' with 3 otherwise. These match the decimal counts used for formatting on LostFocus.
    ''' </summary>
    Private Sub txtMaxShaftDia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMaxShaftDia.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If GetTypeOfInstallationID2(cboTypeOfInstallation.Text) = 5 Then
                txtHousingLength.Focus()
            Else
                txtMaxHousingDia.Focus()
            End If
        Else
            If GetLinearScale(cboLinearUnits.Text) = 1 Then
                e.KeyChar = Chr(MaskInput(Asc(e.KeyChar), txtMaxShaftDia, 2))
            Else
                e.KeyChar = Chr(MaskInput(Asc(e.KeyChar), txtMaxShaftDia, 3))
            End If
        End If
    End Sub
    Private Sub txtMaxShaftDia_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMaxShaftDia.KeyUp
        If Asc(e.KeyCode) = 13 Then Exit Sub
        ' A lone "." or blank text is stored as 0 rather than passed to CDbl. The scale is
        ' recorded in both branches, so even an empty box carries the unit that was current at the
        ' last keystroke.
        If txtMaxShaftDia.Text <> "." And Trim(txtMaxShaftDia.Text) <> "" Then
            ' The stored value is the text exactly as typed. The rounding applied on LostFocus
            ' does not change it, so a later unit switch starts from the full typed value.
            dblEnteredMaxShaftDiameter = CDbl(txtMaxShaftDia.Text)
            dblEnteredMaxShaftDiameterScale = GetLinearScale(cboLinearUnits.Text)
        Else
            dblEnteredMaxShaftDiameter = 0
            dblEnteredMaxShaftDiameterScale = GetLinearScale(cboLinearUnits.Text)
        End If
    End Sub

    Private Sub txtMaxHousingDia_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMaxHousingDia.KeyUp
        If Asc(e.KeyCode) = 13 Then Exit Sub
        If txtMaxHousingDia.Text <> "." And Trim(txtMaxHousingDia.Text) <> "" Then
            dblEnteredMaxHousingDiameter = CDbl(txtMaxHousingDia.Text)
            dblEnteredMaxHousingDiameterScale = GetLinearScale(cboLinearUnits.Text)
        Else
            dblEnteredMaxHousingDiameter = 0
            dblEnteredMaxHousingDiameterScale = GetLinearScale(cboLinearUnits.Text)
        End If
    End Sub

    Private Sub txtMinHousingDia_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMinHousingDia.KeyUp
        If Asc(e.KeyCode) = 13 Then Exit Sub
        If txtMinHousingDia.Text <> "." And Trim(txtMinHousingDia.Text) <> "" Then
            dblEnteredMinHousingDiameter = CDbl(txtMinHousingDia.Text)
            dblEnteredMinHousingDiameterScale = GetLinearScale(cboLinearUnits.Text)
        Else
            dblEnteredMinHousingDiameter = 0
            dblEnteredMinHousingDiameterScale = GetLinearScale(cboLinearUnits.Text)
        End If
    End Sub

    Private Sub txtHousingLength_KeyUp(sender As Object, e As KeyEventArgs) Handles txtHousingLength.KeyUp
        If Asc(e.KeyCode) = 13 Then Exit Sub
        If txtHousingLength.Text <> "." And Trim(txtHousingLength.Text) <> "" Then
            dblEnteredHousingLength = CDbl(txtHousingLength.Text)
            dblEnteredHousingLengthScale = GetLinearScale(cboLinearUnits.Text)
        Else
            dblEnteredHousingLength = 0
            dblEnteredHousingLengthScale = GetLinearScale(cboLinearUnits.Text)
        End If
    End Sub
    Private Sub txtMaxShaftDia_LostFocus(sender As Object, e As EventArgs) Handles txtMaxShaftDia.LostFocus
        ' Editing the shaft diameter cancels the minimum-housing request. Because the formatted
        ' text assigned below raises TextChanged, sizing then runs again only for installation
        ' type 5.
        If chkMinHousingDiameter.Checked Then chkMinHousingDiameter.Checked = False

        If GetLinearScale(cboLinearUnits.Text) = 1 Then
            txtMaxShaftDia.Text = UserFormatNumber(txtMaxShaftDia.Text, 2)
        Else
            txtMaxShaftDia.Text = UserFormatNumber(txtMaxShaftDia.Text, 3)
        End If
    End Sub
    ''' <summary>
    ''' Sizing runs on every change to the text, including each keystroke, the LostFocus reformat
    ''' and a rewrite by the linear-units handler. It runs only when Interactive is set and either
    ''' the minimum-housing box is checked or the installation type is 5.
    ''' </summary>
    Private Sub txtMaxShaftDia_TextChanged(sender As Object, e As EventArgs) Handles txtMaxShaftDia.TextChanged
        Dim HasError As Boolean
        Dim strErrorMessage As String

        strErrorMessage = ""
        If Not Interactive Then Exit Sub

        Dim intTypeOfInstallationID As Integer = GetTypeOfInstallationID2(cboTypeOfInstallation.Text)

        If chkMinHousingDiameter.Checked Or intTypeOfInstallationID = 5 Then
            RunSizing(True, HasError, strErrorMessage)
        End If

        'NOTE: The Check Mark for Min Housing Dia must be unchecked when Max Shaft Dia is edited and losing its focus
    End Sub

    Private Sub txtMaxHousingDia_GotFocus(sender As Object, e As EventArgs) Handles txtMaxHousingDia.GotFocus
        Me.BeginInvoke(New System.Action(Sub() txtMaxHousingDia.SelectAll()))
    End Sub
    Private Sub txtMaxHousingDia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMaxHousingDia.KeyPress
        ' Enter moves on to the minimum housing diameter. The mask uses the same decimal rule as
        ' the shaft diameter box.
        If Asc(e.KeyChar) = 13 Then
            e.KeyChar = ""
            txtMinHousingDia.Focus()
        Else
            If GetLinearScale(cboLinearUnits.Text) = 1 Then
                e.KeyChar = Chr(MaskInput(Asc(e.KeyChar), txtMaxHousingDia, 2))
            Else
                e.KeyChar = Chr(MaskInput(Asc(e.KeyChar), txtMaxHousingDia, 3))
            End If
        End If
    End Sub
    Private Sub txtMaxHousingDia_LostFocus(sender As Object, e As EventArgs) Handles txtMaxHousingDia.LostFocus
        ' Only the displayed text is rounded to 2 or 3 places. dblEnteredMaxHousingDiameter keeps
        ' what KeyUp stored.
        If GetLinearScale(cboLinearUnits.Text) = 1 Then
            txtMaxHousingDia.Text = UserFormatNumber(txtMaxHousingDia.Text, 2)
        Else
            txtMaxHousingDia.Text = UserFormatNumber(txtMaxHousingDia.Text, 3)
        End If
    End Sub

    Private Sub txtMinHousingDia_GotFocus(sender As Object, e As EventArgs) Handles txtMinHousingDia.GotFocus
        Me.BeginInvoke(New System.Action(Sub() txtMinHousingDia.SelectAll()))
    End Sub
    Private Sub txtMinHousingDia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinHousingDia.KeyPress
        ' Enter moves on to the housing length, and the housing length in turn leads to the load
        ' field.
        If Asc(e.KeyChar) = 13 Then
            e.KeyChar = ""
            txtHousingLength.Focus()
        Else
            If GetLinearScale(cboLinearUnits.Text) = 1 Then
                e.KeyChar = Chr(MaskInput(Asc(e.KeyChar), txtMinHousingDia, 2))
            Else
                e.KeyChar = Chr(MaskInput(Asc(e.KeyChar), txtMinHousingDia, 3))
            End If
        End If
    End Sub
    Private Sub txtMinHousingDia_LostFocus(sender As Object, e As EventArgs) Handles txtMinHousingDia.LostFocus
        If GetLinearScale(cboLinearUnits.Text) = 1 Then
            txtMinHousingDia.Text = UserFormatNumber(txtMinHousingDia.Text, 2)
        Else
            txtMinHousingDia.Text = UserFormatNumber(txtMinHousingDia.Text, 3)
        End If
    End Sub

    Private Sub txtHousingLength_GotFocus(sender As Object, e As EventArgs) Handles txtHousingLength.GotFocus
        Me.BeginInvoke(New System.Action(Sub() txtHousingLength.SelectAll()))
    End Sub
    Private Sub txtHousingLength_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHousingLength.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.KeyChar = ""
            txtLoadOnBearing.Focus()
        Else
            If GetLinearScale(cboLinearUnits.Text) = 1 Then
                e.KeyChar = Chr(MaskInput(Asc(e.KeyChar), txtHousingLength, 2))
            Else
                e.KeyChar = Chr(MaskInput(Asc(e.KeyChar), txtHousingLength, 3))
            End If
        End If
    End Sub
    Private Sub txtHousingLength_LostFocus(sender As Object, e As EventArgs) Handles txtHousingLength.LostFocus
        ' The housing length is formatted like the diameters: two decimals when the scale is 1 and
        ' three otherwise.
        If GetLinearScale(cboLinearUnits.Text) = 1 Then
            txtHousingLength.Text = UserFormatNumber(txtHousingLength.Text, 2)
        Else
            txtHousingLength.Text = UserFormatNumber(txtHousingLength.Text, 3)
        End If
    End Sub

End Class
