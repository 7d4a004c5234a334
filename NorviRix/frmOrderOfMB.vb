''' <summary>
''' The choice shown when the dialog closes becomes intTemperatureChartType (1, 2 or 3), which
''' RunSizing sends to the engine as input 27.
''' </summary>
Public Class frmOrderOfMB

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub frmOrderOfMB_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If rbOrderOne.Checked Then
            intTemperatureChartType = 1
        ElseIf rbOrderTwo.Checked Then
            intTemperatureChartType = 2
        Else
            intTemperatureChartType = 3
        End If
    End Sub
End Class
