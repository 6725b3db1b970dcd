<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CLKCONVSkewForm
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
        Me.StartSweep = New System.Windows.Forms.Button
        Me.StopSweep = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.StartBox = New System.Windows.Forms.TextBox
        Me.EndBox = New System.Windows.Forms.TextBox
        Me.StepBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.StartnSBox = New System.Windows.Forms.TextBox
        Me.EndnSBox = New System.Windows.Forms.TextBox
        Me.ZeroCrossBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ZeroCrossButton = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'StartSweep
        '
        Me.StartSweep.Location = New System.Drawing.Point(15, 12)
        Me.StartSweep.Name = "StartSweep"
        Me.StartSweep.Size = New System.Drawing.Size(100, 25)
        Me.StartSweep.TabIndex = 0
        Me.StartSweep.Text = "Start Sweep"
        Me.StartSweep.UseVisualStyleBackColor = True
        '
        'StopSweep
        '
        Me.StopSweep.Enabled = False
        Me.StopSweep.Location = New System.Drawing.Point(115, 12)
        Me.StopSweep.Name = "StopSweep"
        Me.StopSweep.Size = New System.Drawing.Size(100, 25)
        Me.StopSweep.TabIndex = 1
        Me.StopSweep.Text = "Stop Sweep"
        Me.StopSweep.UseVisualStyleBackColor = True
        '
        'StartBox
        '
        Me.StartBox.Location = New System.Drawing.Point(49, 40)
        Me.StartBox.Name = "StartBox"
        Me.StartBox.Size = New System.Drawing.Size(99, 20)
        Me.StartBox.TabIndex = 3
        '
        'EndBox
        '
        Me.EndBox.Location = New System.Drawing.Point(49, 88)
        Me.EndBox.Name = "EndBox"
        Me.EndBox.Size = New System.Drawing.Size(99, 20)
        Me.EndBox.TabIndex = 3
        '
        'StepBox
        '
        Me.StepBox.Location = New System.Drawing.Point(49, 64)
        Me.StepBox.Name = "StepBox"
        Me.StepBox.Size = New System.Drawing.Size(99, 20)
        Me.StepBox.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Start"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "End"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Step"
        '
        'StartnSBox
        '
        Me.StartnSBox.Location = New System.Drawing.Point(243, 40)
        Me.StartnSBox.Name = "StartnSBox"
        Me.StartnSBox.Size = New System.Drawing.Size(99, 20)
        Me.StartnSBox.TabIndex = 3
        '
        'EndnSBox
        '
        Me.EndnSBox.Location = New System.Drawing.Point(243, 88)
        Me.EndnSBox.Name = "EndnSBox"
        Me.EndnSBox.Size = New System.Drawing.Size(99, 20)
        Me.EndnSBox.TabIndex = 3
        '
        'ZeroCrossBox
        '
        Me.ZeroCrossBox.Location = New System.Drawing.Point(243, 64)
        Me.ZeroCrossBox.Name = "ZeroCrossBox"
        Me.ZeroCrossBox.Size = New System.Drawing.Size(99, 20)
        Me.ZeroCrossBox.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(187, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Start (nS)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(189, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "End (nS)"
        '
        'ZeroCrossButton
        '
        Me.ZeroCrossButton.Location = New System.Drawing.Point(160, 63)
        Me.ZeroCrossButton.Name = "ZeroCrossButton"
        Me.ZeroCrossButton.Size = New System.Drawing.Size(75, 23)
        Me.ZeroCrossButton.TabIndex = 5
        Me.ZeroCrossButton.Text = "Zero-Cross"
        Me.ZeroCrossButton.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(104, 118)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 23)
        Me.ProgressBar1.TabIndex = 6
        '
        'CLKCONVSkewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 133)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ZeroCrossButton)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ZeroCrossBox)
        Me.Controls.Add(Me.EndnSBox)
        Me.Controls.Add(Me.StartnSBox)
        Me.Controls.Add(Me.StepBox)
        Me.Controls.Add(Me.EndBox)
        Me.Controls.Add(Me.StartBox)
        Me.Controls.Add(Me.StopSweep)
        Me.Controls.Add(Me.StartSweep)
        Me.Name = "CLKCONVSkewForm"
        Me.Text = "CLKCONVSkewForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StartSweep As System.Windows.Forms.Button
    Friend WithEvents StopSweep As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StartBox As System.Windows.Forms.TextBox
    Friend WithEvents EndBox As System.Windows.Forms.TextBox
    Friend WithEvents StepBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StartnSBox As System.Windows.Forms.TextBox
    Friend WithEvents EndnSBox As System.Windows.Forms.TextBox
    Friend WithEvents ZeroCrossBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ZeroCrossButton As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
