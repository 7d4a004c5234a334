Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtMinHousingDia As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMaxHousingDia As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMaximumOperatingTemperature As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxShaftDia As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboLinearUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtMinimumOperatingTemperature As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtMachineShopAmbientTemperature As System.Windows.Forms.TextBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblBondingAgent As System.Windows.Forms.Label
    Friend WithEvents cboBondingAgent As System.Windows.Forms.ComboBox
    Friend WithEvents lblBondingAgentFilmThickness As System.Windows.Forms.Label
    Friend WithEvents lblUnit02 As System.Windows.Forms.Label
    Friend WithEvents txtTotalWidthOfKeepers As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNumberOfKeepers As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboTypeOfStaxl As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnit01 As System.Windows.Forms.Label
    Friend WithEvents chkAutomaticTemperature As System.Windows.Forms.CheckBox
    Friend WithEvents lblUnit10 As System.Windows.Forms.Label
    Friend WithEvents lblUnit09 As System.Windows.Forms.Label
    Friend WithEvents lblTempUnit01 As System.Windows.Forms.Label
    Friend WithEvents lblUnit03 As System.Windows.Forms.Label
    Friend WithEvents chkMinHousingDiameter As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblMassUnit01 As System.Windows.Forms.Label
    Friend WithEvents lblUnit06 As System.Windows.Forms.Label
    Friend WithEvents lblUnit05 As System.Windows.Forms.Label
    Friend WithEvents lblUnit04 As System.Windows.Forms.Label
    Friend WithEvents grpGM2401ThicknessOfComposite As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblUnit07 As System.Windows.Forms.Label
    Friend WithEvents txtGM2401Thk As System.Windows.Forms.TextBox
    Friend WithEvents rbCompositeCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rbCompositeStandard As System.Windows.Forms.RadioButton
    Friend WithEvents grpRudderBearingDefaultTemperature As System.Windows.Forms.GroupBox
    Friend WithEvents rbRudderPintleBearing As System.Windows.Forms.RadioButton
End Class
