' Stand-in for Microsoft.VisualBasic.PowerPacks: a control that paints line and oval shapes,
' with only the members the program calls, written from its callers.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Draws line and oval shapes on a transparent control that fills its parent. Adding a shape to
    ''' a ShapeCollection sets its Container, so every later property set through SetAndRepaint
    ''' invalidates that ShapeContainer. OnPaint then draws each visible shape in collection order
    ''' with antialiasing. When the form scales, ScaleControl passes the factor to each shape, which
    ''' multiplies its coordinates and rounds them with CInt; for example, a factor of 1.25 moves X1
    ''' from 10 to 13.
    ''' </summary>
    Public Enum FillStyle
        Transparent = 0
        Solid = 1
    End Enum

    ''' <summary>A shape drawn by the ShapeContainer that holds it; a change repaints it.</summary>
    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Private NameValue As String = ""
        Private VisibleValue As Boolean = True

        Public Property Name As String
            Get
                Return NameValue
            End Get
            Set(ByVal value As String)
                NameValue = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return VisibleValue
            End Get
            Set(ByVal value As Boolean)
                SetAndRepaint(VisibleValue, value)
            End Set
        End Property

        Protected Sub SetAndRepaint(Of T)(ByRef Field As T, ByVal Value As T)
            Field = Value
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub

        Friend MustOverride Sub Paint(ByVal g As Graphics)

        ''' <summary>Moves and sizes the shape with its container when the form scales to its font.</summary>
        Friend MustOverride Sub Scale(ByVal Factor As SizeF)
    End Class

    Public Class LineShape
        Inherits Shape
        Private X1Value, Y1Value, X2Value, Y2Value As Integer
        Private BorderColorValue As Color = SystemColors.WindowText
        Private BorderStyleValue As DashStyle = DashStyle.Solid
        Private BorderWidthValue As Integer = 1

        Public Property X1 As Integer
            Get
                Return X1Value
            End Get
            Set(ByVal value As Integer)
                SetAndRepaint(X1Value, value)
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return Y1Value
            End Get
            Set(ByVal value As Integer)
                SetAndRepaint(Y1Value, value)
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return X2Value
            End Get
            Set(ByVal value As Integer)
                SetAndRepaint(X2Value, value)
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return Y2Value
            End Get
            Set(ByVal value As Integer)
                SetAndRepaint(Y2Value, value)
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return BorderColorValue
            End Get
            Set(ByVal value As Color)
                SetAndRepaint(BorderColorValue, value)
            End Set
        End Property

        Public Property BorderStyle As DashStyle
            Get
                Return BorderStyleValue
            End Get
            Set(ByVal value As DashStyle)
                SetAndRepaint(BorderStyleValue, value)
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return BorderWidthValue
            End Get
            Set(ByVal value As Integer)
                SetAndRepaint(BorderWidthValue, value)
            End Set
        End Property

        Friend Overrides Sub Paint(ByVal g As Graphics)
            Using p As New Pen(BorderColorValue, BorderWidthValue)
                p.DashStyle = BorderStyleValue
                g.DrawLine(p, X1Value, Y1Value, X2Value, Y2Value)
            End Using
        End Sub

        Friend Overrides Sub Scale(ByVal Factor As SizeF)
            X1 = CInt(X1Value * Factor.Width)
            X2 = CInt(X2Value * Factor.Width)
            Y1 = CInt(Y1Value * Factor.Height)
            Y2 = CInt(Y2Value * Factor.Height)
        End Sub
    End Class

    Public Class OvalShape
        Inherits Shape
        Private LocationValue As Point
        Private SizeValue As Size = New Size(75, 23)
        Private FillColorValue As Color = Color.Transparent
        Private FillStyleValue As FillStyle = FillStyle.Transparent

        Public Property Location As Point
            Get
                Return LocationValue
            End Get
            Set(ByVal value As Point)
                SetAndRepaint(LocationValue, value)
            End Set
        End Property

        Public Property Size As Size
            Get
                Return SizeValue
            End Get
            Set(ByVal value As Size)
                SetAndRepaint(SizeValue, value)
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return FillColorValue
            End Get
            Set(ByVal value As Color)
                SetAndRepaint(FillColorValue, value)
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return FillStyleValue
            End Get
            Set(ByVal value As FillStyle)
                SetAndRepaint(FillStyleValue, value)
            End Set
        End Property

        Friend Overrides Sub Paint(ByVal g As Graphics)
            Dim r As New Rectangle(LocationValue, SizeValue)
            If FillStyleValue = FillStyle.Solid Then
                Using b As New SolidBrush(FillColorValue)
                    g.FillEllipse(b, r)
                End Using
            End If
            ' The outline is always drawn in the system window-text color with a one-pixel pen,
            ' because this stub's OvalShape has no border color, width or style, unlike the
            ' library's OvalShape, which has BorderColor, BorderWidth and BorderStyle.
            g.DrawEllipse(SystemPens.WindowText, r)
        End Sub

        Friend Overrides Sub Scale(ByVal Factor As SizeF)
            Location = New Point(CInt(LocationValue.X * Factor.Width), CInt(LocationValue.Y * Factor.Height))
            Size = New Size(CInt(SizeValue.Width * Factor.Width), CInt(SizeValue.Height * Factor.Height))
        End Sub
    End Class

    ''' <summary>The shapes of a ShapeContainer; adding one repaints the container.</summary>
    Public Class ShapeCollection
        Inherits Collection(Of Shape)
        Private ReadOnly Owner As ShapeContainer

        Friend Sub New(ByVal Owner As ShapeContainer)
            Me.Owner = Owner
        End Sub

        Public Sub AddRange(ByVal Shapes As Shape())
            For Each s As Shape In Shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Container = Owner
            Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' A transparent control that fills its parent and paints its shapes in the order they were
    ''' added; the shapes scale with it.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control
        Private ReadOnly ShapesValue As ShapeCollection

        Public Sub New()
            ShapesValue = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = Color.Transparent
            Dock = DockStyle.Fill
        End Sub

        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each s As Shape In ShapesValue
                s.Scale(factor)
            Next
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return ShapesValue
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each s As Shape In ShapesValue
                If s.Visible Then s.Paint(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
