<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpotfireFeatures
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.SFLotNumber = New System.Windows.Forms.TextBox
        Me.SFSocket = New System.Windows.Forms.TextBox
        Me.SFLotTraceCode = New System.Windows.Forms.TextBox
        Me.SFSiteNumber = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.SFFullDeviceName = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.SFTesterName = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.SFMotherboardID = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.SFDaughterboardID = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.SFTesterType = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SFTestName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DataValueBox = New System.Windows.Forms.CheckedListBox
        Me.DataTypeBox = New System.Windows.Forms.CheckedListBox
        Me.DataTypeCombo = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataValueText = New System.Windows.Forms.TextBox
        Me.TitleText = New System.Windows.Forms.TextBox
        Me.RemoveRow = New System.Windows.Forms.Button
        Me.AddRow = New System.Windows.Forms.Button
        Me.TitleBox = New System.Windows.Forms.CheckedListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SpotfireText = New System.Windows.Forms.TextBox
        Me.NewSpotfireOutputFile = New System.Windows.Forms.Button
        Me.SpotfireSFD = New System.Windows.Forms.SaveFileDialog
        Me.BrowseToSFFile = New System.Windows.Forms.Button
        Me.SpotfireOFD = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(6, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(653, 359)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SFLotNumber)
        Me.TabPage1.Controls.Add(Me.SFSocket)
        Me.TabPage1.Controls.Add(Me.SFLotTraceCode)
        Me.TabPage1.Controls.Add(Me.SFSiteNumber)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.SFFullDeviceName)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.SFTesterName)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.SFMotherboardID)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.SFDaughterboardID)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.SFTesterType)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.SFTestName)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(645, 333)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Lot Info"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SFLotNumber
        '
        Me.SFLotNumber.Enabled = False
        Me.SFLotNumber.Location = New System.Drawing.Point(172, 193)
        Me.SFLotNumber.Name = "SFLotNumber"
        Me.SFLotNumber.Size = New System.Drawing.Size(224, 20)
        Me.SFLotNumber.TabIndex = 10
        Me.SFLotNumber.Text = "0308167"
        '
        'SFSocket
        '
        Me.SFSocket.Enabled = False
        Me.SFSocket.Location = New System.Drawing.Point(172, 130)
        Me.SFSocket.Name = "SFSocket"
        Me.SFSocket.Size = New System.Drawing.Size(224, 20)
        Me.SFSocket.TabIndex = 7
        Me.SFSocket.Text = "Loranger"
        '
        'SFLotTraceCode
        '
        Me.SFLotTraceCode.Location = New System.Drawing.Point(172, 173)
        Me.SFLotTraceCode.Name = "SFLotTraceCode"
        Me.SFLotTraceCode.Size = New System.Drawing.Size(224, 20)
        Me.SFLotTraceCode.TabIndex = 9
        Me.SFLotTraceCode.Text = "05ZC8F9R1"
        '
        'SFSiteNumber
        '
        Me.SFSiteNumber.Enabled = False
        Me.SFSiteNumber.Location = New System.Drawing.Point(172, 110)
        Me.SFSiteNumber.Name = "SFSiteNumber"
        Me.SFSiteNumber.Size = New System.Drawing.Size(224, 20)
        Me.SFSiteNumber.TabIndex = 6
        Me.SFSiteNumber.Text = "0"
        '
        'Label14
        '
        Me.Label14.Enabled = False
        Me.Label14.Location = New System.Drawing.Point(7, 193)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(165, 20)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Lot Number:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Enabled = False
        Me.Label11.Location = New System.Drawing.Point(7, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(165, 20)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Socket:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SFFullDeviceName
        '
        Me.SFFullDeviceName.Enabled = False
        Me.SFFullDeviceName.Location = New System.Drawing.Point(172, 153)
        Me.SFFullDeviceName.Name = "SFFullDeviceName"
        Me.SFFullDeviceName.Size = New System.Drawing.Size(224, 20)
        Me.SFFullDeviceName.TabIndex = 8
        Me.SFFullDeviceName.Text = "DDC264CZAW"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(7, 173)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(165, 20)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Lot Trace Code:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SFTesterName
        '
        Me.SFTesterName.Enabled = False
        Me.SFTesterName.Location = New System.Drawing.Point(172, 90)
        Me.SFTesterName.Name = "SFTesterName"
        Me.SFTesterName.Size = New System.Drawing.Size(224, 20)
        Me.SFTesterName.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.Enabled = False
        Me.Label10.Location = New System.Drawing.Point(7, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(165, 20)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Site Number:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Enabled = False
        Me.Label12.Location = New System.Drawing.Point(7, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(165, 20)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Full Device Name:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SFMotherboardID
        '
        Me.SFMotherboardID.Enabled = False
        Me.SFMotherboardID.Location = New System.Drawing.Point(172, 50)
        Me.SFMotherboardID.Name = "SFMotherboardID"
        Me.SFMotherboardID.Size = New System.Drawing.Size(224, 20)
        Me.SFMotherboardID.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Enabled = False
        Me.Label9.Location = New System.Drawing.Point(7, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 20)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tester Name:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Enabled = False
        Me.Label7.Location = New System.Drawing.Point(7, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 20)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Motherboard ID:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SFDaughterboardID
        '
        Me.SFDaughterboardID.Enabled = False
        Me.SFDaughterboardID.Location = New System.Drawing.Point(172, 70)
        Me.SFDaughterboardID.Name = "SFDaughterboardID"
        Me.SFDaughterboardID.Size = New System.Drawing.Size(224, 20)
        Me.SFDaughterboardID.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Enabled = False
        Me.Label8.Location = New System.Drawing.Point(7, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Daughterboard/ATE Board ID:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SFTesterType
        '
        Me.SFTesterType.Location = New System.Drawing.Point(172, 30)
        Me.SFTesterType.Name = "SFTesterType"
        Me.SFTesterType.Size = New System.Drawing.Size(224, 20)
        Me.SFTesterType.TabIndex = 2
        Me.SFTesterType.Text = "Bench"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Tester Type:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SFTestName
        '
        Me.SFTestName.Location = New System.Drawing.Point(172, 7)
        Me.SFTestName.Name = "SFTestName"
        Me.SFTestName.Size = New System.Drawing.Size(224, 20)
        Me.SFTestName.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(7, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(165, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Test Name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataValueBox)
        Me.TabPage2.Controls.Add(Me.DataTypeBox)
        Me.TabPage2.Controls.Add(Me.DataTypeCombo)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.DataValueText)
        Me.TabPage2.Controls.Add(Me.TitleText)
        Me.TabPage2.Controls.Add(Me.RemoveRow)
        Me.TabPage2.Controls.Add(Me.AddRow)
        Me.TabPage2.Controls.Add(Me.TitleBox)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(645, 333)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Not Used"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataValueBox
        '
        Me.DataValueBox.FormattingEnabled = True
        Me.DataValueBox.Location = New System.Drawing.Point(257, 49)
        Me.DataValueBox.Name = "DataValueBox"
        Me.DataValueBox.Size = New System.Drawing.Size(307, 274)
        Me.DataValueBox.TabIndex = 16
        '
        'DataTypeBox
        '
        Me.DataTypeBox.FormattingEnabled = True
        Me.DataTypeBox.Location = New System.Drawing.Point(153, 49)
        Me.DataTypeBox.Name = "DataTypeBox"
        Me.DataTypeBox.Size = New System.Drawing.Size(104, 274)
        Me.DataTypeBox.TabIndex = 17
        '
        'DataTypeCombo
        '
        Me.DataTypeCombo.FormattingEnabled = True
        Me.DataTypeCombo.Location = New System.Drawing.Point(153, 28)
        Me.DataTypeCombo.Name = "DataTypeCombo"
        Me.DataTypeCombo.Size = New System.Drawing.Size(104, 21)
        Me.DataTypeCombo.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(257, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(307, 20)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Data Value"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(153, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Data Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 20)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Column Title"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataValueText
        '
        Me.DataValueText.Location = New System.Drawing.Point(257, 29)
        Me.DataValueText.Name = "DataValueText"
        Me.DataValueText.Size = New System.Drawing.Size(307, 20)
        Me.DataValueText.TabIndex = 10
        '
        'TitleText
        '
        Me.TitleText.Location = New System.Drawing.Point(10, 29)
        Me.TitleText.Name = "TitleText"
        Me.TitleText.Size = New System.Drawing.Size(143, 20)
        Me.TitleText.TabIndex = 11
        '
        'RemoveRow
        '
        Me.RemoveRow.Location = New System.Drawing.Point(564, 303)
        Me.RemoveRow.Name = "RemoveRow"
        Me.RemoveRow.Size = New System.Drawing.Size(70, 20)
        Me.RemoveRow.TabIndex = 8
        Me.RemoveRow.Text = "Remove"
        Me.RemoveRow.UseVisualStyleBackColor = True
        '
        'AddRow
        '
        Me.AddRow.Location = New System.Drawing.Point(564, 29)
        Me.AddRow.Name = "AddRow"
        Me.AddRow.Size = New System.Drawing.Size(70, 20)
        Me.AddRow.TabIndex = 9
        Me.AddRow.Text = "Add"
        Me.AddRow.UseVisualStyleBackColor = True
        '
        'TitleBox
        '
        Me.TitleBox.FormattingEnabled = True
        Me.TitleBox.HorizontalScrollbar = True
        Me.TitleBox.Location = New System.Drawing.Point(10, 49)
        Me.TitleBox.Name = "TitleBox"
        Me.TitleBox.Size = New System.Drawing.Size(143, 274)
        Me.TitleBox.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 444)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Spotfire File String:"
        '
        'SpotfireText
        '
        Me.SpotfireText.Location = New System.Drawing.Point(97, 441)
        Me.SpotfireText.Name = "SpotfireText"
        Me.SpotfireText.Size = New System.Drawing.Size(557, 20)
        Me.SpotfireText.TabIndex = 2
        '
        'NewSpotfireOutputFile
        '
        Me.NewSpotfireOutputFile.Location = New System.Drawing.Point(9, 408)
        Me.NewSpotfireOutputFile.Name = "NewSpotfireOutputFile"
        Me.NewSpotfireOutputFile.Size = New System.Drawing.Size(140, 23)
        Me.NewSpotfireOutputFile.TabIndex = 11
        Me.NewSpotfireOutputFile.Text = "New Spotfire File..."
        Me.NewSpotfireOutputFile.UseVisualStyleBackColor = True
        '
        'BrowseToSFFile
        '
        Me.BrowseToSFFile.Location = New System.Drawing.Point(152, 408)
        Me.BrowseToSFFile.Name = "BrowseToSFFile"
        Me.BrowseToSFFile.Size = New System.Drawing.Size(200, 23)
        Me.BrowseToSFFile.TabIndex = 12
        Me.BrowseToSFFile.Text = "Open an Existing Spotfire File..."
        Me.BrowseToSFFile.UseVisualStyleBackColor = True
        '
        'SpotfireOFD
        '
        Me.SpotfireOFD.FileName = "OpenFileDialog1"
        '
        'SpotfireFeatures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 469)
        Me.Controls.Add(Me.BrowseToSFFile)
        Me.Controls.Add(Me.NewSpotfireOutputFile)
        Me.Controls.Add(Me.SpotfireText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "SpotfireFeatures"
        Me.Text = "SpotfireFeatures"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SpotfireText As System.Windows.Forms.TextBox
    Friend WithEvents NewSpotfireOutputFile As System.Windows.Forms.Button
    Friend WithEvents SpotfireSFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataValueBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents DataTypeBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents DataTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataValueText As System.Windows.Forms.TextBox
    Friend WithEvents TitleText As System.Windows.Forms.TextBox
    Friend WithEvents RemoveRow As System.Windows.Forms.Button
    Friend WithEvents AddRow As System.Windows.Forms.Button
    Friend WithEvents TitleBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents SFTestName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SFMotherboardID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SFTesterType As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SFTesterName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SFDaughterboardID As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SFSocket As System.Windows.Forms.TextBox
    Friend WithEvents SFSiteNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SFLotNumber As System.Windows.Forms.TextBox
    Friend WithEvents SFLotTraceCode As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents SFFullDeviceName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BrowseToSFFile As System.Windows.Forms.Button
    Friend WithEvents SpotfireOFD As System.Windows.Forms.OpenFileDialog
End Class
