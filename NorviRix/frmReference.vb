''' <summary>
''' Three same-size pictures overlap at one spot; each method shows one and hides the others, since
''' pbxTemp otherwise sits on top.
''' </summary>
Public Class frmReference

    'Sets up this form to show reference material for the STAXL bearing
    Public Sub STAXL()
        pbxStaxl.Visible = True
        pbxDovetail.Visible = False
        pbxTemp.Visible = False
    End Sub

    'Sets up this form to show reference material for the Dovetail Type Stave Bearing
    Public Sub DovetailStaves()
        pbxStaxl.Visible = False
        pbxDovetail.Visible = True
        pbxTemp.Visible = False
    End Sub

    'Sets up this form to show reference material for the default temperature
    Public Sub DefaultTemperature()
        pbxStaxl.Visible = False
        pbxDovetail.Visible = False
        pbxTemp.Visible = True
    End Sub
    Private Sub frmReference_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
