Partial Class OpacityForm

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents OpacityNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents OpacityLabel As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OpacityNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.OpacityLabel = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        CType(Me.OpacityNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpacityNumericUpDown
        '
        Me.OpacityNumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OpacityNumericUpDown.Location = New System.Drawing.Point(126, 50)
        Me.OpacityNumericUpDown.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.OpacityNumericUpDown.Name = "OpacityNumericUpDown"
        Me.OpacityNumericUpDown.Size = New System.Drawing.Size(41, 20)
        Me.OpacityNumericUpDown.TabIndex = 1
        Me.OpacityNumericUpDown.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'OpacityLabel
        '
        Me.OpacityLabel.AutoSize = True
        Me.OpacityLabel.Location = New System.Drawing.Point(12, 13)
        Me.OpacityLabel.Name = "OpacityLabel"
        Me.OpacityLabel.Size = New System.Drawing.Size(269, 13)
        Me.OpacityLabel.TabIndex = 0
        Me.OpacityLabel.Text = "Enter the percentage that you want the opacity to be."
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(68, 94)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(150, 94)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "Cancel"
        '
        'OpacityForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 130)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CancelButton, Me.OKButton, Me.OpacityLabel, Me.OpacityNumericUpDown})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OpacityForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OpacityForm"
        CType(Me.OpacityNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
