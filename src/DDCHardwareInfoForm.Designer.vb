<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DDCHardwareInfoForm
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
        Me.DisplayDDC232HeaderInfo = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'DisplayDDC232HeaderInfo
        '
        Me.DisplayDDC232HeaderInfo.Location = New System.Drawing.Point(310, 28)
        Me.DisplayDDC232HeaderInfo.Name = "DisplayDDC232HeaderInfo"
        Me.DisplayDDC232HeaderInfo.Size = New System.Drawing.Size(170, 24)
        Me.DisplayDDC232HeaderInfo.TabIndex = 1
        Me.DisplayDDC232HeaderInfo.Text = "Display DDC232 Header Info"
        Me.DisplayDDC232HeaderInfo.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Location = New System.Drawing.Point(19, 65)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(455, 368)
        Me.ListBox1.TabIndex = 2
        '
        'DDCHardwareInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 471)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.DisplayDDC232HeaderInfo)
        Me.Name = "DDCHardwareInfoForm"
        Me.Text = "DDCHardwareInfoForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DisplayDDC232HeaderInfo As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
End Class
