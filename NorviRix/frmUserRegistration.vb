''' <summary>
''' Saves a typed registration code to settings and closes the form only once
''' ProgramStarter.GoodToGo accepts it.
''' </summary>
Public Class frmUserRegistration

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Saved before the check, so a rejected code stays stored.
        My.Settings.RegCode = txtKeyValue.Text
        My.Settings.Save()
        If ProgramStarter.GoodToGo() Then
        Else
            MsgBox("Invalid User Registration Number, Please Enter Again", MsgBoxStyle.Critical, "Warning")
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private fMainForm As frmMain

    Private Sub frmUserRegistration_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
