<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FreqSweep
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FreqStart = New System.Windows.Forms.TextBox
        Me.FreqStep = New System.Windows.Forms.TextBox
        Me.FreqEnd = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.RunFreqSweepTest = New System.Windows.Forms.Button
        Me.LogTest = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Start Freq"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Step Freq"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "End Freq"
        '
        'FreqStart
        '
        Me.FreqStart.Location = New System.Drawing.Point(94, 34)
        Me.FreqStart.Name = "FreqStart"
        Me.FreqStart.Size = New System.Drawing.Size(100, 20)
        Me.FreqStart.TabIndex = 1
        Me.FreqStart.Text = "100"
        Me.FreqStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FreqStep
        '
        Me.FreqStep.Location = New System.Drawing.Point(94, 68)
        Me.FreqStep.Name = "FreqStep"
        Me.FreqStep.Size = New System.Drawing.Size(100, 20)
        Me.FreqStep.TabIndex = 1
        Me.FreqStep.Text = "100"
        Me.FreqStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FreqEnd
        '
        Me.FreqEnd.Location = New System.Drawing.Point(90, 98)
        Me.FreqEnd.Name = "FreqEnd"
        Me.FreqEnd.Size = New System.Drawing.Size(100, 20)
        Me.FreqEnd.TabIndex = 1
        Me.FreqEnd.Text = "1000"
        Me.FreqEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(212, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Hz"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(206, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Hz"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(200, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Hz"
        '
        'RunFreqSweepTest
        '
        Me.RunFreqSweepTest.Location = New System.Drawing.Point(104, 143)
        Me.RunFreqSweepTest.Name = "RunFreqSweepTest"
        Me.RunFreqSweepTest.Size = New System.Drawing.Size(75, 23)
        Me.RunFreqSweepTest.TabIndex = 3
        Me.RunFreqSweepTest.Text = "Run Test"
        Me.RunFreqSweepTest.UseVisualStyleBackColor = True
        '
        'LogTest
        '
        Me.LogTest.AutoSize = True
        Me.LogTest.Location = New System.Drawing.Point(106, 122)
        Me.LogTest.Name = "LogTest"
        Me.LogTest.Size = New System.Drawing.Size(68, 17)
        Me.LogTest.TabIndex = 4
        Me.LogTest.Text = "Log Test"
        Me.LogTest.UseVisualStyleBackColor = True
        '
        'FreqSweep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(265, 190)
        Me.Controls.Add(Me.LogTest)
        Me.Controls.Add(Me.RunFreqSweepTest)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FreqEnd)
        Me.Controls.Add(Me.FreqStep)
        Me.Controls.Add(Me.FreqStart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FreqSweep"
        Me.Text = "FreqSweep"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FreqStart As System.Windows.Forms.TextBox
    Friend WithEvents FreqStep As System.Windows.Forms.TextBox
    Friend WithEvents FreqEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RunFreqSweepTest As System.Windows.Forms.Button
    Friend WithEvents LogTest As System.Windows.Forms.CheckBox
End Class
