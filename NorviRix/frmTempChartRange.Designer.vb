<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTempChartRange
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OptionTempAuto = New System.Windows.Forms.RadioButton()
        Me.OptionTempCustom = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStartTemperature = New System.Windows.Forms.TextBox()
        Me.lblTempUnit01 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMachinedBearingOD = New System.Windows.Forms.TextBox()
        Me.lblUnit01 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMachinedBearingID = New System.Windows.Forms.TextBox()
        Me.lblUnit02 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMachinedBearingLength = New System.Windows.Forms.TextBox()
        Me.lblUnit03 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OptionTempAuto
        '
        Me.OptionTempAuto.AutoSize = True
        Me.OptionTempAuto.Checked = True
        Me.OptionTempAuto.Location = New System.Drawing.Point(12, 12)
        Me.OptionTempAuto.Name = "OptionTempAuto"
        Me.OptionTempAuto.Size = New System.Drawing.Size(220, 17)
        Me.OptionTempAuto.TabIndex = 0
        Me.OptionTempAuto.TabStop = True
        Me.OptionTempAuto.Text = "Automatic (dimensions from the sizing)"
        Me.OptionTempAuto.UseVisualStyleBackColor = True
        '
        'OptionTempCustom
        '
        Me.OptionTempCustom.AutoSize = True
        Me.OptionTempCustom.Location = New System.Drawing.Point(12, 35)
        Me.OptionTempCustom.Name = "OptionTempCustom"
        Me.OptionTempCustom.Size = New System.Drawing.Size(220, 17)
        Me.OptionTempCustom.TabIndex = 1
        Me.OptionTempCustom.Text = "Custom (dimensions below)"
        Me.OptionTempCustom.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Chart Start Temperature:"
        '
        'txtStartTemperature
        '
        Me.txtStartTemperature.Location = New System.Drawing.Point(170, 65)
        Me.txtStartTemperature.Name = "txtStartTemperature"
        Me.txtStartTemperature.Size = New System.Drawing.Size(80, 20)
        Me.txtStartTemperature.TabIndex = 3
        Me.txtStartTemperature.Text = "0"
        Me.txtStartTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTempUnit01
        '
        Me.lblTempUnit01.AutoSize = True
        Me.lblTempUnit01.Location = New System.Drawing.Point(256, 68)
        Me.lblTempUnit01.Name = "lblTempUnit01"
        Me.lblTempUnit01.Size = New System.Drawing.Size(18, 13)
        Me.lblTempUnit01.TabIndex = 4
        Me.lblTempUnit01.Text = "°C"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Machined Bearing O.D.:"
        '
        'txtMachinedBearingOD
        '
        Me.txtMachinedBearingOD.Location = New System.Drawing.Point(170, 98)
        Me.txtMachinedBearingOD.Name = "txtMachinedBearingOD"
        Me.txtMachinedBearingOD.Size = New System.Drawing.Size(80, 20)
        Me.txtMachinedBearingOD.TabIndex = 6
        Me.txtMachinedBearingOD.Text = "0.00"
        Me.txtMachinedBearingOD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit01
        '
        Me.lblUnit01.AutoSize = True
        Me.lblUnit01.Location = New System.Drawing.Point(256, 101)
        Me.lblUnit01.Name = "lblUnit01"
        Me.lblUnit01.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit01.TabIndex = 7
        Me.lblUnit01.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Machined Bearing I.D.:"
        '
        'txtMachinedBearingID
        '
        Me.txtMachinedBearingID.Location = New System.Drawing.Point(170, 124)
        Me.txtMachinedBearingID.Name = "txtMachinedBearingID"
        Me.txtMachinedBearingID.Size = New System.Drawing.Size(80, 20)
        Me.txtMachinedBearingID.TabIndex = 9
        Me.txtMachinedBearingID.Text = "0.00"
        Me.txtMachinedBearingID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit02
        '
        Me.lblUnit02.AutoSize = True
        Me.lblUnit02.Location = New System.Drawing.Point(256, 127)
        Me.lblUnit02.Name = "lblUnit02"
        Me.lblUnit02.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit02.TabIndex = 10
        Me.lblUnit02.Text = "mm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Machined Bearing Length:"
        '
        'txtMachinedBearingLength
        '
        Me.txtMachinedBearingLength.Location = New System.Drawing.Point(170, 150)
        Me.txtMachinedBearingLength.Name = "txtMachinedBearingLength"
        Me.txtMachinedBearingLength.Size = New System.Drawing.Size(80, 20)
        Me.txtMachinedBearingLength.TabIndex = 12
        Me.txtMachinedBearingLength.Text = "0.00"
        Me.txtMachinedBearingLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnit03
        '
        Me.lblUnit03.AutoSize = True
        Me.lblUnit03.Location = New System.Drawing.Point(256, 153)
        Me.lblUnit03.Name = "lblUnit03"
        Me.lblUnit03.Size = New System.Drawing.Size(23, 13)
        Me.lblUnit03.TabIndex = 13
        Me.lblUnit03.Text = "mm"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(207, 186)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmTempChartRange
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(294, 221)
        Me.Controls.Add(Me.OptionTempAuto)
        Me.Controls.Add(Me.OptionTempCustom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtStartTemperature)
        Me.Controls.Add(Me.lblTempUnit01)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMachinedBearingOD)
        Me.Controls.Add(Me.lblUnit01)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMachinedBearingID)
        Me.Controls.Add(Me.lblUnit02)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtMachinedBearingLength)
        Me.Controls.Add(Me.lblUnit03)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTempChartRange"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Temperature Chart"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OptionTempAuto As System.Windows.Forms.RadioButton
    Friend WithEvents OptionTempCustom As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtStartTemperature As System.Windows.Forms.TextBox
    Friend WithEvents lblTempUnit01 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMachinedBearingOD As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit01 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMachinedBearingID As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit02 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMachinedBearingLength As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit03 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
