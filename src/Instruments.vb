' Designer half of a partial Windows Forms class that declares the form's controls as fields and
' handles their disposal. The fields are labels, buttons, radio buttons, text boxes and group
' boxes, plus oval shapes held in shape containers. They are arranged into two instrument panels,
' each with its own address text box, Initialize and Local buttons, and an oval. One panel has
' waveform radio buttons and frequency, amplitude and offset fields. The other has three groups,
' each with set and measure text boxes and buttons for voltage and current.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Instruments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor runs InitializeComponent first, so no control field should be used before
    ''' this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its own resources even if
        ' disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so the container is touched only on an explicit
            ' dispose; it can also be Nothing when no component needed it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must run on both the explicit and the finalizer path so the base Form can free
            ' its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is Friend WithEvents, so Handles clauses can bind to it, and assigning a new
    ''' instance to the field moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents HPE3631A01OutputsOff As System.Windows.Forms.Button
    Friend WithEvents HPE3631A01OutputsOn As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These radio buttons choose the waveform shape; reading the choice means checking each
    ''' button's Checked property.
    ''' </summary>
    Friend WithEvents TriangleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SquareRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SinRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RampRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UserRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DCRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoiseRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents HP33120ASet As System.Windows.Forms.Button
    Friend WithEvents HP33120ALocal As System.Windows.Forms.Button
    Friend WithEvents HP33120AInitialize As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' Frequency, amplitude and offset arrive as raw text, so any numeric use must parse the
    ''' strings and cope with empty or malformed input.
    ''' </summary>
    Friend WithEvents OfstText As System.Windows.Forms.TextBox
    Friend WithEvents AmplText As System.Windows.Forms.TextBox
    Friend WithEvents FreqText As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' PowerPacks shapes draw only inside a ShapeContainer, so this container hosts the oval below.
    ''' </summary>
    Friend WithEvents ShapeContainer5 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents HP33120A01Oval As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The address is held as text rather than a number, so it has to be parsed or validated before
    ''' use.
    ''' </summary>
    Friend WithEvents HP33120AGPIBAddr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents HPE3631A02OutputsOff As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02OutputsOn As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02MeasAll As System.Windows.Forms.Button
    Friend WithEvents SetAllPSsettings2 As System.Windows.Forms.Button
    Friend WithEvents GetAllPSsettings2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each group pairs set fields for voltage and current with measure fields that only display
    ''' readings.
    ''' </summary>
    Friend WithEvents HPE3631A02Measn25Itext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Measn25Vtext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Setn25I As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02Setn25Itext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Setn25V As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02Setn25Vtext As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents HPE3631A02Measp25Itext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Measp25Vtext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Setp25I As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02Setp25Itext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Setp25V As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02Setp25Vtext As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents HPE3631A02Measp6Itext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Measp6Vtext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Setp6I As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02Setp6Itext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02Setp6V As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02Setp6Vtext As System.Windows.Forms.TextBox
    Friend WithEvents HPE3631A02GPIBaddr As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents HPE3631A02Local As System.Windows.Forms.Button
    Friend WithEvents HPE3631A02Initialize As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the second panel's container for its oval shape, built the same way as the first.
    ''' </summary>
    Friend WithEvents ShapeContainer6 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents HPE3631A02Oval As Microsoft.VisualBasic.PowerPacks.OvalShape
End Class
