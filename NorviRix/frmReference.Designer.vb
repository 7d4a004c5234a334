<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReference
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReference))
        Me.pbxStaxl = New System.Windows.Forms.PictureBox()
        Me.pbxDovetail = New System.Windows.Forms.PictureBox()
        Me.pbxTemp = New System.Windows.Forms.PictureBox()
        CType(Me.pbxStaxl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxDovetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxStaxl
        '
        Me.pbxStaxl.Image = CType(resources.GetObject("pbxStaxl.Image"), System.Drawing.Image)
        Me.pbxStaxl.Location = New System.Drawing.Point(12, 12)
        Me.pbxStaxl.Name = "pbxStaxl"
        Me.pbxStaxl.Size = New System.Drawing.Size(395, 288)
        Me.pbxStaxl.TabIndex = 0
        Me.pbxStaxl.TabStop = False
        '
        'pbxDovetail
        '
        Me.pbxDovetail.Image = CType(resources.GetObject("pbxDovetail.Image"), System.Drawing.Image)
        Me.pbxDovetail.Location = New System.Drawing.Point(12, 12)
        Me.pbxDovetail.Name = "pbxDovetail"
        Me.pbxDovetail.Size = New System.Drawing.Size(395, 288)
        Me.pbxDovetail.TabIndex = 1
        Me.pbxDovetail.TabStop = False
        '
        'pbxTemp
        '
        Me.pbxTemp.Image = CType(resources.GetObject("pbxTemp.Image"), System.Drawing.Image)
        Me.pbxTemp.Location = New System.Drawing.Point(12, 12)
        Me.pbxTemp.Name = "pbxTemp"
        Me.pbxTemp.Size = New System.Drawing.Size(395, 288)
        Me.pbxTemp.TabIndex = 2
        Me.pbxTemp.TabStop = False
        '
        'frmReference
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(419, 312)
        Me.Controls.Add(Me.pbxTemp)
        Me.Controls.Add(Me.pbxDovetail)
        Me.Controls.Add(Me.pbxStaxl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReference"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Design Tip"
        CType(Me.pbxStaxl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxDovetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxStaxl As System.Windows.Forms.PictureBox
    Friend WithEvents pbxDovetail As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTemp As System.Windows.Forms.PictureBox
End Class
