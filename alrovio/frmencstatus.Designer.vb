Partial Public Class frmencstatus
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents EncodeProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents WaitLabel As System.Windows.Forms.Label
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.EncodeProgress = New System.Windows.Forms.ProgressBar()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.WaitLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'EncodeProgress
        '
        Me.EncodeProgress.Location = New System.Drawing.Point(16, 32)
        Me.EncodeProgress.Name = "EncodeProgress"
        Me.EncodeProgress.Size = New System.Drawing.Size(248, 16)
        Me.EncodeProgress.TabIndex = 0
        '
        'PercentLabel
        '
        Me.PercentLabel.AutoSize = True
        Me.PercentLabel.Location = New System.Drawing.Point(124, 8)
        Me.PercentLabel.Name = "PercentLabel"
        Me.PercentLabel.Size = New System.Drawing.Size(23, 15)
        Me.PercentLabel.TabIndex = 1
        Me.PercentLabel.Text = "0%"
        '
        'WaitLabel
        '
        Me.WaitLabel.AutoSize = True
        Me.WaitLabel.Location = New System.Drawing.Point(106, 30)
        Me.WaitLabel.Name = "WaitLabel"
        Me.WaitLabel.Size = New System.Drawing.Size(68, 15)
        Me.WaitLabel.TabIndex = 2
        Me.WaitLabel.Text = "Please Wait"
        Me.WaitLabel.Visible = False
        '
        'frmencstatus
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(280, 75)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.WaitLabel, Me.PercentLabel, Me.EncodeProgress})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmencstatus"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Encode status"
        Me.ResumeLayout(False)

    End Sub

End Class
