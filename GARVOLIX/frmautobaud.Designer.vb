<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmautobaud
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Me.components = New System.ComponentModel.Container
        Me.timeout = New System.Windows.Forms.Timer(Me.components)
        Me.sp = New System.IO.Ports.SerialPort(Me.components)
        Me.btnscan = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblsts = New System.Windows.Forms.Label
        Me.plusplustimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'timeout
        '
        '
        'sp
        '
        Me.sp.DtrEnable = True
        '
        'btnscan
        '
        Me.btnscan.Location = New System.Drawing.Point(12, 55)
        Me.btnscan.Name = "btnscan"
        Me.btnscan.Size = New System.Drawing.Size(75, 33)
        Me.btnscan.TabIndex = 0
        Me.btnscan.Text = "Stop"
        Me.btnscan.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(93, 55)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 33)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 26)
        Me.ProgressBar1.Maximum = 80
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(156, 23)
        Me.ProgressBar1.TabIndex = 2
        '
        'lblsts
        '
        Me.lblsts.AutoSize = True
        Me.lblsts.Location = New System.Drawing.Point(13, 7)
        Me.lblsts.Name = "lblsts"
        Me.lblsts.Size = New System.Drawing.Size(0, 15)
        Me.lblsts.TabIndex = 3
        '
        'plusplustimer
        '
        Me.plusplustimer.Interval = 20
        '
        'frmautobaud
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(180, 94)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblsts)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnscan)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmautobaud"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scan BaudRate"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents timeout As System.Windows.Forms.Timer
    Friend WithEvents sp As System.IO.Ports.SerialPort
    Friend WithEvents btnscan As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblsts As System.Windows.Forms.Label
    Friend WithEvents plusplustimer As System.Windows.Forms.Timer
End Class
