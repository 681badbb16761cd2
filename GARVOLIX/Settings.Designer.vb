<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StopAtCheck = New System.Windows.Forms.CheckBox
        Me.StopAtNumber = New System.Windows.Forms.NumericUpDown
        Me.StopOnErrorCheck = New System.Windows.Forms.CheckBox
        Me.PacketDelayCheck = New System.Windows.Forms.CheckBox
        Me.DelayNumber = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.TimeoutNumber = New System.Windows.Forms.NumericUpDown
        Me.OKButton = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        CType(Me.StopAtNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeoutNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StopAtCheck
        '
        Me.StopAtCheck.AutoSize = True
        Me.StopAtCheck.Location = New System.Drawing.Point(12, 14)
        Me.StopAtCheck.Name = "StopAtCheck"
        Me.StopAtCheck.TabIndex = 0
        Me.StopAtCheck.Text = "Stop after packets"
        '
        'StopAtNumber
        '
        Me.StopAtNumber.Location = New System.Drawing.Point(190, 12)
        Me.StopAtNumber.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.StopAtNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StopAtNumber.Name = "StopAtNumber"
        Me.StopAtNumber.Size = New System.Drawing.Size(90, 23)
        Me.StopAtNumber.TabIndex = 1
        Me.StopAtNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'StopOnErrorCheck
        '
        Me.StopOnErrorCheck.AutoSize = True
        Me.StopOnErrorCheck.Location = New System.Drawing.Point(12, 43)
        Me.StopOnErrorCheck.Name = "StopOnErrorCheck"
        Me.StopOnErrorCheck.TabIndex = 2
        Me.StopOnErrorCheck.Text = "Stop on error"
        '
        'PacketDelayCheck
        '
        Me.PacketDelayCheck.AutoSize = True
        Me.PacketDelayCheck.Location = New System.Drawing.Point(12, 72)
        Me.PacketDelayCheck.Name = "PacketDelayCheck"
        Me.PacketDelayCheck.TabIndex = 3
        Me.PacketDelayCheck.Text = "Delay between packets (ms)"
        '
        'DelayNumber
        '
        Me.DelayNumber.Location = New System.Drawing.Point(190, 70)
        Me.DelayNumber.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.DelayNumber.Name = "DelayNumber"
        Me.DelayNumber.Size = New System.Drawing.Size(90, 23)
        Me.DelayNumber.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Packet timeout (ms)"
        '
        'TimeoutNumber
        '
        Me.TimeoutNumber.Location = New System.Drawing.Point(190, 99)
        Me.TimeoutNumber.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.TimeoutNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TimeoutNumber.Name = "TimeoutNumber"
        Me.TimeoutNumber.Size = New System.Drawing.Size(90, 23)
        Me.TimeoutNumber.TabIndex = 5
        Me.TimeoutNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(124, 135)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 26)
        Me.OKButton.TabIndex = 6
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(205, 135)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 26)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'Settings
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(292, 173)
        Me.Controls.Add(Me.StopAtCheck)
        Me.Controls.Add(Me.StopAtNumber)
        Me.Controls.Add(Me.StopOnErrorCheck)
        Me.Controls.Add(Me.PacketDelayCheck)
        Me.Controls.Add(Me.DelayNumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TimeoutNumber)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Loop Back Test Settings"
        CType(Me.StopAtNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeoutNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StopAtCheck As System.Windows.Forms.CheckBox
    Friend WithEvents StopAtNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents StopOnErrorCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PacketDelayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DelayNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TimeoutNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
