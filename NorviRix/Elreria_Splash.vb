Public NotInheritable Class Elreria_Splash

    Private Sub Elreria_Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The version label shows whatever caption the main form has at the moment the splash
        ' screen loads.
        Me.Version.Text = frmMain.Text
        Me.Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub ApplicationTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
