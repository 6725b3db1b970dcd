' Two ZedGraph plots, each with its own set of axis-range controls, sit side by side on a form
' that lays them out on every resize. ZGINL1 with the Xmin1/Xmax1/Ymin1/Ymax1 boxes and ZGINL2
' with the matching "2" boxes are handled by mirrored pairs of handlers that never touch each
' other's graph. Populate copies the graph's current axis range into the text boxes and freezes it
' by turning auto-scaling off. Redraw pushes the text back into the scale and recomputes. Clear
' restores auto-scaling, and the two zoom handlers set a range and then chain Populate and Redraw.
Partial Friend Class INLplot
    ''' <summary>
    ''' Splits the form into two halves, with each graph's group box centred below it. For example,
    ''' a form 800 wide gives each graph a width of 390, and ZGINL2 starts at 401.
    ''' </summary>
    Private Sub INLplot_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ZGINL1.Height = Me.Height - 1.4 * LLGBox1.Height - 1
        ZGINL1.Width = Me.Width / 2 - 10
        ZGINL1.Top = 1
        ZGINL1.Left = 1

        LLGBox1.Top = ZGINL1.Height + 1
        LLGBox1.Left = ZGINL1.Left + ZGINL1.Width / 2 - LLGBox1.Width / 2

        ' Graph height leaves room for 1.4 times the group box height, so the box placed at Height
        ' + 1 stays on the form.
        ZGINL2.Height = Me.Height - 1.4 * HLGBox2.Height - 1
        ZGINL2.Width = Me.Width / 2 - 10
        ZGINL2.Top = 1
        ZGINL2.Left = Me.Width / 2 + 1

        HLGBox2.Top = ZGINL2.Height + 1
        HLGBox2.Left = ZGINL2.Left + ZGINL2.Width / 2 - HLGBox2.Width / 2
    End Sub


    ''' <summary>
    ''' Str puts a leading space before non-negative numbers, which the later conversion back in
    ''' Redraw accepts. Turning off all four auto flags makes the shown range stick until Clear is
    ''' used.
    ''' </summary>
    Public Sub Populate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Populate1.Click
        Xmin1.Text = Str(ZGINL1.GraphPane.XAxis.Scale.Min)
        Xmax1.Text = Str(ZGINL1.GraphPane.XAxis.Scale.Max)
        Ymin1.Text = Str(ZGINL1.GraphPane.YAxis.Scale.Min)
        Ymax1.Text = Str(ZGINL1.GraphPane.YAxis.Scale.Max)
        ZGINL1.GraphPane.XAxis.Scale.MinAuto = False
        ZGINL1.GraphPane.XAxis.Scale.MaxAuto = False
        ZGINL1.GraphPane.YAxis.Scale.MinAuto = False
        ZGINL1.GraphPane.YAxis.Scale.MaxAuto = False
    End Sub

    Public Sub Populate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Populate2.Click
        Xmin2.Text = Str(ZGINL2.GraphPane.XAxis.Scale.Min)
        Xmax2.Text = Str(ZGINL2.GraphPane.XAxis.Scale.Max)
        Ymin2.Text = Str(ZGINL2.GraphPane.YAxis.Scale.Min)
        Ymax2.Text = Str(ZGINL2.GraphPane.YAxis.Scale.Max)
        ZGINL2.GraphPane.XAxis.Scale.MinAuto = False
        ZGINL2.GraphPane.XAxis.Scale.MaxAuto = False
        ZGINL2.GraphPane.YAxis.Scale.MinAuto = False
        ZGINL2.GraphPane.YAxis.Scale.MaxAuto = False
    End Sub

    ''' <summary>
    ''' Only the flags and boxes change here. Nothing calls AxisChange or Invalidate, so the plot
    ''' keeps its current range until Redraw runs.
    ''' </summary>
    Public Sub Clear1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear1.Click
        Xmin1.Text = ""
        Xmax1.Text = ""
        Ymin1.Text = ""
        Ymax1.Text = ""
        ZGINL1.GraphPane.XAxis.Scale.MinAuto = True
        ZGINL1.GraphPane.XAxis.Scale.MaxAuto = True
        ZGINL1.GraphPane.YAxis.Scale.MinAuto = True
        ZGINL1.GraphPane.YAxis.Scale.MaxAuto = True
    End Sub

    Public Sub Clear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear2.Click
        Xmin2.Text = ""
        Xmax2.Text = ""
        Ymin2.Text = ""
        Ymax2.Text = ""
        ZGINL2.GraphPane.XAxis.Scale.MinAuto = True
        ZGINL2.GraphPane.XAxis.Scale.MaxAuto = True
        ZGINL2.GraphPane.YAxis.Scale.MinAuto = True
        ZGINL2.GraphPane.YAxis.Scale.MaxAuto = True
    End Sub

    ''' <summary>
    ''' A box is applied only when its bound's auto flag is off and the box is non-empty. Empty
    ''' boxes leave the current scale value, and auto bounds are left to AxisChange. Text that is
    ''' not numeric makes the implicit conversion to Double throw.
    ''' </summary>
    Public Sub Redraw1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Redraw1.Click
        If Not ZGINL1.GraphPane.XAxis.Scale.MinAuto And Not (Xmin1.Text = "") Then
            ZGINL1.GraphPane.XAxis.Scale.Min = Xmin1.Text
        End If
        If Not ZGINL1.GraphPane.XAxis.Scale.MaxAuto And Not (Xmax1.Text = "") Then
            ZGINL1.GraphPane.XAxis.Scale.Max = Xmax1.Text
        End If
        If Not ZGINL1.GraphPane.YAxis.Scale.MinAuto And Not (Ymin1.Text = "") Then
            ZGINL1.GraphPane.YAxis.Scale.Min = Ymin1.Text
        End If
        If Not ZGINL1.GraphPane.YAxis.Scale.MaxAuto And Not (Ymax1.Text = "") Then
            ZGINL1.GraphPane.YAxis.Scale.Max = Ymax1.Text
        End If
        ' AxisChange recomputes any auto bounds and tick layout. Invalidate then repaints with the
        ' new scale.
        ZGINL1.AxisChange()
        ZGINL1.Invalidate()
    End Sub

    ''' <summary>
    ''' Mirror of Redraw1_Click for ZGINL2 and its boxes.
    ''' </summary>
    Public Sub Redraw2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Redraw2.Click
        If Not ZGINL2.GraphPane.XAxis.Scale.MinAuto And Not (Xmin2.Text = "") Then
            ZGINL2.GraphPane.XAxis.Scale.Min = Xmin2.Text
        End If
        If Not ZGINL2.GraphPane.XAxis.Scale.MaxAuto And Not (Xmax2.Text = "") Then
            ZGINL2.GraphPane.XAxis.Scale.Max = Xmax2.Text
        End If
        If Not ZGINL2.GraphPane.YAxis.Scale.MinAuto And Not (Ymin2.Text = "") Then
            ZGINL2.GraphPane.YAxis.Scale.Min = Ymin2.Text
        End If
        If Not ZGINL2.GraphPane.YAxis.Scale.MaxAuto And Not (Ymax2.Text = "") Then
            ZGINL2.GraphPane.YAxis.Scale.Max = Ymax2.Text
        End If
        ZGINL2.AxisChange()
        ZGINL2.Invalidate()
    End Sub

    ''' <summary>
    ''' Needs at least three curves, else nothing changes. Only curve 0's points set the Y range; X
    ''' is forced to a fixed range.
    ''' </summary>
    Public Sub ZoomCurve1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomCurve1.Click
        If ZGINL1.GraphPane.CurveList.Count < 3 Then
            Exit Sub
        End If

        Dim j As Integer

        Dim DNLLineObj As ZedGraph.LineItem
        DNLLineObj = ZGINL1.GraphPane.CurveList.Item(0)
        Dim DNLpointList As ZedGraph.IPointListEdit
        DNLpointList = DNLLineObj.Points
        Dim INLLineObj As ZedGraph.LineItem
        INLLineObj = ZGINL1.GraphPane.CurveList.Item(1)
        Dim INLpointList As ZedGraph.IPointListEdit
        INLpointList = INLLineObj.Points
        Dim LINLineObj As ZedGraph.LineItem
        LINLineObj = ZGINL1.GraphPane.CurveList.Item(2)
        Dim LINpointList As ZedGraph.IPointListEdit
        LINpointList = LINLineObj.Points

        ZGINL1.GraphPane.XAxis.Scale.Min = -3921.572382020127
        ZGINL1.GraphPane.XAxis.Scale.Max = 1000000
        ZGINL1.GraphPane.XAxis.Scale.MinAuto = False
        ZGINL1.GraphPane.XAxis.Scale.MaxAuto = False
        ZGINL1.GraphPane.YAxis.Scale.MinAuto = False
        ZGINL1.GraphPane.YAxis.Scale.MaxAuto = False

        j = 0
        ' With an empty curve 0 the method leaves after the auto flags are already off, so the
        ' graph is neither repopulated nor redrawn.
        If DNLpointList.Count < 1 Then Exit Sub
        ' Seeds min and max with the first Y. With a single point both equal that Y, and the
        ' method exits below without a redraw.
        ZGINL1.GraphPane.YAxis.Scale.Min = DNLpointList.Item(j).Y
        ZGINL1.GraphPane.YAxis.Scale.Max = DNLpointList.Item(j).Y
        If DNLpointList.Count < 2 Then Exit Sub
        ' Linear min/max scan. For Y values 2, -1, 5 it ends with Min -1 and Max 5.
        For j = 1 To DNLpointList.Count - 1
            If DNLpointList.Item(j).Y < ZGINL1.GraphPane.YAxis.Scale.Min Then ZGINL1.GraphPane.YAxis.Scale.Min = DNLpointList.Item(j).Y
            If DNLpointList.Item(j).Y > ZGINL1.GraphPane.YAxis.Scale.Max Then ZGINL1.GraphPane.YAxis.Scale.Max = DNLpointList.Item(j).Y
        Next

        ' Populate copies the computed range into the boxes. Redraw then reads it back from the
        ' text and calls AxisChange, so the values round-trip through Str and the conversion.
        Populate1_Click(sender, e)
        Redraw1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Mirror of ZoomCurve1_Click for ZGINL2.
    ''' </summary>
    Public Sub ZoomCurve2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomCurve2.Click
        If ZGINL2.GraphPane.CurveList.Count < 3 Then
            Exit Sub
        End If

        Dim j As Integer
        Dim DNLLineObj As ZedGraph.LineItem
        DNLLineObj = ZGINL2.GraphPane.CurveList.Item(0)
        Dim DNLpointList As ZedGraph.IPointListEdit
        DNLpointList = DNLLineObj.Points
        Dim INLLineObj As ZedGraph.LineItem
        INLLineObj = ZGINL2.GraphPane.CurveList.Item(1)
        Dim INLpointList As ZedGraph.IPointListEdit
        INLpointList = INLLineObj.Points
        Dim LINLineObj As ZedGraph.LineItem
        LINLineObj = ZGINL2.GraphPane.CurveList.Item(2)
        Dim LINpointList As ZedGraph.IPointListEdit
        LINpointList = LINLineObj.Points

        ZGINL2.GraphPane.XAxis.Scale.Min = -3921.572382020127
        ZGINL2.GraphPane.XAxis.Scale.Max = 1000000
        ZGINL2.GraphPane.XAxis.Scale.MinAuto = False
        ZGINL2.GraphPane.XAxis.Scale.MaxAuto = False
        ZGINL2.GraphPane.YAxis.Scale.MinAuto = False
        ZGINL2.GraphPane.YAxis.Scale.MaxAuto = False

        j = 0
        If DNLpointList.Count < 1 Then Exit Sub
        ZGINL2.GraphPane.YAxis.Scale.Min = DNLpointList.Item(j).Y
        ZGINL2.GraphPane.YAxis.Scale.Max = DNLpointList.Item(j).Y
        If DNLpointList.Count < 2 Then Exit Sub
        For j = 1 To DNLpointList.Count - 1
            If DNLpointList.Item(j).Y < ZGINL2.GraphPane.YAxis.Scale.Min Then ZGINL2.GraphPane.YAxis.Scale.Min = DNLpointList.Item(j).Y
            If DNLpointList.Item(j).Y > ZGINL2.GraphPane.YAxis.Scale.Max Then ZGINL2.GraphPane.YAxis.Scale.Max = DNLpointList.Item(j).Y
        Next

        Populate2_Click(sender, e)
        Redraw2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Fixes the X range and lets Y auto-scale to fit the data in that X window.
    ''' </summary>
    Public Sub ZoomEnvelope1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomEnvelope1.Click
        ZGINL1.GraphPane.XAxis.Scale.Min = -3921.572382020127
        ZGINL1.GraphPane.XAxis.Scale.Max = 1000000
        ZGINL1.GraphPane.XAxis.Scale.MinAuto = False
        ZGINL1.GraphPane.XAxis.Scale.MaxAuto = False
        ZGINL1.GraphPane.YAxis.Scale.MinAuto = True
        ZGINL1.GraphPane.YAxis.Scale.MaxAuto = True
        ' Emptying the X boxes makes Redraw skip the X bounds, keeping the fixed values set above.
        ' The Y boxes are skipped anyway because Y auto is on.
        Xmin1.Text = ""
        Xmax1.Text = ""
        ' Order matters. Redraw runs AxisChange first so the auto Y range exists. Populate then
        ' writes that range into all four boxes and turns Y auto off, freezing it.
        Redraw1_Click(sender, e)
        Populate1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Mirror of ZoomEnvelope1_Click for ZGINL2.
    ''' </summary>
    Public Sub ZoomEnvelope2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomEnvelope2.Click
        ZGINL2.GraphPane.XAxis.Scale.Min = -3921.572382020127
        ZGINL2.GraphPane.XAxis.Scale.Max = 1000000
        ZGINL2.GraphPane.XAxis.Scale.MinAuto = False
        ZGINL2.GraphPane.XAxis.Scale.MaxAuto = False
        ZGINL2.GraphPane.YAxis.Scale.MinAuto = True
        ZGINL2.GraphPane.YAxis.Scale.MaxAuto = True
        Xmin2.Text = ""
        Xmax2.Text = ""
        Redraw2_Click(sender, e)
        Populate2_Click(sender, e)
    End Sub
End Class
