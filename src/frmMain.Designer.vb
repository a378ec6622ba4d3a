Partial Class frmMain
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
    Friend WithEvents btnStartTimer As System.Windows.Forms.Button
    Friend WithEvents btnLapTimer As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tmrCountUpTimer As System.Windows.Forms.Timer
    Friend WithEvents lblLapTime As System.Windows.Forms.Label
    Friend WithEvents lblTimeSoFar As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.lblTimeSoFar = New System.Windows.Forms.Label
        Me.btnStartTimer = New System.Windows.Forms.Button
        Me.btnLapTimer = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.tmrCountUpTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblLapTime = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblTimeSoFar
        '
        Me.lblTimeSoFar.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeSoFar.Location = New System.Drawing.Point(-8, 0)
        Me.lblTimeSoFar.Name = "lblTimeSoFar"
        Me.lblTimeSoFar.Size = New System.Drawing.Size(504, 120)
        Me.lblTimeSoFar.TabIndex = 8
        Me.lblTimeSoFar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStartTimer
        '
        Me.btnStartTimer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStartTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartTimer.Location = New System.Drawing.Point(8, 248)
        Me.btnStartTimer.Name = "btnStartTimer"
        Me.btnStartTimer.Size = New System.Drawing.Size(144, 48)
        Me.btnStartTimer.TabIndex = 9
        Me.btnStartTimer.TabStop = False
        Me.btnStartTimer.Text = "&Start Timer"
        '
        'btnLapTimer
        '
        Me.btnLapTimer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnLapTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLapTimer.Location = New System.Drawing.Point(168, 248)
        Me.btnLapTimer.Name = "btnLapTimer"
        Me.btnLapTimer.Size = New System.Drawing.Size(144, 48)
        Me.btnLapTimer.TabIndex = 11
        Me.btnLapTimer.Text = "&Lap Timer"
        Me.btnLapTimer.Visible = False
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(328, 248)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(144, 48)
        Me.btnExit.TabIndex = 10
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "E&xit"
        '
        'tmrCountUpTimer
        '
        '
        'lblLapTime
        '
        Me.lblLapTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLapTime.Location = New System.Drawing.Point(-8, 120)
        Me.lblLapTime.Name = "lblLapTime"
        Me.lblLapTime.Size = New System.Drawing.Size(504, 120)
        Me.lblLapTime.TabIndex = 12
        Me.lblLapTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMain
        '
        Me.AcceptButton = Me.btnStartTimer
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnLapTimer
        Me.ClientSize = New System.Drawing.Size(488, 310)
        Me.Controls.Add(Me.lblLapTime)
        Me.Controls.Add(Me.btnStartTimer)
        Me.Controls.Add(Me.btnLapTimer)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblTimeSoFar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   Count Up Timer"
        Me.ResumeLayout(False)

    End Sub

End Class
