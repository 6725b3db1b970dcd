' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library): only the
' members the program calls, written from its callers.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Helpers reached as VB6.X or Support.X.</summary>
    Public Module Support

        ''' <summary>Formats a value with a VB6 format style ("0.000", "#0.00#", "##0.000e+00", ...).</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

        ''' <summary>The text shown for item Index of a ComboBox or ListBox.</summary>
        Public Function GetItemString(ByVal List As Control, ByVal Index As Integer) As String
            Return ListControlOf(List).GetItemText(ItemsOf(List)(Index))
        End Function

        ''' <summary>
        ''' The data number of item Index. Item data is set only through SetItemData, which this
        ''' program never calls, so every existing item's data is 0.
        ''' </summary>
        Public Function GetItemData(ByVal List As Control, ByVal Index As Integer) As Integer
            If Index < 0 OrElse Index >= ItemsOf(List).Count Then Throw New ArgumentOutOfRangeException("Index")
            Return 0
        End Function

        Private Function ListControlOf(ByVal List As Control) As ListControl
            Return DirectCast(List, ListControl)
        End Function

        Private Function ItemsOf(ByVal List As Control) As IList
            If TypeOf List Is ComboBox Then Return DirectCast(List, ComboBox).Items
            Return DirectCast(List, ListBox).Items
        End Function

        Private Const TwipsPerInch As Double = 1440

        Private Function DpiX() As Double
            Using g As Drawing.Graphics = Drawing.Graphics.FromHwnd(IntPtr.Zero)
                Return g.DpiX
            End Using
        End Function

        Private Function DpiY() As Double
            Using g As Drawing.Graphics = Drawing.Graphics.FromHwnd(IntPtr.Zero)
                Return g.DpiY
            End Using
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * DpiX() / TwipsPerInch
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * DpiY() / TwipsPerInch
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerInch / DpiX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerInch / DpiY()
        End Function

    End Module

    ''' <summary>A control array of radio buttons: each button is put at its index by SetIndex.</summary>
    Public Class RadioButtonArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly Buttons As New Dictionary(Of Short, RadioButton)

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal Button As RadioButton, ByVal Index As Short)
            Buttons(Index) = Button
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As RadioButton
            Get
                Return Buttons(Index)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
