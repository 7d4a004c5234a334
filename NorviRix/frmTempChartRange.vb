''' <summary>
''' The chart's options reach the engine through My.Settings (inputs 25 and 26) and, for a custom
''' chart, through PrireZo.modPublic's tmpc* dimensions, which the engine reads in millimetres.
''' </summary>
Public Class frmTempChartRange

    'Unit of the custom dimensions as typed: 1 for millimetres, 25.4 for inches.
    Public DimScale As Double = 1
    Public GradeOfElreria As Integer

    Private Sub frmTempChartRange_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            txtStartTemperature.Text = My.Settings.TempChartRangeStartValue
            lblUnit01.Text = If(DimScale = 1, "mm", "in")
            lblUnit02.Text = lblUnit01.Text
            lblUnit03.Text = lblUnit01.Text
        End If
    End Sub

    Private Sub OptionTempAuto_CheckedChanged(sender As Object, e As EventArgs) Handles OptionTempAuto.CheckedChanged
        My.Settings.OptionTempAuto = OptionTempAuto.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        My.Settings.TempChartRangeStartValue = CInt(Val(txtStartTemperature.Text))
        If OptionTempCustom.Checked Then
            PrireZo.modPublic.tmpcMachinedBearingOD.SetM(Val(txtMachinedBearingOD.Text) * DimScale)
            PrireZo.modPublic.tmpcMachinedBearingID.SetM(Val(txtMachinedBearingID.Text) * DimScale)
            PrireZo.modPublic.tmpcMachinedBearingLength.SetM(Val(txtMachinedBearingLength.Text) * DimScale)
        End If
        My.Settings.Save()
        Me.Close()
    End Sub
End Class
