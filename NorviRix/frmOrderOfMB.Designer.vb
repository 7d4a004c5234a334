<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrderOfMB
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
        Me.rbOrderOne = New System.Windows.Forms.RadioButton()
        Me.rbOrderTwo = New System.Windows.Forms.RadioButton()
        Me.rbOrderThree = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rbOrderOne
        '
        Me.rbOrderOne.Checked = True
        Me.rbOrderOne.Location = New System.Drawing.Point(12, 12)
        Me.rbOrderOne.Name = "rbOrderOne"
        Me.rbOrderOne.Size = New System.Drawing.Size(460, 36)
        Me.rbOrderOne.TabIndex = 0
        Me.rbOrderOne.TabStop = True
        Me.rbOrderOne.Text = OrderOFMBSelectorLabelOne
        Me.rbOrderOne.UseVisualStyleBackColor = True
        '
        'rbOrderTwo
        '
        Me.rbOrderTwo.Location = New System.Drawing.Point(12, 54)
        Me.rbOrderTwo.Name = "rbOrderTwo"
        Me.rbOrderTwo.Size = New System.Drawing.Size(460, 36)
        Me.rbOrderTwo.TabIndex = 1
        Me.rbOrderTwo.Text = OrderOFMBSelectorLabelTwo
        Me.rbOrderTwo.UseVisualStyleBackColor = True
        '
        'rbOrderThree
        '
        Me.rbOrderThree.Location = New System.Drawing.Point(12, 96)
        Me.rbOrderThree.Name = "rbOrderThree"
        Me.rbOrderThree.Size = New System.Drawing.Size(460, 36)
        Me.rbOrderThree.TabIndex = 2
        Me.rbOrderThree.Text = OrderOFMBSelectorLabelThree
        Me.rbOrderThree.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(397, 142)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmOrderOfMB
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(484, 177)
        Me.Controls.Add(Me.rbOrderOne)
        Me.Controls.Add(Me.rbOrderTwo)
        Me.Controls.Add(Me.rbOrderThree)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrderOfMB"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Order of Machining and Bonding"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rbOrderOne As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrderTwo As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrderThree As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
