' Stand-in for the chart library (System.Windows.Forms.DataVisualization) written for running the
' program under Mono, whose own copy of that library throws NotImplementedException. It holds only
' the types and members the program's forms use, and draws plain lines only: each chart area's
' background and grid lines, and each enabled series as a line through its points.
Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
        FastLine
        Area
    End Enum

    Public Enum ChartDashStyle
        Solid
        Dot
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum Docking
        Top
    End Enum

    Public Enum ChartColorPalette
        SemiTransparent
    End Enum

    Public Enum ScrollBarButtonStyles
        SmallScroll
    End Enum

    Public Enum TickMarkStyle
        None
    End Enum

    Public Enum DateTimeIntervalType
        Number
        Seconds
    End Enum

    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>
    ''' A list of chart elements that also finds an element by name, and refuses an element whose
    ''' name is already in the list.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each e As T In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException("No chart element is named '" & name & "'.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            For Each e As T In Me
                If item.Name <> "" AndAlso e.Name = item.Name Then
                    Throw New ArgumentException("A chart element named '" & item.Name & "' already exists.")
                End If
            Next
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
        Public Property Alignment As StringAlignment
        Public Property BackColor As Color
        Public Property DockedToChartArea As String = ""
        Public Property Docking As Docking
        Public Property IsDockedInsideChartArea As Boolean = True
        Public Property IsTextAutoFit As Boolean = True
        Public Property TitleFont As Font
    End Class

    ''' <summary>
    ''' A rectangle in percent of the one holding it. It is used once Width and Height are given.
    ''' </summary>
    Public Class ElementPosition
        ''' <summary>
        ''' Auto is only stored and never read: Place decides by Width and Height alone, and setting
        ''' X, Y, Width or Height leaves Auto True. In the library, setting any of those four sets
        ''' Auto to False, and an automatic position ignores them.
        ''' </summary>
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single

        Friend Function Place(ByVal outer As RectangleF, ByVal automatic As RectangleF) As RectangleF
            If Width <= 0 OrElse Height <= 0 Then Return automatic
            Return New RectangleF(outer.X + outer.Width * X / 100, outer.Y + outer.Height * Y / 100,
                                  outer.Width * Width / 100, outer.Height * Height / 100)
        End Function
    End Class

    Public Class Cursor
        Public Property AxisType As AxisType
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle

        Friend Sub New(ByVal enabled As Boolean)
            Me.Enabled = enabled
        End Sub
    End Class

    Public Class TickMark
        Inherits Grid
        Public Property Size As Single
        Public Property TickMarkStyle As TickMarkStyle

        Friend Sub New(ByVal enabled As Boolean)
            MyBase.New(enabled)
        End Sub
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Interval As Double
        Public Property TruncatedLabels As Boolean
    End Class

    Public Class AxisScrollBar
        Public Property Enabled As Boolean = True
        Public Property IsPositionedInside As Boolean = True
        Public Property BackColor As Color
        Public Property ButtonColor As Color
        Public Property ButtonStyle As ScrollBarButtonStyles
        Public Property Size As Double
    End Class

    ''' <summary>
    ''' The part of the axis shown: Size wide from Position. NaN (the default) shows the whole axis.
    ''' </summary>
    Public Class AxisScaleView
        Public Property Position As Double = Double.NaN
        Public Property Size As Double = Double.NaN
        Public Property SmallScrollSize As Double = Double.NaN
    End Class

    Public Class StripLine
        Public Property Font As Font
        Public Property IntervalOffset As Double
        Public Property StripWidth As Double
        Public Property StripWidthType As DateTimeIntervalType
        Public Property Text As String = ""
        Public Property TextAlignment As StringAlignment
    End Class

    Public Class Axis
        ''' <summary>
        ''' NaN (the default) takes the end from the data.
        ''' </summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double
        Public Property IsReversed As Boolean
        Public Property IsMarginVisible As Boolean = True
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitMaxFontSize As Integer
        Public Property LabelAutoFitMinFontSize As Integer
        Public Property MaximumAutoSize As Single
        Public Property TitleForeColor As Color
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid(True)
        Public ReadOnly Property MinorGrid As New Grid(False)
        Public ReadOnly Property MajorTickMark As New TickMark(True)
        Public ReadOnly Property MinorTickMark As New TickMark(False)
        Public ReadOnly Property ScrollBar As New AxisScrollBar
        Public ReadOnly Property ScaleView As New AxisScaleView
        Public ReadOnly Property StripLines As New List(Of StripLine)

        ''' <summary>
        ''' Turns the data's lowest and highest value into the range shown: Minimum and Maximum
        ''' where set, narrowed to the scale view when that is smaller.
        ''' </summary>
        Friend Sub Range(ByRef lo As Double, ByRef hi As Double)
            If Not Double.IsNaN(Minimum) Then lo = Minimum
            If Not Double.IsNaN(Maximum) Then hi = Maximum
            If ScaleView.Size > 0 AndAlso ScaleView.Size < hi - lo Then
                If Not Double.IsNaN(ScaleView.Position) Then lo = Math.Max(lo, Math.Min(ScaleView.Position, hi - ScaleView.Size))
                hi = lo + ScaleView.Size
            End If
            If Not hi > lo Then hi = lo + 1
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property BackColor As Color
        Public Property BorderDashStyle As ChartDashStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public ReadOnly Property CursorY As New Cursor
        Public ReadOnly Property Position As New ElementPosition
        Public ReadOnly Property InnerPlotPosition As New ElementPosition
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()

        Friend Sub New(ByVal x As Double, ByVal y As Double)
            XValue = x
            YValues = New Double() {y}
        End Sub
    End Class

    ''' <summary>
    ''' The points of a series. Every change takes a new Version, by which the chart sees that it
    ''' must be drawn again.
    ''' </summary>
    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Implements IDisposable

        Private Shared intChanges As Integer
        Friend Version As Integer
        Friend Suspended As Integer

        Public Function AddXY(ByVal xValue As Double, ByVal yValue As Double) As Integer
            Add(New DataPoint(xValue, yValue))
            Return Count - 1
        End Function

        ''' <summary>
        ''' Inserts a point with X 0. A series whose X values are all 0 is drawn by point number.
        ''' </summary>
        Public Sub InsertY(ByVal index As Integer, ByVal yValue As Double)
            Insert(index, New DataPoint(0, yValue))
        End Sub

        Public Sub SuspendUpdates()
            Suspended += 1
        End Sub

        Public Sub ResumeUpdates()
            If Suspended > 0 Then Suspended -= 1
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Clear()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            Version = Threading.Interlocked.Increment(intChanges)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.SetItem(index, item)
            Version = Threading.Interlocked.Increment(intChanges)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Version = Threading.Interlocked.Increment(intChanges)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Version = Threading.Interlocked.Increment(intChanges)
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Implements IDisposable

        ''' <summary>
        ''' Name of the chart area the series is drawn in; empty means the first area.
        ''' </summary>
        Public Property ChartArea As String = ""
        ''' <summary>
        ''' Kept only: every type is drawn as a line.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public Property Color As Color
        Public Property BorderWidth As Integer = 1
        Public Property Enabled As Boolean = True
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Legend As String = ""
        Public Property YAxisType As AxisType
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Points.Dispose()
        End Sub
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' These args have no Text property, so no handler can give text, and this stub never shows
        ''' a tooltip. In the library, text a handler sets on the event args is shown as the
        ''' tooltip.
        ''' </summary>
        Public ReadOnly Property HitTestResult As HitTestResult

        Friend Sub New(ByVal result As HitTestResult)
            HitTestResult = result
        End Sub
    End Class

    ''' <summary>
    ''' The chart control. Its elements only hold what is set on them; a timer compares them with
    ''' what was last drawn and repaints when they differ.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As New ChartNamedElementCollection(Of Series)
        Public Property BorderlineColor As Color
        Public Property BorderlineDashStyle As ChartDashStyle
        Public Property IsSoftShadows As Boolean = True
        Public Property Palette As ChartColorPalette

        ''' <summary>
        ''' Raised on each mouse move, with the data point within a few pixels of the mouse if any.
        ''' </summary>
        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)

        Private WithEvents tmrWatch As New Timer With {.Interval = 100, .Enabled = True}
        Private strDrawn As String = ""
        ''' <summary>
        ''' Pixel positions of the points of each series last drawn, for the mouse to find them.
        ''' </summary>
        Private lstDrawn As New List(Of KeyValuePair(Of Series, PointF()))

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            tmrWatch.Enabled = False
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            tmrWatch.Enabled = True
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then tmrWatch.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub tmrWatch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrWatch.Tick
            For Each s As Series In Series
                If s.Points.Suspended > 0 Then Return
            Next
            If State() <> strDrawn Then Invalidate()
        End Sub

        ''' <summary>
        ''' Everything drawn besides the control's own properties, as one string.
        ''' </summary>
        Private Function State() As String
            Dim lst As New List(Of Object)
            For Each a As ChartArea In ChartAreas
                lst.AddRange({a.Name, a.BackColor.ToArgb})
                For Each p As ElementPosition In {a.Position, a.InnerPlotPosition}
                    lst.AddRange({p.X, p.Y, p.Width, p.Height})
                Next
                For Each ax As Axis In {a.AxisX, a.AxisY, a.AxisY2}
                    lst.AddRange({ax.Minimum, ax.Maximum, ax.Interval, ax.IsReversed, ax.ScaleView.Position, ax.ScaleView.Size})
                    For Each g As Grid In {ax.MinorGrid, ax.MajorGrid}
                        lst.AddRange({g.Enabled, g.Interval, g.IntervalOffset, g.LineColor.ToArgb, g.LineDashStyle})
                    Next
                Next
            Next
            For Each s As Series In Series
                lst.AddRange({s.ChartArea, s.Enabled, s.Color.ToArgb, s.BorderWidth, s.YAxisType, s.Points.Version})
            Next
            Return String.Join(";", lst)
        End Function

        Private Function InArea(ByVal s As Series, ByVal a As ChartArea) As Boolean
            Return s.Enabled AndAlso (s.ChartArea = a.Name OrElse (s.ChartArea = "" AndAlso ChartAreas.IndexOf(a) = 0))
        End Function

        ''' <summary>
        ''' True when every X of the series is 0; such a series is drawn by point number from 1.
        ''' </summary>
        Private Shared Function Indexed(ByVal s As Series) As Boolean
            For Each p As DataPoint In s.Points
                If p.XValue <> 0 Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' Pixel of v on an axis shown from lo to hi between pixels p0 and p1, kept within a
        ''' hundred lengths of the axis.
        ''' </summary>
        Private Shared Function Pos(ByVal v As Double, ByVal lo As Double, ByVal hi As Double, ByVal p0 As Single, ByVal p1 As Single, ByVal reversed As Boolean) As Single
            Dim f As Double = (v - lo) / (hi - lo)
            If reversed Then f = 1 - f
            Return CSng(p0 + Math.Max(-100, Math.Min(101, f)) * (p1 - p0))
        End Function

        Private Sub DrawGrid(ByVal g As Graphics, ByVal ax As Axis, ByVal gr As Grid, ByVal lo As Double, ByVal hi As Double, ByVal r As RectangleF, ByVal vertical As Boolean)
            Dim dblStep As Double = If(gr.Interval > 0, gr.Interval, ax.Interval)
            ' When neither the grid nor its axis has an Interval above 0, no grid lines are drawn,
            ' unlike the library, which picks an interval itself. Lines are also skipped when more
            ' than 1000 would fit in the shown range.
            If Not gr.Enabled OrElse Not dblStep > 0 OrElse (hi - lo) / dblStep > 1000 Then Return
            Dim dblBase As Double = If(Double.IsNaN(ax.Minimum), lo, ax.Minimum) + gr.IntervalOffset
            Dim dblFirst As Double = dblBase + Math.Ceiling((lo - dblBase) / dblStep - 0.000001) * dblStep
            Using pen As New Pen(gr.LineColor)
                If gr.LineDashStyle = ChartDashStyle.Dot Then pen.DashStyle = Drawing2D.DashStyle.Dot
                Dim k As Integer = 0
                Do While dblFirst + k * dblStep <= hi + dblStep * 0.000001
                    If vertical Then
                        Dim x As Single = Pos(dblFirst + k * dblStep, lo, hi, r.Left, r.Right, ax.IsReversed)
                        g.DrawLine(pen, x, r.Top, x, r.Bottom)
                    Else
                        Dim y As Single = Pos(dblFirst + k * dblStep, lo, hi, r.Bottom, r.Top, ax.IsReversed)
                        g.DrawLine(pen, r.Left, y, r.Right, y)
                    End If
                    k += 1
                Loop
            End Using
        End Sub

        ''' <summary>
        ''' The points of a line that fall in one pixel column reduced to the first, the highest,
        ''' the lowest and the last, which draw the same; libgdiplus is slow with long lines.
        ''' </summary>
        Private Shared Function Reduce(ByVal pts As List(Of PointF)) As PointF()
            Dim lst As New List(Of PointF)
            Dim i As Integer = 0
            Do While i < pts.Count
                Dim j As Integer = i
                Dim ptTop As PointF = pts(i)
                Dim ptBottom As PointF = pts(i)
                Do While j + 1 < pts.Count AndAlso Math.Floor(pts(j + 1).X) = Math.Floor(pts(i).X)
                    j += 1
                    If pts(j).Y < ptTop.Y Then ptTop = pts(j)
                    If pts(j).Y > ptBottom.Y Then ptBottom = pts(j)
                Loop
                lst.Add(pts(i))
                If j > i Then lst.AddRange({ptTop, ptBottom, pts(j)})
                i = j + 1
            Loop
            Return lst.ToArray()
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            strDrawn = State()
            lstDrawn.Clear()
            Dim g As Graphics = e.Graphics
            For Each a As ChartArea In ChartAreas
                Dim rcAuto As New RectangleF(Width * 0.03F, Height * 0.03F, Width * 0.94F, Height * 0.94F)
                Dim rcArea As RectangleF = a.Position.Place(New RectangleF(0, 0, Width, Height), rcAuto)
                Dim r As RectangleF = a.InnerPlotPosition.Place(rcArea, rcArea)
                If r.Width < 2 OrElse r.Height < 2 Then Continue For

                ' Lowest and highest value shown on X, Y and Y2: from the data, then the axis settings.
                Dim axes() As Axis = {a.AxisX, a.AxisY, a.AxisY2}
                Dim lo() As Double = {Double.MaxValue, Double.MaxValue, Double.MaxValue}
                Dim hi() As Double = {Double.MinValue, Double.MinValue, Double.MinValue}
                For Each s As Series In Series
                    If Not InArea(s, a) Then Continue For
                    Dim blnIndexed As Boolean = Indexed(s)
                    Dim j As Integer = If(s.YAxisType = AxisType.Secondary, 2, 1)
                    For i As Integer = 0 To s.Points.Count - 1
                        Dim y As Double = s.Points(i).YValues(0)
                        If Double.IsNaN(y) Then Continue For
                        Dim x As Double = If(blnIndexed, i + 1, s.Points(i).XValue)
                        lo(0) = Math.Min(lo(0), x) : hi(0) = Math.Max(hi(0), x)
                        lo(j) = Math.Min(lo(j), y) : hi(j) = Math.Max(hi(j), y)
                    Next
                Next
                For j As Integer = 0 To 2
                    If lo(j) > hi(j) Then lo(j) = 0 : hi(j) = 1
                    axes(j).Range(lo(j), hi(j))
                Next

                If a.BackColor.A > 0 Then
                    Using b As New SolidBrush(a.BackColor)
                        g.FillRectangle(b, r)
                    End Using
                End If
                ' One pixel more on the right and bottom so that lines on the axis ends show.
                g.SetClip(New RectangleF(r.X, r.Y, r.Width + 1, r.Height + 1))
                DrawGrid(g, a.AxisX, a.AxisX.MinorGrid, lo(0), hi(0), r, True)
                DrawGrid(g, a.AxisY, a.AxisY.MinorGrid, lo(1), hi(1), r, False)
                DrawGrid(g, a.AxisX, a.AxisX.MajorGrid, lo(0), hi(0), r, True)
                DrawGrid(g, a.AxisY, a.AxisY.MajorGrid, lo(1), hi(1), r, False)

                For Each s As Series In Series
                    If Not InArea(s, a) Then Continue For
                    Dim blnIndexed As Boolean = Indexed(s)
                    Dim j As Integer = If(s.YAxisType = AxisType.Secondary, 2, 1)
                    Dim pts(s.Points.Count - 1) As PointF
                    For i As Integer = 0 To pts.Length - 1
                        Dim y As Double = s.Points(i).YValues(0)
                        If Double.IsNaN(y) Then
                            pts(i) = New PointF(Single.NaN, Single.NaN)
                        Else
                            Dim x As Double = If(blnIndexed, i + 1, s.Points(i).XValue)
                            pts(i) = New PointF(Pos(x, lo(0), hi(0), r.Left, r.Right, a.AxisX.IsReversed),
                                                Pos(y, lo(j), hi(j), r.Bottom, r.Top, axes(j).IsReversed))
                        End If
                    Next
                    lstDrawn.Add(New KeyValuePair(Of Series, PointF())(s, pts))
                    ' A point with Y NaN breaks the line.
                    Using pen As New Pen(If(s.Color.IsEmpty, Color.Black, s.Color), Math.Max(1, s.BorderWidth))
                        Dim lstLine As New List(Of PointF)
                        For i As Integer = 0 To pts.Length
                            If i < pts.Length AndAlso Not Single.IsNaN(pts(i).Y) Then
                                lstLine.Add(pts(i))
                            Else
                                If lstLine.Count > 1 Then g.DrawLines(pen, Reduce(lstLine))
                                lstLine.Clear()
                            End If
                        Next
                    End Using
                Next
                g.ResetClip()
            Next
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim hit As New HitTestResult
            Dim sngBest As Single = 25
            For Each kv As KeyValuePair(Of Series, PointF()) In lstDrawn
                Dim pts() As PointF = kv.Value
                For i As Integer = 0 To Math.Min(pts.Length, kv.Key.Points.Count) - 1
                    Dim dx As Single = pts(i).X - e.X
                    Dim dy As Single = pts(i).Y - e.Y
                    If dx * dx + dy * dy <= sngBest Then
                        sngBest = dx * dx + dy * dy
                        hit.ChartElementType = ChartElementType.DataPoint
                        hit.Series = kv.Key
                        hit.PointIndex = i
                    End If
                Next
            Next
            RaiseEvent GetToolTipText(Me, New ToolTipEventArgs(hit))
        End Sub
    End Class

End Namespace
