Partial Class Instruments
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Calvirel01GPIBaddr = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Calvirel01Vtext = New System.Windows.Forms.TextBox
        Me.Calvirel01SetV = New System.Windows.Forms.Button
        Me.Calvirel01Local = New System.Windows.Forms.Button
        Me.Calvirel01Initialize = New System.Windows.Forms.Button
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Calvirel01Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Calvirel02GPIBaddr = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Calvirel02Vtext = New System.Windows.Forms.TextBox
        Me.Calvirel02SetV = New System.Windows.Forms.Button
        Me.Calvirel02Local = New System.Windows.Forms.Button
        Me.Calvirel02Initialize = New System.Windows.Forms.Button
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Calvirel02Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.HP3458A01MeasureText = New System.Windows.Forms.TextBox
        Me.HP3458A01Measure = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.HP3458A01SelectVoltage = New System.Windows.Forms.Button
        Me.HP3458A01SelectCurrent = New System.Windows.Forms.Button
        Me.HP3458A01GPIBaddr = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.HP3458A01Local = New System.Windows.Forms.Button
        Me.HP3458A01Initialize = New System.Windows.Forms.Button
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.HP3458A01Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.HPE3631A01OutputsOff = New System.Windows.Forms.Button
        Me.HPE3631A01OutputsOn = New System.Windows.Forms.Button
        Me.HPE3631A01MeasAll = New System.Windows.Forms.Button
        Me.SetAllPSsettings = New System.Windows.Forms.Button
        Me.GetAllPSsettings = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.HPE3631A01Measn25Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Measn25Vtext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Setn25I = New System.Windows.Forms.Button
        Me.HPE3631A01Setn25Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Setn25V = New System.Windows.Forms.Button
        Me.HPE3631A01Setn25Vtext = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.HPE3631A01Measp25Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Measp25Vtext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Setp25I = New System.Windows.Forms.Button
        Me.HPE3631A01Setp25Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Setp25V = New System.Windows.Forms.Button
        Me.HPE3631A01Setp25Vtext = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.HPE3631A01Measp6Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Measp6Vtext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Setp6I = New System.Windows.Forms.Button
        Me.HPE3631A01Setp6Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A01Setp6V = New System.Windows.Forms.Button
        Me.HPE3631A01Setp6Vtext = New System.Windows.Forms.TextBox
        Me.HPE3631A01GPIBaddr = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.HPE3631A01Local = New System.Windows.Forms.Button
        Me.HPE3631A01Initialize = New System.Windows.Forms.Button
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.HPE3631A01Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.Label6 = New System.Windows.Forms.Label
        Me.GPIBBoardAddressText = New System.Windows.Forms.TextBox
        Me.RefreshGPIBButton = New System.Windows.Forms.Button
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.HP33120AGPIBAddr = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.HP33120ASet = New System.Windows.Forms.Button
        Me.HP33120ALocal = New System.Windows.Forms.Button
        Me.HP33120AInitialize = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.OfstText = New System.Windows.Forms.TextBox
        Me.AmplText = New System.Windows.Forms.TextBox
        Me.FreqText = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.UserRadio = New System.Windows.Forms.RadioButton
        Me.DCRadio = New System.Windows.Forms.RadioButton
        Me.NoiseRadio = New System.Windows.Forms.RadioButton
        Me.RampRadio = New System.Windows.Forms.RadioButton
        Me.TriangleRadio = New System.Windows.Forms.RadioButton
        Me.SquareRadio = New System.Windows.Forms.RadioButton
        Me.SinRadio = New System.Windows.Forms.RadioButton
        Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.HP33120A01Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.HPE3631A02OutputsOff = New System.Windows.Forms.Button
        Me.HPE3631A02OutputsOn = New System.Windows.Forms.Button
        Me.HPE3631A02MeasAll = New System.Windows.Forms.Button
        Me.SetAllPSsettings2 = New System.Windows.Forms.Button
        Me.GetAllPSsettings2 = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.HPE3631A02Measn25Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Measn25Vtext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Setn25I = New System.Windows.Forms.Button
        Me.HPE3631A02Setn25Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Setn25V = New System.Windows.Forms.Button
        Me.HPE3631A02Setn25Vtext = New System.Windows.Forms.TextBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.HPE3631A02Measp25Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Measp25Vtext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Setp25I = New System.Windows.Forms.Button
        Me.HPE3631A02Setp25Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Setp25V = New System.Windows.Forms.Button
        Me.HPE3631A02Setp25Vtext = New System.Windows.Forms.TextBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.HPE3631A02Measp6Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Measp6Vtext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Setp6I = New System.Windows.Forms.Button
        Me.HPE3631A02Setp6Itext = New System.Windows.Forms.TextBox
        Me.HPE3631A02Setp6V = New System.Windows.Forms.Button
        Me.HPE3631A02Setp6Vtext = New System.Windows.Forms.TextBox
        Me.HPE3631A02GPIBaddr = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.HPE3631A02Local = New System.Windows.Forms.Button
        Me.HPE3631A02Initialize = New System.Windows.Forms.Button
        Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.HPE3631A02Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Calvirel01GPIBaddr)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Calvirel01Vtext)
        Me.GroupBox1.Controls.Add(Me.Calvirel01SetV)
        Me.GroupBox1.Controls.Add(Me.Calvirel01Local)
        Me.GroupBox1.Controls.Add(Me.Calvirel01Initialize)
        Me.GroupBox1.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(426, 50)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Calvirel (Data Precision 8200) #01 (used primarily for input)"
        '
        'Calvirel01GPIBaddr
        '
        Me.Calvirel01GPIBaddr.Location = New System.Drawing.Point(45, 16)
        Me.Calvirel01GPIBaddr.Name = "Calvirel01GPIBaddr"
        Me.Calvirel01GPIBaddr.Size = New System.Drawing.Size(61, 20)
        Me.Calvirel01GPIBaddr.TabIndex = 7
        Me.Calvirel01GPIBaddr.Text = "20"
        Me.Calvirel01GPIBaddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "GPIB:"
        '
        'Calvirel01Vtext
        '
        Me.Calvirel01Vtext.Location = New System.Drawing.Point(320, 16)
        Me.Calvirel01Vtext.Name = "Calvirel01Vtext"
        Me.Calvirel01Vtext.Size = New System.Drawing.Size(97, 20)
        Me.Calvirel01Vtext.TabIndex = 4
        Me.Calvirel01Vtext.Text = "0.0"
        Me.Calvirel01Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Calvirel01SetV
        '
        Me.Calvirel01SetV.Location = New System.Drawing.Point(260, 15)
        Me.Calvirel01SetV.Name = "Calvirel01SetV"
        Me.Calvirel01SetV.Size = New System.Drawing.Size(59, 23)
        Me.Calvirel01SetV.TabIndex = 3
        Me.Calvirel01SetV.Text = "Set V"
        Me.Calvirel01SetV.UseVisualStyleBackColor = True
        '
        'Calvirel01Local
        '
        Me.Calvirel01Local.Location = New System.Drawing.Point(173, 15)
        Me.Calvirel01Local.Name = "Calvirel01Local"
        Me.Calvirel01Local.Size = New System.Drawing.Size(59, 23)
        Me.Calvirel01Local.TabIndex = 2
        Me.Calvirel01Local.Text = "Local"
        Me.Calvirel01Local.UseVisualStyleBackColor = True
        '
        'Calvirel01Initialize
        '
        Me.Calvirel01Initialize.Location = New System.Drawing.Point(114, 15)
        Me.Calvirel01Initialize.Name = "Calvirel01Initialize"
        Me.Calvirel01Initialize.Size = New System.Drawing.Size(59, 23)
        Me.Calvirel01Initialize.TabIndex = 1
        Me.Calvirel01Initialize.Text = "Initialize"
        Me.Calvirel01Initialize.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Calvirel01Oval})
        Me.ShapeContainer1.Size = New System.Drawing.Size(420, 31)
        Me.ShapeContainer1.TabIndex = 5
        Me.ShapeContainer1.TabStop = False
        '
        'Calvirel01Oval
        '
        Me.Calvirel01Oval.FillColor = System.Drawing.Color.Red
        Me.Calvirel01Oval.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Calvirel01Oval.Location = New System.Drawing.Point(234, 1)
        Me.Calvirel01Oval.Name = "Calvirel01Oval"
        Me.Calvirel01Oval.Size = New System.Drawing.Size(18, 19)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Calvirel02GPIBaddr)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Calvirel02Vtext)
        Me.GroupBox2.Controls.Add(Me.Calvirel02SetV)
        Me.GroupBox2.Controls.Add(Me.Calvirel02Local)
        Me.GroupBox2.Controls.Add(Me.Calvirel02Initialize)
        Me.GroupBox2.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox2.Location = New System.Drawing.Point(427, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(426, 50)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Calvirel (Data Precision 8200) #02 (used primarily for VREF)"
        '
        'Calvirel02GPIBaddr
        '
        Me.Calvirel02GPIBaddr.Location = New System.Drawing.Point(45, 16)
        Me.Calvirel02GPIBaddr.Name = "Calvirel02GPIBaddr"
        Me.Calvirel02GPIBaddr.Size = New System.Drawing.Size(61, 20)
        Me.Calvirel02GPIBaddr.TabIndex = 7
        Me.Calvirel02GPIBaddr.Text = "16"
        Me.Calvirel02GPIBaddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "GPIB:"
        '
        'Calvirel02Vtext
        '
        Me.Calvirel02Vtext.Location = New System.Drawing.Point(320, 16)
        Me.Calvirel02Vtext.Name = "Calvirel02Vtext"
        Me.Calvirel02Vtext.Size = New System.Drawing.Size(97, 20)
        Me.Calvirel02Vtext.TabIndex = 4
        Me.Calvirel02Vtext.Text = "0.0"
        Me.Calvirel02Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Calvirel02SetV
        '
        Me.Calvirel02SetV.Location = New System.Drawing.Point(260, 15)
        Me.Calvirel02SetV.Name = "Calvirel02SetV"
        Me.Calvirel02SetV.Size = New System.Drawing.Size(59, 23)
        Me.Calvirel02SetV.TabIndex = 3
        Me.Calvirel02SetV.Text = "Set V"
        Me.Calvirel02SetV.UseVisualStyleBackColor = True
        '
        'Calvirel02Local
        '
        Me.Calvirel02Local.Location = New System.Drawing.Point(173, 15)
        Me.Calvirel02Local.Name = "Calvirel02Local"
        Me.Calvirel02Local.Size = New System.Drawing.Size(59, 23)
        Me.Calvirel02Local.TabIndex = 2
        Me.Calvirel02Local.Text = "Local"
        Me.Calvirel02Local.UseVisualStyleBackColor = True
        '
        'Calvirel02Initialize
        '
        Me.Calvirel02Initialize.Location = New System.Drawing.Point(114, 15)
        Me.Calvirel02Initialize.Name = "Calvirel02Initialize"
        Me.Calvirel02Initialize.Size = New System.Drawing.Size(59, 23)
        Me.Calvirel02Initialize.TabIndex = 1
        Me.Calvirel02Initialize.Text = "Initialize"
        Me.Calvirel02Initialize.UseVisualStyleBackColor = True
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Calvirel02Oval})
        Me.ShapeContainer2.Size = New System.Drawing.Size(420, 31)
        Me.ShapeContainer2.TabIndex = 5
        Me.ShapeContainer2.TabStop = False
        '
        'Calvirel02Oval
        '
        Me.Calvirel02Oval.FillColor = System.Drawing.Color.Red
        Me.Calvirel02Oval.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Calvirel02Oval.Location = New System.Drawing.Point(234, 1)
        Me.Calvirel02Oval.Name = "Calvirel02Oval"
        Me.Calvirel02Oval.Size = New System.Drawing.Size(18, 19)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.HP3458A01MeasureText)
        Me.GroupBox3.Controls.Add(Me.HP3458A01Measure)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.HP3458A01SelectVoltage)
        Me.GroupBox3.Controls.Add(Me.HP3458A01SelectCurrent)
        Me.GroupBox3.Controls.Add(Me.HP3458A01GPIBaddr)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.HP3458A01Local)
        Me.GroupBox3.Controls.Add(Me.HP3458A01Initialize)
        Me.GroupBox3.Controls.Add(Me.ShapeContainer3)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 99)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(426, 76)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "HP 3458A Digital Multimeter #01 (used primarily for measuring input)"
        '
        'HP3458A01MeasureText
        '
        Me.HP3458A01MeasureText.Location = New System.Drawing.Point(273, 44)
        Me.HP3458A01MeasureText.Name = "HP3458A01MeasureText"
        Me.HP3458A01MeasureText.Size = New System.Drawing.Size(130, 20)
        Me.HP3458A01MeasureText.TabIndex = 17
        Me.HP3458A01MeasureText.Text = "0.0"
        Me.HP3458A01MeasureText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HP3458A01Measure
        '
        Me.HP3458A01Measure.Location = New System.Drawing.Point(182, 43)
        Me.HP3458A01Measure.Name = "HP3458A01Measure"
        Me.HP3458A01Measure.Size = New System.Drawing.Size(87, 23)
        Me.HP3458A01Measure.TabIndex = 16
        Me.HP3458A01Measure.Text = "Measure"
        Me.HP3458A01Measure.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Select:"
        '
        'HP3458A01SelectVoltage
        '
        Me.HP3458A01SelectVoltage.Location = New System.Drawing.Point(103, 43)
        Me.HP3458A01SelectVoltage.Name = "HP3458A01SelectVoltage"
        Me.HP3458A01SelectVoltage.Size = New System.Drawing.Size(59, 23)
        Me.HP3458A01SelectVoltage.TabIndex = 14
        Me.HP3458A01SelectVoltage.Text = "Voltage"
        Me.HP3458A01SelectVoltage.UseVisualStyleBackColor = True
        '
        'HP3458A01SelectCurrent
        '
        Me.HP3458A01SelectCurrent.Location = New System.Drawing.Point(44, 43)
        Me.HP3458A01SelectCurrent.Name = "HP3458A01SelectCurrent"
        Me.HP3458A01SelectCurrent.Size = New System.Drawing.Size(59, 23)
        Me.HP3458A01SelectCurrent.TabIndex = 13
        Me.HP3458A01SelectCurrent.Text = "Current"
        Me.HP3458A01SelectCurrent.UseVisualStyleBackColor = True
        '
        'HP3458A01GPIBaddr
        '
        Me.HP3458A01GPIBaddr.Location = New System.Drawing.Point(42, 19)
        Me.HP3458A01GPIBaddr.Name = "HP3458A01GPIBaddr"
        Me.HP3458A01GPIBaddr.Size = New System.Drawing.Size(61, 20)
        Me.HP3458A01GPIBaddr.TabIndex = 11
        Me.HP3458A01GPIBaddr.Text = "22"
        Me.HP3458A01GPIBaddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "GPIB:"
        '
        'HP3458A01Local
        '
        Me.HP3458A01Local.Location = New System.Drawing.Point(170, 18)
        Me.HP3458A01Local.Name = "HP3458A01Local"
        Me.HP3458A01Local.Size = New System.Drawing.Size(59, 23)
        Me.HP3458A01Local.TabIndex = 9
        Me.HP3458A01Local.Text = "Local"
        Me.HP3458A01Local.UseVisualStyleBackColor = True
        '
        'HP3458A01Initialize
        '
        Me.HP3458A01Initialize.Location = New System.Drawing.Point(111, 18)
        Me.HP3458A01Initialize.Name = "HP3458A01Initialize"
        Me.HP3458A01Initialize.Size = New System.Drawing.Size(59, 23)
        Me.HP3458A01Initialize.TabIndex = 8
        Me.HP3458A01Initialize.Text = "Initialize"
        Me.HP3458A01Initialize.UseVisualStyleBackColor = True
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.HP3458A01Oval})
        Me.ShapeContainer3.Size = New System.Drawing.Size(420, 57)
        Me.ShapeContainer3.TabIndex = 12
        Me.ShapeContainer3.TabStop = False
        '
        'HP3458A01Oval
        '
        Me.HP3458A01Oval.FillColor = System.Drawing.Color.Red
        Me.HP3458A01Oval.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.HP3458A01Oval.Location = New System.Drawing.Point(229, 3)
        Me.HP3458A01Oval.Name = "HP3458A01Oval"
        Me.HP3458A01Oval.Size = New System.Drawing.Size(18, 19)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.HPE3631A01OutputsOff)
        Me.GroupBox4.Controls.Add(Me.HPE3631A01OutputsOn)
        Me.GroupBox4.Controls.Add(Me.HPE3631A01MeasAll)
        Me.GroupBox4.Controls.Add(Me.SetAllPSsettings)
        Me.GroupBox4.Controls.Add(Me.GetAllPSsettings)
        Me.GroupBox4.Controls.Add(Me.GroupBox7)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.HPE3631A01GPIBaddr)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.HPE3631A01Local)
        Me.GroupBox4.Controls.Add(Me.HPE3631A01Initialize)
        Me.GroupBox4.Controls.Add(Me.ShapeContainer4)
        Me.GroupBox4.Location = New System.Drawing.Point(1, 177)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(426, 202)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "HP E3631A Triple Power Supply #01"
        '
        'HPE3631A01OutputsOff
        '
        Me.HPE3631A01OutputsOff.Location = New System.Drawing.Point(268, 36)
        Me.HPE3631A01OutputsOff.Name = "HPE3631A01OutputsOff"
        Me.HPE3631A01OutputsOff.Size = New System.Drawing.Size(89, 21)
        Me.HPE3631A01OutputsOff.TabIndex = 28
        Me.HPE3631A01OutputsOff.Text = "Outputs Off"
        Me.HPE3631A01OutputsOff.UseVisualStyleBackColor = True
        '
        'HPE3631A01OutputsOn
        '
        Me.HPE3631A01OutputsOn.Location = New System.Drawing.Point(268, 12)
        Me.HPE3631A01OutputsOn.Name = "HPE3631A01OutputsOn"
        Me.HPE3631A01OutputsOn.Size = New System.Drawing.Size(88, 22)
        Me.HPE3631A01OutputsOn.TabIndex = 27
        Me.HPE3631A01OutputsOn.Text = "Outputs On"
        Me.HPE3631A01OutputsOn.UseVisualStyleBackColor = True
        '
        'HPE3631A01MeasAll
        '
        Me.HPE3631A01MeasAll.Location = New System.Drawing.Point(173, 41)
        Me.HPE3631A01MeasAll.Name = "HPE3631A01MeasAll"
        Me.HPE3631A01MeasAll.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01MeasAll.TabIndex = 20
        Me.HPE3631A01MeasAll.Text = "Meas All"
        Me.HPE3631A01MeasAll.UseVisualStyleBackColor = True
        '
        'SetAllPSsettings
        '
        Me.SetAllPSsettings.Location = New System.Drawing.Point(113, 41)
        Me.SetAllPSsettings.Name = "SetAllPSsettings"
        Me.SetAllPSsettings.Size = New System.Drawing.Size(59, 23)
        Me.SetAllPSsettings.TabIndex = 26
        Me.SetAllPSsettings.Text = "Set All"
        Me.SetAllPSsettings.UseVisualStyleBackColor = True
        '
        'GetAllPSsettings
        '
        Me.GetAllPSsettings.Location = New System.Drawing.Point(53, 41)
        Me.GetAllPSsettings.Name = "GetAllPSsettings"
        Me.GetAllPSsettings.Size = New System.Drawing.Size(59, 23)
        Me.GetAllPSsettings.TabIndex = 25
        Me.GetAllPSsettings.Text = "Get All"
        Me.GetAllPSsettings.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.HPE3631A01Measn25Itext)
        Me.GroupBox7.Controls.Add(Me.HPE3631A01Measn25Vtext)
        Me.GroupBox7.Controls.Add(Me.HPE3631A01Setn25I)
        Me.GroupBox7.Controls.Add(Me.HPE3631A01Setn25Itext)
        Me.GroupBox7.Controls.Add(Me.HPE3631A01Setn25V)
        Me.GroupBox7.Controls.Add(Me.HPE3631A01Setn25Vtext)
        Me.GroupBox7.Location = New System.Drawing.Point(275, 70)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(134, 123)
        Me.GroupBox7.TabIndex = 24
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "-25V supply (not used)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(22, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Voltage"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Current"
        '
        'HPE3631A01Measn25Itext
        '
        Me.HPE3631A01Measn25Itext.Location = New System.Drawing.Point(69, 92)
        Me.HPE3631A01Measn25Itext.Name = "HPE3631A01Measn25Itext"
        Me.HPE3631A01Measn25Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Measn25Itext.TabIndex = 23
        Me.HPE3631A01Measn25Itext.Text = "0.0"
        Me.HPE3631A01Measn25Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A01Measn25Vtext
        '
        Me.HPE3631A01Measn25Vtext.Location = New System.Drawing.Point(69, 68)
        Me.HPE3631A01Measn25Vtext.Name = "HPE3631A01Measn25Vtext"
        Me.HPE3631A01Measn25Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Measn25Vtext.TabIndex = 21
        Me.HPE3631A01Measn25Vtext.Text = "0.0"
        Me.HPE3631A01Measn25Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A01Setn25I
        '
        Me.HPE3631A01Setn25I.Location = New System.Drawing.Point(8, 42)
        Me.HPE3631A01Setn25I.Name = "HPE3631A01Setn25I"
        Me.HPE3631A01Setn25I.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01Setn25I.TabIndex = 18
        Me.HPE3631A01Setn25I.Text = "Set Ilim"
        Me.HPE3631A01Setn25I.UseVisualStyleBackColor = True
        '
        'HPE3631A01Setn25Itext
        '
        Me.HPE3631A01Setn25Itext.Location = New System.Drawing.Point(69, 43)
        Me.HPE3631A01Setn25Itext.Name = "HPE3631A01Setn25Itext"
        Me.HPE3631A01Setn25Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Setn25Itext.TabIndex = 19
        Me.HPE3631A01Setn25Itext.Text = "0.0"
        Me.HPE3631A01Setn25Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HPE3631A01Setn25V
        '
        Me.HPE3631A01Setn25V.Location = New System.Drawing.Point(8, 18)
        Me.HPE3631A01Setn25V.Name = "HPE3631A01Setn25V"
        Me.HPE3631A01Setn25V.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01Setn25V.TabIndex = 16
        Me.HPE3631A01Setn25V.Text = "Set V"
        Me.HPE3631A01Setn25V.UseVisualStyleBackColor = True
        '
        'HPE3631A01Setn25Vtext
        '
        Me.HPE3631A01Setn25Vtext.Location = New System.Drawing.Point(69, 19)
        Me.HPE3631A01Setn25Vtext.Name = "HPE3631A01Setn25Vtext"
        Me.HPE3631A01Setn25Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Setn25Vtext.TabIndex = 17
        Me.HPE3631A01Setn25Vtext.Text = "0.0"
        Me.HPE3631A01Setn25Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.HPE3631A01Measp25Itext)
        Me.GroupBox6.Controls.Add(Me.HPE3631A01Measp25Vtext)
        Me.GroupBox6.Controls.Add(Me.HPE3631A01Setp25I)
        Me.GroupBox6.Controls.Add(Me.HPE3631A01Setp25Itext)
        Me.GroupBox6.Controls.Add(Me.HPE3631A01Setp25V)
        Me.GroupBox6.Controls.Add(Me.HPE3631A01Setp25Vtext)
        Me.GroupBox6.Location = New System.Drawing.Point(140, 70)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(134, 123)
        Me.GroupBox6.TabIndex = 22
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "+25V supply (digital)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Voltage"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(21, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Current"
        '
        'HPE3631A01Measp25Itext
        '
        Me.HPE3631A01Measp25Itext.Location = New System.Drawing.Point(69, 92)
        Me.HPE3631A01Measp25Itext.Name = "HPE3631A01Measp25Itext"
        Me.HPE3631A01Measp25Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Measp25Itext.TabIndex = 23
        Me.HPE3631A01Measp25Itext.Text = "0.0"
        Me.HPE3631A01Measp25Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A01Measp25Vtext
        '
        Me.HPE3631A01Measp25Vtext.Location = New System.Drawing.Point(69, 68)
        Me.HPE3631A01Measp25Vtext.Name = "HPE3631A01Measp25Vtext"
        Me.HPE3631A01Measp25Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Measp25Vtext.TabIndex = 21
        Me.HPE3631A01Measp25Vtext.Text = "0.0"
        Me.HPE3631A01Measp25Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A01Setp25I
        '
        Me.HPE3631A01Setp25I.Location = New System.Drawing.Point(8, 42)
        Me.HPE3631A01Setp25I.Name = "HPE3631A01Setp25I"
        Me.HPE3631A01Setp25I.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01Setp25I.TabIndex = 18
        Me.HPE3631A01Setp25I.Text = "Set Ilim"
        Me.HPE3631A01Setp25I.UseVisualStyleBackColor = True
        '
        'HPE3631A01Setp25Itext
        '
        Me.HPE3631A01Setp25Itext.Location = New System.Drawing.Point(69, 43)
        Me.HPE3631A01Setp25Itext.Name = "HPE3631A01Setp25Itext"
        Me.HPE3631A01Setp25Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Setp25Itext.TabIndex = 19
        Me.HPE3631A01Setp25Itext.Text = "0.0"
        Me.HPE3631A01Setp25Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HPE3631A01Setp25V
        '
        Me.HPE3631A01Setp25V.Location = New System.Drawing.Point(8, 18)
        Me.HPE3631A01Setp25V.Name = "HPE3631A01Setp25V"
        Me.HPE3631A01Setp25V.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01Setp25V.TabIndex = 16
        Me.HPE3631A01Setp25V.Text = "Set V"
        Me.HPE3631A01Setp25V.UseVisualStyleBackColor = True
        '
        'HPE3631A01Setp25Vtext
        '
        Me.HPE3631A01Setp25Vtext.Location = New System.Drawing.Point(69, 19)
        Me.HPE3631A01Setp25Vtext.Name = "HPE3631A01Setp25Vtext"
        Me.HPE3631A01Setp25Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Setp25Vtext.TabIndex = 17
        Me.HPE3631A01Setp25Vtext.Text = "0.0"
        Me.HPE3631A01Setp25Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.HPE3631A01Measp6Itext)
        Me.GroupBox5.Controls.Add(Me.HPE3631A01Measp6Vtext)
        Me.GroupBox5.Controls.Add(Me.HPE3631A01Setp6I)
        Me.GroupBox5.Controls.Add(Me.HPE3631A01Setp6Itext)
        Me.GroupBox5.Controls.Add(Me.HPE3631A01Setp6V)
        Me.GroupBox5.Controls.Add(Me.HPE3631A01Setp6Vtext)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 70)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(134, 123)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "+6V supply (analog)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Voltage"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Current"
        '
        'HPE3631A01Measp6Itext
        '
        Me.HPE3631A01Measp6Itext.Location = New System.Drawing.Point(69, 92)
        Me.HPE3631A01Measp6Itext.Name = "HPE3631A01Measp6Itext"
        Me.HPE3631A01Measp6Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Measp6Itext.TabIndex = 23
        Me.HPE3631A01Measp6Itext.Text = "0.0"
        Me.HPE3631A01Measp6Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A01Measp6Vtext
        '
        Me.HPE3631A01Measp6Vtext.Location = New System.Drawing.Point(69, 68)
        Me.HPE3631A01Measp6Vtext.Name = "HPE3631A01Measp6Vtext"
        Me.HPE3631A01Measp6Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Measp6Vtext.TabIndex = 21
        Me.HPE3631A01Measp6Vtext.Text = "0.0"
        Me.HPE3631A01Measp6Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A01Setp6I
        '
        Me.HPE3631A01Setp6I.Location = New System.Drawing.Point(8, 42)
        Me.HPE3631A01Setp6I.Name = "HPE3631A01Setp6I"
        Me.HPE3631A01Setp6I.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01Setp6I.TabIndex = 18
        Me.HPE3631A01Setp6I.Text = "Set Ilim"
        Me.HPE3631A01Setp6I.UseVisualStyleBackColor = True
        '
        'HPE3631A01Setp6Itext
        '
        Me.HPE3631A01Setp6Itext.Location = New System.Drawing.Point(69, 43)
        Me.HPE3631A01Setp6Itext.Name = "HPE3631A01Setp6Itext"
        Me.HPE3631A01Setp6Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Setp6Itext.TabIndex = 19
        Me.HPE3631A01Setp6Itext.Text = "0.0"
        Me.HPE3631A01Setp6Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HPE3631A01Setp6V
        '
        Me.HPE3631A01Setp6V.Location = New System.Drawing.Point(8, 18)
        Me.HPE3631A01Setp6V.Name = "HPE3631A01Setp6V"
        Me.HPE3631A01Setp6V.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01Setp6V.TabIndex = 16
        Me.HPE3631A01Setp6V.Text = "Set V"
        Me.HPE3631A01Setp6V.UseVisualStyleBackColor = True
        '
        'HPE3631A01Setp6Vtext
        '
        Me.HPE3631A01Setp6Vtext.Location = New System.Drawing.Point(69, 19)
        Me.HPE3631A01Setp6Vtext.Name = "HPE3631A01Setp6Vtext"
        Me.HPE3631A01Setp6Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01Setp6Vtext.TabIndex = 17
        Me.HPE3631A01Setp6Vtext.Text = "0.0"
        Me.HPE3631A01Setp6Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HPE3631A01GPIBaddr
        '
        Me.HPE3631A01GPIBaddr.Location = New System.Drawing.Point(44, 16)
        Me.HPE3631A01GPIBaddr.Name = "HPE3631A01GPIBaddr"
        Me.HPE3631A01GPIBaddr.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A01GPIBaddr.TabIndex = 15
        Me.HPE3631A01GPIBaddr.Text = "1"
        Me.HPE3631A01GPIBaddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "GPIB:"
        '
        'HPE3631A01Local
        '
        Me.HPE3631A01Local.Location = New System.Drawing.Point(172, 15)
        Me.HPE3631A01Local.Name = "HPE3631A01Local"
        Me.HPE3631A01Local.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01Local.TabIndex = 13
        Me.HPE3631A01Local.Text = "Local"
        Me.HPE3631A01Local.UseVisualStyleBackColor = True
        '
        'HPE3631A01Initialize
        '
        Me.HPE3631A01Initialize.Location = New System.Drawing.Point(113, 15)
        Me.HPE3631A01Initialize.Name = "HPE3631A01Initialize"
        Me.HPE3631A01Initialize.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A01Initialize.TabIndex = 12
        Me.HPE3631A01Initialize.Text = "Initialize"
        Me.HPE3631A01Initialize.UseVisualStyleBackColor = True
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.HPE3631A01Oval})
        Me.ShapeContainer4.Size = New System.Drawing.Size(420, 183)
        Me.ShapeContainer4.TabIndex = 21
        Me.ShapeContainer4.TabStop = False
        '
        'HPE3631A01Oval
        '
        Me.HPE3631A01Oval.FillColor = System.Drawing.Color.Red
        Me.HPE3631A01Oval.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.HPE3631A01Oval.Location = New System.Drawing.Point(230, 0)
        Me.HPE3631A01Oval.Name = "HPE3631A01Oval"
        Me.HPE3631A01Oval.Size = New System.Drawing.Size(18, 19)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "GPIB Board Address:"
        '
        'GPIBBoardAddressText
        '
        Me.GPIBBoardAddressText.Location = New System.Drawing.Point(120, 12)
        Me.GPIBBoardAddressText.Name = "GPIBBoardAddressText"
        Me.GPIBBoardAddressText.Size = New System.Drawing.Size(37, 20)
        Me.GPIBBoardAddressText.TabIndex = 5
        Me.GPIBBoardAddressText.Text = "0"
        Me.GPIBBoardAddressText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RefreshGPIBButton
        '
        Me.RefreshGPIBButton.Location = New System.Drawing.Point(204, 14)
        Me.RefreshGPIBButton.Name = "RefreshGPIBButton"
        Me.RefreshGPIBButton.Size = New System.Drawing.Size(75, 23)
        Me.RefreshGPIBButton.TabIndex = 6
        Me.RefreshGPIBButton.Text = "Refresh"
        Me.RefreshGPIBButton.UseVisualStyleBackColor = True
        '
        'Timer
        '
        Me.Timer.Interval = 250
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.HP33120AGPIBAddr)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.HP33120ASet)
        Me.GroupBox8.Controls.Add(Me.HP33120ALocal)
        Me.GroupBox8.Controls.Add(Me.HP33120AInitialize)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.OfstText)
        Me.GroupBox8.Controls.Add(Me.AmplText)
        Me.GroupBox8.Controls.Add(Me.FreqText)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label14)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.Controls.Add(Me.ShapeContainer5)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 382)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(426, 146)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "HP33120A 15MHz Function Generator #1"
        '
        'HP33120AGPIBAddr
        '
        Me.HP33120AGPIBAddr.Location = New System.Drawing.Point(52, 22)
        Me.HP33120AGPIBAddr.Name = "HP33120AGPIBAddr"
        Me.HP33120AGPIBAddr.Size = New System.Drawing.Size(51, 20)
        Me.HP33120AGPIBAddr.TabIndex = 2
        Me.HP33120AGPIBAddr.Text = "10"
        Me.HP33120AGPIBAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(17, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "GPIB:"
        '
        'HP33120ASet
        '
        Me.HP33120ASet.Location = New System.Drawing.Point(362, 110)
        Me.HP33120ASet.Name = "HP33120ASet"
        Me.HP33120ASet.Size = New System.Drawing.Size(50, 23)
        Me.HP33120ASet.TabIndex = 7
        Me.HP33120ASet.Text = "Set"
        Me.HP33120ASet.UseVisualStyleBackColor = True
        '
        'HP33120ALocal
        '
        Me.HP33120ALocal.Location = New System.Drawing.Point(362, 38)
        Me.HP33120ALocal.Name = "HP33120ALocal"
        Me.HP33120ALocal.Size = New System.Drawing.Size(50, 23)
        Me.HP33120ALocal.TabIndex = 6
        Me.HP33120ALocal.Text = "Local"
        Me.HP33120ALocal.UseVisualStyleBackColor = True
        '
        'HP33120AInitialize
        '
        Me.HP33120AInitialize.Location = New System.Drawing.Point(362, 14)
        Me.HP33120AInitialize.Name = "HP33120AInitialize"
        Me.HP33120AInitialize.Size = New System.Drawing.Size(50, 23)
        Me.HP33120AInitialize.TabIndex = 5
        Me.HP33120AInitialize.Text = "Init"
        Me.HP33120AInitialize.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(331, 112)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "V"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(331, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "V"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(331, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Hz"
        '
        'OfstText
        '
        Me.OfstText.Location = New System.Drawing.Point(225, 108)
        Me.OfstText.Name = "OfstText"
        Me.OfstText.Size = New System.Drawing.Size(100, 20)
        Me.OfstText.TabIndex = 2
        Me.OfstText.Text = "0"
        Me.OfstText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AmplText
        '
        Me.AmplText.Location = New System.Drawing.Point(225, 87)
        Me.AmplText.Name = "AmplText"
        Me.AmplText.Size = New System.Drawing.Size(100, 20)
        Me.AmplText.TabIndex = 2
        Me.AmplText.Text = "0.5"
        Me.AmplText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FreqText
        '
        Me.FreqText.Location = New System.Drawing.Point(225, 66)
        Me.FreqText.Name = "FreqText"
        Me.FreqText.Size = New System.Drawing.Size(100, 20)
        Me.FreqText.TabIndex = 2
        Me.FreqText.Text = "1000"
        Me.FreqText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(181, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Offset:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(163, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Amplitude:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(159, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Frequency:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.UserRadio)
        Me.GroupBox9.Controls.Add(Me.DCRadio)
        Me.GroupBox9.Controls.Add(Me.NoiseRadio)
        Me.GroupBox9.Controls.Add(Me.RampRadio)
        Me.GroupBox9.Controls.Add(Me.TriangleRadio)
        Me.GroupBox9.Controls.Add(Me.SquareRadio)
        Me.GroupBox9.Controls.Add(Me.SinRadio)
        Me.GroupBox9.Location = New System.Drawing.Point(13, 53)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(141, 83)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Waveform"
        '
        'UserRadio
        '
        Me.UserRadio.AutoSize = True
        Me.UserRadio.Enabled = False
        Me.UserRadio.Location = New System.Drawing.Point(78, 62)
        Me.UserRadio.Name = "UserRadio"
        Me.UserRadio.Size = New System.Drawing.Size(47, 17)
        Me.UserRadio.TabIndex = 6
        Me.UserRadio.Text = "User"
        Me.UserRadio.UseVisualStyleBackColor = True
        '
        'DCRadio
        '
        Me.DCRadio.AutoSize = True
        Me.DCRadio.Enabled = False
        Me.DCRadio.Location = New System.Drawing.Point(78, 46)
        Me.DCRadio.Name = "DCRadio"
        Me.DCRadio.Size = New System.Drawing.Size(40, 17)
        Me.DCRadio.TabIndex = 5
        Me.DCRadio.Text = "DC"
        Me.DCRadio.UseVisualStyleBackColor = True
        '
        'NoiseRadio
        '
        Me.NoiseRadio.AutoSize = True
        Me.NoiseRadio.Enabled = False
        Me.NoiseRadio.Location = New System.Drawing.Point(78, 29)
        Me.NoiseRadio.Name = "NoiseRadio"
        Me.NoiseRadio.Size = New System.Drawing.Size(52, 17)
        Me.NoiseRadio.TabIndex = 4
        Me.NoiseRadio.Text = "Noise"
        Me.NoiseRadio.UseVisualStyleBackColor = True
        '
        'RampRadio
        '
        Me.RampRadio.AutoSize = True
        Me.RampRadio.Enabled = False
        Me.RampRadio.Location = New System.Drawing.Point(78, 12)
        Me.RampRadio.Name = "RampRadio"
        Me.RampRadio.Size = New System.Drawing.Size(53, 17)
        Me.RampRadio.TabIndex = 3
        Me.RampRadio.Text = "Ramp"
        Me.RampRadio.UseVisualStyleBackColor = True
        '
        'TriangleRadio
        '
        Me.TriangleRadio.AutoSize = True
        Me.TriangleRadio.Enabled = False
        Me.TriangleRadio.Location = New System.Drawing.Point(6, 46)
        Me.TriangleRadio.Name = "TriangleRadio"
        Me.TriangleRadio.Size = New System.Drawing.Size(63, 17)
        Me.TriangleRadio.TabIndex = 2
        Me.TriangleRadio.Text = "Triangle"
        Me.TriangleRadio.UseVisualStyleBackColor = True
        '
        'SquareRadio
        '
        Me.SquareRadio.AutoSize = True
        Me.SquareRadio.Location = New System.Drawing.Point(6, 29)
        Me.SquareRadio.Name = "SquareRadio"
        Me.SquareRadio.Size = New System.Drawing.Size(59, 17)
        Me.SquareRadio.TabIndex = 1
        Me.SquareRadio.Text = "Square"
        Me.SquareRadio.UseVisualStyleBackColor = True
        '
        'SinRadio
        '
        Me.SinRadio.AutoSize = True
        Me.SinRadio.Checked = True
        Me.SinRadio.Location = New System.Drawing.Point(6, 12)
        Me.SinRadio.Name = "SinRadio"
        Me.SinRadio.Size = New System.Drawing.Size(40, 17)
        Me.SinRadio.TabIndex = 0
        Me.SinRadio.TabStop = True
        Me.SinRadio.Text = "Sin"
        Me.SinRadio.UseVisualStyleBackColor = True
        '
        'ShapeContainer5
        '
        Me.ShapeContainer5.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer5.Name = "ShapeContainer5"
        Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.HP33120A01Oval})
        Me.ShapeContainer5.Size = New System.Drawing.Size(420, 127)
        Me.ShapeContainer5.TabIndex = 8
        Me.ShapeContainer5.TabStop = False
        '
        'HP33120A01Oval
        '
        Me.HP33120A01Oval.FillColor = System.Drawing.Color.Red
        Me.HP33120A01Oval.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.HP33120A01Oval.Location = New System.Drawing.Point(374, 61)
        Me.HP33120A01Oval.Name = "HP33120A01Oval"
        Me.HP33120A01Oval.Size = New System.Drawing.Size(18, 19)
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.HPE3631A02OutputsOff)
        Me.GroupBox10.Controls.Add(Me.HPE3631A02OutputsOn)
        Me.GroupBox10.Controls.Add(Me.HPE3631A02MeasAll)
        Me.GroupBox10.Controls.Add(Me.SetAllPSsettings2)
        Me.GroupBox10.Controls.Add(Me.GetAllPSsettings2)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Controls.Add(Me.GroupBox13)
        Me.GroupBox10.Controls.Add(Me.HPE3631A02GPIBaddr)
        Me.GroupBox10.Controls.Add(Me.Label26)
        Me.GroupBox10.Controls.Add(Me.HPE3631A02Local)
        Me.GroupBox10.Controls.Add(Me.HPE3631A02Initialize)
        Me.GroupBox10.Controls.Add(Me.ShapeContainer6)
        Me.GroupBox10.Location = New System.Drawing.Point(427, 179)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(426, 202)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "HP E3631A Triple Power Supply #02"
        '
        'HPE3631A02OutputsOff
        '
        Me.HPE3631A02OutputsOff.Location = New System.Drawing.Point(268, 36)
        Me.HPE3631A02OutputsOff.Name = "HPE3631A02OutputsOff"
        Me.HPE3631A02OutputsOff.Size = New System.Drawing.Size(89, 21)
        Me.HPE3631A02OutputsOff.TabIndex = 28
        Me.HPE3631A02OutputsOff.Text = "Outputs Off"
        Me.HPE3631A02OutputsOff.UseVisualStyleBackColor = True
        '
        'HPE3631A02OutputsOn
        '
        Me.HPE3631A02OutputsOn.Location = New System.Drawing.Point(268, 12)
        Me.HPE3631A02OutputsOn.Name = "HPE3631A02OutputsOn"
        Me.HPE3631A02OutputsOn.Size = New System.Drawing.Size(88, 22)
        Me.HPE3631A02OutputsOn.TabIndex = 27
        Me.HPE3631A02OutputsOn.Text = "Outputs On"
        Me.HPE3631A02OutputsOn.UseVisualStyleBackColor = True
        '
        'HPE3631A02MeasAll
        '
        Me.HPE3631A02MeasAll.Location = New System.Drawing.Point(173, 41)
        Me.HPE3631A02MeasAll.Name = "HPE3631A02MeasAll"
        Me.HPE3631A02MeasAll.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02MeasAll.TabIndex = 20
        Me.HPE3631A02MeasAll.Text = "Meas All"
        Me.HPE3631A02MeasAll.UseVisualStyleBackColor = True
        '
        'SetAllPSsettings2
        '
        Me.SetAllPSsettings2.Location = New System.Drawing.Point(113, 41)
        Me.SetAllPSsettings2.Name = "SetAllPSsettings2"
        Me.SetAllPSsettings2.Size = New System.Drawing.Size(59, 23)
        Me.SetAllPSsettings2.TabIndex = 26
        Me.SetAllPSsettings2.Text = "Set All"
        Me.SetAllPSsettings2.UseVisualStyleBackColor = True
        '
        'GetAllPSsettings2
        '
        Me.GetAllPSsettings2.Location = New System.Drawing.Point(53, 41)
        Me.GetAllPSsettings2.Name = "GetAllPSsettings2"
        Me.GetAllPSsettings2.Size = New System.Drawing.Size(59, 23)
        Me.GetAllPSsettings2.TabIndex = 25
        Me.GetAllPSsettings2.Text = "Get All"
        Me.GetAllPSsettings2.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label20)
        Me.GroupBox11.Controls.Add(Me.Label21)
        Me.GroupBox11.Controls.Add(Me.HPE3631A02Measn25Itext)
        Me.GroupBox11.Controls.Add(Me.HPE3631A02Measn25Vtext)
        Me.GroupBox11.Controls.Add(Me.HPE3631A02Setn25I)
        Me.GroupBox11.Controls.Add(Me.HPE3631A02Setn25Itext)
        Me.GroupBox11.Controls.Add(Me.HPE3631A02Setn25V)
        Me.GroupBox11.Controls.Add(Me.HPE3631A02Setn25Vtext)
        Me.GroupBox11.Location = New System.Drawing.Point(275, 70)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(134, 123)
        Me.GroupBox11.TabIndex = 24
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "-25V supply (not used)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(22, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Voltage"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(22, 95)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "Current"
        '
        'HPE3631A02Measn25Itext
        '
        Me.HPE3631A02Measn25Itext.Location = New System.Drawing.Point(69, 92)
        Me.HPE3631A02Measn25Itext.Name = "HPE3631A02Measn25Itext"
        Me.HPE3631A02Measn25Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Measn25Itext.TabIndex = 23
        Me.HPE3631A02Measn25Itext.Text = "0.0"
        Me.HPE3631A02Measn25Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A02Measn25Vtext
        '
        Me.HPE3631A02Measn25Vtext.Location = New System.Drawing.Point(69, 68)
        Me.HPE3631A02Measn25Vtext.Name = "HPE3631A02Measn25Vtext"
        Me.HPE3631A02Measn25Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Measn25Vtext.TabIndex = 21
        Me.HPE3631A02Measn25Vtext.Text = "0.0"
        Me.HPE3631A02Measn25Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A02Setn25I
        '
        Me.HPE3631A02Setn25I.Location = New System.Drawing.Point(8, 42)
        Me.HPE3631A02Setn25I.Name = "HPE3631A02Setn25I"
        Me.HPE3631A02Setn25I.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02Setn25I.TabIndex = 18
        Me.HPE3631A02Setn25I.Text = "Set Ilim"
        Me.HPE3631A02Setn25I.UseVisualStyleBackColor = True
        '
        'HPE3631A02Setn25Itext
        '
        Me.HPE3631A02Setn25Itext.Location = New System.Drawing.Point(69, 43)
        Me.HPE3631A02Setn25Itext.Name = "HPE3631A02Setn25Itext"
        Me.HPE3631A02Setn25Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Setn25Itext.TabIndex = 19
        Me.HPE3631A02Setn25Itext.Text = "0.0"
        Me.HPE3631A02Setn25Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HPE3631A02Setn25V
        '
        Me.HPE3631A02Setn25V.Location = New System.Drawing.Point(8, 18)
        Me.HPE3631A02Setn25V.Name = "HPE3631A02Setn25V"
        Me.HPE3631A02Setn25V.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02Setn25V.TabIndex = 16
        Me.HPE3631A02Setn25V.Text = "Set V"
        Me.HPE3631A02Setn25V.UseVisualStyleBackColor = True
        '
        'HPE3631A02Setn25Vtext
        '
        Me.HPE3631A02Setn25Vtext.Location = New System.Drawing.Point(69, 19)
        Me.HPE3631A02Setn25Vtext.Name = "HPE3631A02Setn25Vtext"
        Me.HPE3631A02Setn25Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Setn25Vtext.TabIndex = 17
        Me.HPE3631A02Setn25Vtext.Text = "0.0"
        Me.HPE3631A02Setn25Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me.HPE3631A02Measp25Itext)
        Me.GroupBox12.Controls.Add(Me.HPE3631A02Measp25Vtext)
        Me.GroupBox12.Controls.Add(Me.HPE3631A02Setp25I)
        Me.GroupBox12.Controls.Add(Me.HPE3631A02Setp25Itext)
        Me.GroupBox12.Controls.Add(Me.HPE3631A02Setp25V)
        Me.GroupBox12.Controls.Add(Me.HPE3631A02Setp25Vtext)
        Me.GroupBox12.Location = New System.Drawing.Point(140, 70)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(134, 123)
        Me.GroupBox12.TabIndex = 22
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "+25V supply (digital)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(21, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Voltage"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(21, 95)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Current"
        '
        'HPE3631A02Measp25Itext
        '
        Me.HPE3631A02Measp25Itext.Location = New System.Drawing.Point(69, 92)
        Me.HPE3631A02Measp25Itext.Name = "HPE3631A02Measp25Itext"
        Me.HPE3631A02Measp25Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Measp25Itext.TabIndex = 23
        Me.HPE3631A02Measp25Itext.Text = "0.0"
        Me.HPE3631A02Measp25Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A02Measp25Vtext
        '
        Me.HPE3631A02Measp25Vtext.Location = New System.Drawing.Point(69, 68)
        Me.HPE3631A02Measp25Vtext.Name = "HPE3631A02Measp25Vtext"
        Me.HPE3631A02Measp25Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Measp25Vtext.TabIndex = 21
        Me.HPE3631A02Measp25Vtext.Text = "0.0"
        Me.HPE3631A02Measp25Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A02Setp25I
        '
        Me.HPE3631A02Setp25I.Location = New System.Drawing.Point(8, 42)
        Me.HPE3631A02Setp25I.Name = "HPE3631A02Setp25I"
        Me.HPE3631A02Setp25I.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02Setp25I.TabIndex = 18
        Me.HPE3631A02Setp25I.Text = "Set Ilim"
        Me.HPE3631A02Setp25I.UseVisualStyleBackColor = True
        '
        'HPE3631A02Setp25Itext
        '
        Me.HPE3631A02Setp25Itext.Location = New System.Drawing.Point(69, 43)
        Me.HPE3631A02Setp25Itext.Name = "HPE3631A02Setp25Itext"
        Me.HPE3631A02Setp25Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Setp25Itext.TabIndex = 19
        Me.HPE3631A02Setp25Itext.Text = "0.0"
        Me.HPE3631A02Setp25Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HPE3631A02Setp25V
        '
        Me.HPE3631A02Setp25V.Location = New System.Drawing.Point(8, 18)
        Me.HPE3631A02Setp25V.Name = "HPE3631A02Setp25V"
        Me.HPE3631A02Setp25V.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02Setp25V.TabIndex = 16
        Me.HPE3631A02Setp25V.Text = "Set V"
        Me.HPE3631A02Setp25V.UseVisualStyleBackColor = True
        '
        'HPE3631A02Setp25Vtext
        '
        Me.HPE3631A02Setp25Vtext.Location = New System.Drawing.Point(69, 19)
        Me.HPE3631A02Setp25Vtext.Name = "HPE3631A02Setp25Vtext"
        Me.HPE3631A02Setp25Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Setp25Vtext.TabIndex = 17
        Me.HPE3631A02Setp25Vtext.Text = "0.0"
        Me.HPE3631A02Setp25Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label24)
        Me.GroupBox13.Controls.Add(Me.Label25)
        Me.GroupBox13.Controls.Add(Me.HPE3631A02Measp6Itext)
        Me.GroupBox13.Controls.Add(Me.HPE3631A02Measp6Vtext)
        Me.GroupBox13.Controls.Add(Me.HPE3631A02Setp6I)
        Me.GroupBox13.Controls.Add(Me.HPE3631A02Setp6Itext)
        Me.GroupBox13.Controls.Add(Me.HPE3631A02Setp6V)
        Me.GroupBox13.Controls.Add(Me.HPE3631A02Setp6Vtext)
        Me.GroupBox13.Location = New System.Drawing.Point(5, 70)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(134, 123)
        Me.GroupBox13.TabIndex = 18
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "+6V supply (analog)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(20, 73)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 13)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "Voltage"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(20, 96)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Current"
        '
        'HPE3631A02Measp6Itext
        '
        Me.HPE3631A02Measp6Itext.Location = New System.Drawing.Point(69, 92)
        Me.HPE3631A02Measp6Itext.Name = "HPE3631A02Measp6Itext"
        Me.HPE3631A02Measp6Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Measp6Itext.TabIndex = 23
        Me.HPE3631A02Measp6Itext.Text = "0.0"
        Me.HPE3631A02Measp6Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A02Measp6Vtext
        '
        Me.HPE3631A02Measp6Vtext.Location = New System.Drawing.Point(69, 68)
        Me.HPE3631A02Measp6Vtext.Name = "HPE3631A02Measp6Vtext"
        Me.HPE3631A02Measp6Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Measp6Vtext.TabIndex = 21
        Me.HPE3631A02Measp6Vtext.Text = "0.0"
        Me.HPE3631A02Measp6Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HPE3631A02Setp6I
        '
        Me.HPE3631A02Setp6I.Location = New System.Drawing.Point(8, 42)
        Me.HPE3631A02Setp6I.Name = "HPE3631A02Setp6I"
        Me.HPE3631A02Setp6I.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02Setp6I.TabIndex = 18
        Me.HPE3631A02Setp6I.Text = "Set Ilim"
        Me.HPE3631A02Setp6I.UseVisualStyleBackColor = True
        '
        'HPE3631A02Setp6Itext
        '
        Me.HPE3631A02Setp6Itext.Location = New System.Drawing.Point(69, 43)
        Me.HPE3631A02Setp6Itext.Name = "HPE3631A02Setp6Itext"
        Me.HPE3631A02Setp6Itext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Setp6Itext.TabIndex = 19
        Me.HPE3631A02Setp6Itext.Text = "0.0"
        Me.HPE3631A02Setp6Itext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HPE3631A02Setp6V
        '
        Me.HPE3631A02Setp6V.Location = New System.Drawing.Point(8, 18)
        Me.HPE3631A02Setp6V.Name = "HPE3631A02Setp6V"
        Me.HPE3631A02Setp6V.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02Setp6V.TabIndex = 16
        Me.HPE3631A02Setp6V.Text = "Set V"
        Me.HPE3631A02Setp6V.UseVisualStyleBackColor = True
        '
        'HPE3631A02Setp6Vtext
        '
        Me.HPE3631A02Setp6Vtext.Location = New System.Drawing.Point(69, 19)
        Me.HPE3631A02Setp6Vtext.Name = "HPE3631A02Setp6Vtext"
        Me.HPE3631A02Setp6Vtext.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02Setp6Vtext.TabIndex = 17
        Me.HPE3631A02Setp6Vtext.Text = "0.0"
        Me.HPE3631A02Setp6Vtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HPE3631A02GPIBaddr
        '
        Me.HPE3631A02GPIBaddr.Location = New System.Drawing.Point(44, 16)
        Me.HPE3631A02GPIBaddr.Name = "HPE3631A02GPIBaddr"
        Me.HPE3631A02GPIBaddr.Size = New System.Drawing.Size(61, 20)
        Me.HPE3631A02GPIBaddr.TabIndex = 15
        Me.HPE3631A02GPIBaddr.Text = "2"
        Me.HPE3631A02GPIBaddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "GPIB:"
        '
        'HPE3631A02Local
        '
        Me.HPE3631A02Local.Location = New System.Drawing.Point(172, 15)
        Me.HPE3631A02Local.Name = "HPE3631A02Local"
        Me.HPE3631A02Local.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02Local.TabIndex = 13
        Me.HPE3631A02Local.Text = "Local"
        Me.HPE3631A02Local.UseVisualStyleBackColor = True
        '
        'HPE3631A02Initialize
        '
        Me.HPE3631A02Initialize.Location = New System.Drawing.Point(113, 15)
        Me.HPE3631A02Initialize.Name = "HPE3631A02Initialize"
        Me.HPE3631A02Initialize.Size = New System.Drawing.Size(59, 23)
        Me.HPE3631A02Initialize.TabIndex = 12
        Me.HPE3631A02Initialize.Text = "Initialize"
        Me.HPE3631A02Initialize.UseVisualStyleBackColor = True
        '
        'ShapeContainer6
        '
        Me.ShapeContainer6.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.HPE3631A02Oval})
        Me.ShapeContainer6.Size = New System.Drawing.Size(420, 183)
        Me.ShapeContainer6.TabIndex = 21
        Me.ShapeContainer6.TabStop = False
        '
        'HPE3631A02Oval
        '
        Me.HPE3631A02Oval.FillColor = System.Drawing.Color.Red
        Me.HPE3631A02Oval.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.HPE3631A02Oval.Location = New System.Drawing.Point(230, 0)
        Me.HPE3631A02Oval.Name = "HPE3631A02Oval"
        Me.HPE3631A02Oval.Size = New System.Drawing.Size(18, 19)
        '
        'Instruments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 532)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.RefreshGPIBButton)
        Me.Controls.Add(Me.GPIBBoardAddressText)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Instruments"
        Me.Text = "Instruments"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
