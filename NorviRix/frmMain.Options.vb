' Handles the options controls on the main form: pump clearance choice, composite thickness
' choice, stack-up tolerance entry and paper size. The radio-button handlers enable or gray out
' their dependent text boxes and unit labels, but only while the form-level Interactive flag is
' True. Typing in the tolerance box keeps dblAllowanceForStackUpTolerance and its scale field in
' step with the text, and leaving the box reformats the text to a precision chosen by the current
' linear unit. The paper-size menu items persist the choice to My.Settings and keep the print
' button tooltip and the two checkmarks in agreement.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub rbPumpElreriaMiniumClearance_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbPumpElreriaMiniumClearance.CheckedChanged

        ' When Interactive is False, such as while values are set in code, the tolerance box keeps
        ' whatever enabled state and color it already had.
        If Interactive = True Then

            ' This tests the user-defined button, not the sender, so both clearance handlers give
            ' the same result whichever one fires.
            If rbPumpUserDefindedClearance.Checked = True Then

                txtAllowanceForStackUpTolerance.Enabled = True
                txtAllowanceForStackUpTolerance.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                lblUnit08.Enabled = True

            Else

                txtAllowanceForStackUpTolerance.Enabled = False
                txtAllowanceForStackUpTolerance.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                lblUnit08.Enabled = False

            End If


        End If

    End Sub
    Private Sub rbPumpUserDefindedClearance_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbPumpUserDefindedClearance.CheckedChanged


        If Interactive = True Then

            If rbPumpUserDefindedClearance.Checked = True Then

                txtAllowanceForStackUpTolerance.Enabled = True
                txtAllowanceForStackUpTolerance.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                lblUnit08.Enabled = True

            Else

                txtAllowanceForStackUpTolerance.Enabled = False
                txtAllowanceForStackUpTolerance.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
                lblUnit08.Enabled = False

            End If


        End If


    End Sub
    ''' <summary>
    ''' Customized opens the GM2401 thickness box and Standard closes it.
    ''' </summary>
    Private Sub rbCompositeCustom_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbCompositeCustom.CheckedChanged

        ' The box, its unit label and its caption all follow Custom's checked state, and the back
        ' color turns white when enabled and gray when disabled.
        If Interactive = True Then

            txtGM2401Thk.Enabled = rbCompositeCustom.Checked
            lblUnit07.Enabled = rbCompositeCustom.Checked
            Label36.Enabled = rbCompositeCustom.Checked
            If rbCompositeCustom.Checked = True Then
                txtGM2401Thk.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
            Else
                txtGM2401Thk.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
            End If

        End If

    End Sub
    Private Sub rbCompositeStandard_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbCompositeStandard.CheckedChanged
        ' Standard and Custom share one handler, so a switch in either direction is handled once
        ' from Custom's state.
        rbCompositeCustom_CheckedChanged(sender, e)
    End Sub
    Private Sub txtAllowanceForStackUpTolerance_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtAllowanceForStackUpTolerance.GotFocus

        ' Posting SelectAll to run after the focus event finishes lets it take effect after the
        ' focus change, so the whole value is selected for overtyping.
        Me.BeginInvoke(New Action(Sub() txtAllowanceForStackUpTolerance.SelectAll()))

    End Sub
    Private Sub txtAllowanceForStackUpTolerance_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAllowanceForStackUpTolerance.KeyPress

        ' Enter is ignored, so pressing it leaves the stored value unchanged.
        If Asc(e.KeyChar) = Keys.Return Then Exit Sub

        ' KeyPress runs before the typed character reaches Text, so this stores the previous text;
        ' KeyUp below stores the updated text. Text that is blank, a lone "." or not numeric
        ' stores 0, so "0.25" gives 0.25 and "." gives 0.
        If Not (txtAllowanceForStackUpTolerance.Text = "." Or Trim(txtAllowanceForStackUpTolerance.Text) = "") And IsNumeric(txtAllowanceForStackUpTolerance.Text) Then
            dblAllowanceForStackUpTolerance = txtAllowanceForStackUpTolerance.Text
            ' The scale is refreshed from the unit combo in both branches, so value and scale
            ' always come from the same moment.
            dblAllowanceForStackUpToleranceScale = GetLinearScale(cboLinearUnits.Text)
        Else
            dblAllowanceForStackUpTolerance = 0
            dblAllowanceForStackUpToleranceScale = GetLinearScale(cboLinearUnits.Text)
        End If

    End Sub
    Private Sub txtAllowanceForStackUpTolerance_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAllowanceForStackUpTolerance.KeyUp

        If Asc(e.KeyCode) = Keys.Return Then Exit Sub

        If Not (txtAllowanceForStackUpTolerance.Text = "." Or Trim(txtAllowanceForStackUpTolerance.Text) = "") And IsNumeric(txtAllowanceForStackUpTolerance.Text) Then
            dblAllowanceForStackUpTolerance = txtAllowanceForStackUpTolerance.Text
            dblAllowanceForStackUpToleranceScale = GetLinearScale(cboLinearUnits.Text)
        Else
            dblAllowanceForStackUpTolerance = 0
            dblAllowanceForStackUpToleranceScale = GetLinearScale(cboLinearUnits.Text)
        End If

    End Sub
    Private Sub txtAllowanceForStackUpTolerance_LostFocus(sender As Object, e As System.EventArgs) Handles txtAllowanceForStackUpTolerance.LostFocus

        ' A scale of 1 formats to two decimals and any other scale to three, so with a scale of 1,
        ' "0.5" is reformatted with two decimals.
        If GetLinearScale(cboLinearUnits.Text) = 1 Then

            txtAllowanceForStackUpTolerance.Text = UserFormatNumber(txtAllowanceForStackUpTolerance.Text, 2)
        Else
            txtAllowanceForStackUpTolerance.Text = UserFormatNumber(txtAllowanceForStackUpTolerance.Text, 3)

        End If

    End Sub
    Private Sub tsiASizePaper_Click(sender As System.Object, e As System.EventArgs) Handles tsiASizePaper.Click

        My.Settings.PaperSize = "A"
        ' Saving at once keeps the choice in the settings even if the application closes without a
        ' later save.
        My.Settings.Save()

        tsbPrint.ToolTipText = "Print A Size"
        tsiASizePaper.Checked = True
        tsiA4SizePaper.Checked = False

    End Sub
    Private Sub tsiA4SizePaper_Click(sender As System.Object, e As System.EventArgs) Handles tsiA4SizePaper.Click

        My.Settings.PaperSize = "A4"
        My.Settings.Save()

        tsbPrint.ToolTipText = "Print A4 Size"
        tsiASizePaper.Checked = False
        tsiA4SizePaper.Checked = True

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on explicit disposal, and the base Dispose in Finally
            ' runs even if that step throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
