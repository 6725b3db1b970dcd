<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Notifications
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
        Me.SendTestEmail = New System.Windows.Forms.Button()
        Me.dorrovo_gartatia_check = New System.Windows.Forms.CheckBox()
        Me.gartatia_dorrovo_gmail_check = New System.Windows.Forms.CheckBox()
        Me.dranotra_brisanix_check = New System.Windows.Forms.CheckBox()
        Me.evvoza_check = New System.Windows.Forms.CheckBox()
        Me.other_check = New System.Windows.Forms.CheckBox()
        Me.OtherEmailAddressesText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SubjectPrefixText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CynoNix_Check = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'SendTestEmail
        '
        Me.SendTestEmail.Location = New System.Drawing.Point(12, 269)
        Me.SendTestEmail.Name = "SendTestEmail"
        Me.SendTestEmail.Size = New System.Drawing.Size(119, 29)
        Me.SendTestEmail.TabIndex = 0
        Me.SendTestEmail.Text = "Send Test Email"
        Me.SendTestEmail.UseVisualStyleBackColor = True
        '
        'dorrovo_gartatia_check
        '
        Me.dorrovo_gartatia_check.AutoSize = True
        Me.dorrovo_gartatia_check.Checked = True
        Me.dorrovo_gartatia_check.CheckState = System.Windows.Forms.CheckState.Checked
        Me.dorrovo_gartatia_check.Location = New System.Drawing.Point(12, 12)
        Me.dorrovo_gartatia_check.Name = "dorrovo_gartatia_check"
        Me.dorrovo_gartatia_check.Size = New System.Drawing.Size(139, 17)
        Me.dorrovo_gartatia_check.TabIndex = 1
        Me.dorrovo_gartatia_check.Text = "test_lead@evm.example"
        Me.dorrovo_gartatia_check.UseVisualStyleBackColor = True
        '
        'gartatia_dorrovo_gmail_check
        '
        Me.gartatia_dorrovo_gmail_check.AutoSize = True
        Me.gartatia_dorrovo_gmail_check.Location = New System.Drawing.Point(12, 35)
        Me.gartatia_dorrovo_gmail_check.Name = "gartatia_dorrovo_gmail_check"
        Me.gartatia_dorrovo_gmail_check.Size = New System.Drawing.Size(155, 17)
        Me.gartatia_dorrovo_gmail_check.TabIndex = 2
        Me.gartatia_dorrovo_gmail_check.Text = "test.lead.home@mail.example"
        Me.gartatia_dorrovo_gmail_check.UseVisualStyleBackColor = True
        '
        'dranotra_brisanix_check
        '
        Me.dranotra_brisanix_check.AutoSize = True
        Me.dranotra_brisanix_check.Location = New System.Drawing.Point(12, 58)
        Me.dranotra_brisanix_check.Name = "dranotra_brisanix_check"
        Me.dranotra_brisanix_check.Size = New System.Drawing.Size(131, 17)
        Me.dranotra_brisanix_check.TabIndex = 3
        Me.dranotra_brisanix_check.Text = "design_engineer@evm.example"
        Me.dranotra_brisanix_check.UseVisualStyleBackColor = True
        '
        'evvoza_check
        '
        Me.evvoza_check.AutoSize = True
        Me.evvoza_check.Location = New System.Drawing.Point(12, 81)
        Me.evvoza_check.Name = "evvoza_check"
        Me.evvoza_check.Size = New System.Drawing.Size(84, 17)
        Me.evvoza_check.TabIndex = 4
        Me.evvoza_check.Text = "apps_engineer@evm.example"
        Me.evvoza_check.UseVisualStyleBackColor = True
        '
        'other_check
        '
        Me.other_check.AutoSize = True
        Me.other_check.Location = New System.Drawing.Point(10, 147)
        Me.other_check.Name = "other_check"
        Me.other_check.Size = New System.Drawing.Size(254, 17)
        Me.other_check.TabIndex = 5
        Me.other_check.Text = "Other Emails (seperate with commas, no spaces)"
        Me.other_check.UseVisualStyleBackColor = True
        '
        'OtherEmailAddressesText
        '
        Me.OtherEmailAddressesText.Location = New System.Drawing.Point(10, 170)
        Me.OtherEmailAddressesText.Name = "OtherEmailAddressesText"
        Me.OtherEmailAddressesText.Size = New System.Drawing.Size(254, 20)
        Me.OtherEmailAddressesText.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 304)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Emails will arrive from test_lead@evm.example"
        '
        'SubjectPrefixText
        '
        Me.SubjectPrefixText.Location = New System.Drawing.Point(10, 226)
        Me.SubjectPrefixText.Name = "SubjectPrefixText"
        Me.SubjectPrefixText.Size = New System.Drawing.Size(254, 20)
        Me.SubjectPrefixText.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 204)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Message Subject Line Prefix:"
        '
        'CynoNix_Check
        '
        Me.CynoNix_Check.AutoSize = True
        Me.CynoNix_Check.Location = New System.Drawing.Point(11, 102)
        Me.CynoNix_Check.Name = "CynoNix_Check"
        Me.CynoNix_Check.Size = New System.Drawing.Size(114, 17)
        Me.CynoNix_Check.TabIndex = 4
        Me.CynoNix_Check.Text = "product_engineer@evm.example"
        Me.CynoNix_Check.UseVisualStyleBackColor = True
        '
        'Notifications
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(286, 344)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SubjectPrefixText)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OtherEmailAddressesText)
        Me.Controls.Add(Me.other_check)
        Me.Controls.Add(Me.CynoNix_Check)
        Me.Controls.Add(Me.evvoza_check)
        Me.Controls.Add(Me.dranotra_brisanix_check)
        Me.Controls.Add(Me.gartatia_dorrovo_gmail_check)
        Me.Controls.Add(Me.dorrovo_gartatia_check)
        Me.Controls.Add(Me.SendTestEmail)
        Me.Name = "Notifications"
        Me.Text = "Notifications"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SendTestEmail As System.Windows.Forms.Button
    Friend WithEvents dorrovo_gartatia_check As System.Windows.Forms.CheckBox
    Friend WithEvents gartatia_dorrovo_gmail_check As System.Windows.Forms.CheckBox
    Friend WithEvents dranotra_brisanix_check As System.Windows.Forms.CheckBox
    Friend WithEvents evvoza_check As System.Windows.Forms.CheckBox
    Friend WithEvents other_check As System.Windows.Forms.CheckBox
    Friend WithEvents OtherEmailAddressesText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SubjectPrefixText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CynoNix_Check As System.Windows.Forms.CheckBox
End Class
