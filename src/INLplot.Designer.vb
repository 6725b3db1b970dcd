<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class INLplot
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ZGINL2 = New ZedGraph.ZedGraphControl
        Me.ZGINL1 = New ZedGraph.ZedGraphControl
        Me.LLGBox1 = New System.Windows.Forms.GroupBox
        Me.Ymax1 = New System.Windows.Forms.TextBox
        Me.Ymin1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Clear1 = New System.Windows.Forms.Button
        Me.ZoomEnvelope1 = New System.Windows.Forms.Button
        Me.ZoomCurve1 = New System.Windows.Forms.Button
        Me.Redraw1 = New System.Windows.Forms.Button
        Me.Populate1 = New System.Windows.Forms.Button
        Me.Xmax1 = New System.Windows.Forms.TextBox
        Me.Xmin1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.HLGBox2 = New System.Windows.Forms.GroupBox
        Me.Ymax2 = New System.Windows.Forms.TextBox
        Me.Ymin2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Clear2 = New System.Windows.Forms.Button
        Me.ZoomEnvelope2 = New System.Windows.Forms.Button
        Me.ZoomCurve2 = New System.Windows.Forms.Button
        Me.Redraw2 = New System.Windows.Forms.Button
        Me.Populate2 = New System.Windows.Forms.Button
        Me.Xmax2 = New System.Windows.Forms.TextBox
        Me.Xmin2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LLGBox1.SuspendLayout()
        Me.HLGBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ZGINL2
        '
        Me.ZGINL2.Location = New System.Drawing.Point(401, -1)
        Me.ZGINL2.Name = "ZGINL2"
        Me.ZGINL2.ScrollGrace = 0
        Me.ZGINL2.ScrollMaxX = 0
        Me.ZGINL2.ScrollMaxY = 0
        Me.ZGINL2.ScrollMaxY2 = 0
        Me.ZGINL2.ScrollMinX = 0
        Me.ZGINL2.ScrollMinY = 0
        Me.ZGINL2.ScrollMinY2 = 0
        Me.ZGINL2.Size = New System.Drawing.Size(397, 330)
        Me.ZGINL2.TabIndex = 2
        '
        'ZGINL1
        '
        Me.ZGINL1.Location = New System.Drawing.Point(-2, -1)
        Me.ZGINL1.Name = "ZGINL1"
        Me.ZGINL1.ScrollGrace = 0
        Me.ZGINL1.ScrollMaxX = 0
        Me.ZGINL1.ScrollMaxY = 0
        Me.ZGINL1.ScrollMaxY2 = 0
        Me.ZGINL1.ScrollMinX = 0
        Me.ZGINL1.ScrollMinY = 0
        Me.ZGINL1.ScrollMinY2 = 0
        Me.ZGINL1.Size = New System.Drawing.Size(397, 330)
        Me.ZGINL1.TabIndex = 2
        '
        'LLGBox1
        '
        Me.LLGBox1.Controls.Add(Me.Ymax1)
        Me.LLGBox1.Controls.Add(Me.Ymin1)
        Me.LLGBox1.Controls.Add(Me.Label2)
        Me.LLGBox1.Controls.Add(Me.Clear1)
        Me.LLGBox1.Controls.Add(Me.ZoomEnvelope1)
        Me.LLGBox1.Controls.Add(Me.ZoomCurve1)
        Me.LLGBox1.Controls.Add(Me.Redraw1)
        Me.LLGBox1.Controls.Add(Me.Populate1)
        Me.LLGBox1.Controls.Add(Me.Xmax1)
        Me.LLGBox1.Controls.Add(Me.Xmin1)
        Me.LLGBox1.Controls.Add(Me.Label1)
        Me.LLGBox1.Location = New System.Drawing.Point(-2, 335)
        Me.LLGBox1.Name = "LLGBox1"
        Me.LLGBox1.Size = New System.Drawing.Size(397, 109)
        Me.LLGBox1.TabIndex = 3
        Me.LLGBox1.TabStop = False
        Me.LLGBox1.Text = "Low Level Graph Controls"
        '
        'Ymax1
        '
        Me.Ymax1.Location = New System.Drawing.Point(163, 48)
        Me.Ymax1.Name = "Ymax1"
        Me.Ymax1.Size = New System.Drawing.Size(100, 20)
        Me.Ymax1.TabIndex = 6
        '
        'Ymin1
        '
        Me.Ymin1.Location = New System.Drawing.Point(57, 48)
        Me.Ymin1.Name = "Ymin1"
        Me.Ymin1.Size = New System.Drawing.Size(100, 20)
        Me.Ymin1.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Y axis:"
        '
        'Clear1
        '
        Me.Clear1.Location = New System.Drawing.Point(269, 47)
        Me.Clear1.Name = "Clear1"
        Me.Clear1.Size = New System.Drawing.Size(75, 23)
        Me.Clear1.TabIndex = 3
        Me.Clear1.Text = "Clear"
        Me.Clear1.UseVisualStyleBackColor = True
        '
        'ZoomEnvelope1
        '
        Me.ZoomEnvelope1.Location = New System.Drawing.Point(57, 76)
        Me.ZoomEnvelope1.Name = "ZoomEnvelope1"
        Me.ZoomEnvelope1.Size = New System.Drawing.Size(100, 23)
        Me.ZoomEnvelope1.TabIndex = 3
        Me.ZoomEnvelope1.Text = "Zoom Envelope"
        Me.ZoomEnvelope1.UseVisualStyleBackColor = True
        '
        'ZoomCurve1
        '
        Me.ZoomCurve1.Location = New System.Drawing.Point(163, 76)
        Me.ZoomCurve1.Name = "ZoomCurve1"
        Me.ZoomCurve1.Size = New System.Drawing.Size(100, 23)
        Me.ZoomCurve1.TabIndex = 3
        Me.ZoomCurve1.Text = "Zoom Curve"
        Me.ZoomCurve1.UseVisualStyleBackColor = True
        '
        'Redraw1
        '
        Me.Redraw1.Location = New System.Drawing.Point(269, 76)
        Me.Redraw1.Name = "Redraw1"
        Me.Redraw1.Size = New System.Drawing.Size(75, 23)
        Me.Redraw1.TabIndex = 3
        Me.Redraw1.Text = "Redraw"
        Me.Redraw1.UseVisualStyleBackColor = True
        '
        'Populate1
        '
        Me.Populate1.Location = New System.Drawing.Point(269, 21)
        Me.Populate1.Name = "Populate1"
        Me.Populate1.Size = New System.Drawing.Size(75, 23)
        Me.Populate1.TabIndex = 3
        Me.Populate1.Text = "Populate"
        Me.Populate1.UseVisualStyleBackColor = True
        '
        'Xmax1
        '
        Me.Xmax1.Location = New System.Drawing.Point(163, 22)
        Me.Xmax1.Name = "Xmax1"
        Me.Xmax1.Size = New System.Drawing.Size(100, 20)
        Me.Xmax1.TabIndex = 2
        '
        'Xmin1
        '
        Me.Xmin1.Location = New System.Drawing.Point(57, 22)
        Me.Xmin1.Name = "Xmin1"
        Me.Xmin1.Size = New System.Drawing.Size(100, 20)
        Me.Xmin1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "X axis:"
        '
        'HLGBox2
        '
        Me.HLGBox2.Controls.Add(Me.Ymax2)
        Me.HLGBox2.Controls.Add(Me.Ymin2)
        Me.HLGBox2.Controls.Add(Me.Label3)
        Me.HLGBox2.Controls.Add(Me.Clear2)
        Me.HLGBox2.Controls.Add(Me.ZoomEnvelope2)
        Me.HLGBox2.Controls.Add(Me.ZoomCurve2)
        Me.HLGBox2.Controls.Add(Me.Redraw2)
        Me.HLGBox2.Controls.Add(Me.Populate2)
        Me.HLGBox2.Controls.Add(Me.Xmax2)
        Me.HLGBox2.Controls.Add(Me.Xmin2)
        Me.HLGBox2.Controls.Add(Me.Label4)
        Me.HLGBox2.Location = New System.Drawing.Point(401, 335)
        Me.HLGBox2.Name = "HLGBox2"
        Me.HLGBox2.Size = New System.Drawing.Size(397, 109)
        Me.HLGBox2.TabIndex = 4
        Me.HLGBox2.TabStop = False
        Me.HLGBox2.Text = "High Level Graph Controls"
        '
        'Ymax2
        '
        Me.Ymax2.Location = New System.Drawing.Point(163, 48)
        Me.Ymax2.Name = "Ymax2"
        Me.Ymax2.Size = New System.Drawing.Size(100, 20)
        Me.Ymax2.TabIndex = 6
        '
        'Ymin2
        '
        Me.Ymin2.Location = New System.Drawing.Point(57, 48)
        Me.Ymin2.Name = "Ymin2"
        Me.Ymin2.Size = New System.Drawing.Size(100, 20)
        Me.Ymin2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Y axis:"
        '
        'Clear2
        '
        Me.Clear2.Location = New System.Drawing.Point(269, 47)
        Me.Clear2.Name = "Clear2"
        Me.Clear2.Size = New System.Drawing.Size(75, 23)
        Me.Clear2.TabIndex = 3
        Me.Clear2.Text = "Clear"
        Me.Clear2.UseVisualStyleBackColor = True
        '
        'ZoomEnvelope2
        '
        Me.ZoomEnvelope2.Location = New System.Drawing.Point(57, 76)
        Me.ZoomEnvelope2.Name = "ZoomEnvelope2"
        Me.ZoomEnvelope2.Size = New System.Drawing.Size(100, 23)
        Me.ZoomEnvelope2.TabIndex = 3
        Me.ZoomEnvelope2.Text = "Zoom Envelope"
        Me.ZoomEnvelope2.UseVisualStyleBackColor = True
        '
        'ZoomCurve2
        '
        Me.ZoomCurve2.Location = New System.Drawing.Point(163, 76)
        Me.ZoomCurve2.Name = "ZoomCurve2"
        Me.ZoomCurve2.Size = New System.Drawing.Size(100, 23)
        Me.ZoomCurve2.TabIndex = 3
        Me.ZoomCurve2.Text = "Zoom Curve"
        Me.ZoomCurve2.UseVisualStyleBackColor = True
        '
        'Redraw2
        '
        Me.Redraw2.Location = New System.Drawing.Point(269, 76)
        Me.Redraw2.Name = "Redraw2"
        Me.Redraw2.Size = New System.Drawing.Size(75, 23)
        Me.Redraw2.TabIndex = 3
        Me.Redraw2.Text = "Redraw"
        Me.Redraw2.UseVisualStyleBackColor = True
        '
        'Populate2
        '
        Me.Populate2.Location = New System.Drawing.Point(269, 21)
        Me.Populate2.Name = "Populate2"
        Me.Populate2.Size = New System.Drawing.Size(75, 23)
        Me.Populate2.TabIndex = 3
        Me.Populate2.Text = "Populate"
        Me.Populate2.UseVisualStyleBackColor = True
        '
        'Xmax2
        '
        Me.Xmax2.Location = New System.Drawing.Point(163, 22)
        Me.Xmax2.Name = "Xmax2"
        Me.Xmax2.Size = New System.Drawing.Size(100, 20)
        Me.Xmax2.TabIndex = 2
        '
        'Xmin2
        '
        Me.Xmin2.Location = New System.Drawing.Point(57, 22)
        Me.Xmin2.Name = "Xmin2"
        Me.Xmin2.Size = New System.Drawing.Size(100, 20)
        Me.Xmin2.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "X axis:"
        '
        'INLplot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(801, 521)
        Me.Controls.Add(Me.HLGBox2)
        Me.Controls.Add(Me.LLGBox1)
        Me.Controls.Add(Me.ZGINL1)
        Me.Controls.Add(Me.ZGINL2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "INLplot"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "INL Plot Window"
        Me.LLGBox1.ResumeLayout(False)
        Me.LLGBox1.PerformLayout()
        Me.HLGBox2.ResumeLayout(False)
        Me.HLGBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ZGINL2 As ZedGraph.ZedGraphControl
    Friend WithEvents ZGINL1 As ZedGraph.ZedGraphControl
    Friend WithEvents LLGBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Ymax1 As System.Windows.Forms.TextBox
    Friend WithEvents Ymin1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Clear1 As System.Windows.Forms.Button
    Friend WithEvents Populate1 As System.Windows.Forms.Button
    Friend WithEvents Xmax1 As System.Windows.Forms.TextBox
    Friend WithEvents Xmin1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Redraw1 As Button
    Friend WithEvents ZoomEnvelope1 As Button
    Friend WithEvents ZoomCurve1 As Button
    Friend WithEvents HLGBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Ymax2 As System.Windows.Forms.TextBox
    Friend WithEvents Ymin2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Clear2 As System.Windows.Forms.Button
    Friend WithEvents ZoomEnvelope2 As Button
    Friend WithEvents ZoomCurve2 As Button
    Friend WithEvents Redraw2 As Button
    Friend WithEvents Populate2 As System.Windows.Forms.Button
    Friend WithEvents Xmax2 As System.Windows.Forms.TextBox
    Friend WithEvents Xmin2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
