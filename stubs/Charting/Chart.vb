' Stand-in for System.Windows.Forms.DataVisualization's Chart, whose Mono build throws
' NotImplementedException. It holds only the members that VelroTro calls, and hands the drawing
' on to ZedGraph: each series as a line, the strip lines as coloured bands with their text, the
' titles and the point labels, in the colours that the code sets.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports ZedGraph

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Series As New SeriesCollection

        Private Shared ReadOnly Palette As Color() = {Color.DodgerBlue, Color.Orange, Color.LimeGreen, Color.Magenta, Color.Cyan, Color.Gold}
        Private Initializing As Boolean
        ' The code changes the chart through plain properties, so the chart is drawn again from
        ' them four times a second.
        Private WithEvents RedrawTimer As New Timer With {.Interval = 250, .Enabled = True}

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            Invalidate()
        End Sub

        Private Sub RedrawTimer_Tick(sender As Object, e As EventArgs) Handles RedrawTimer.Tick
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then RedrawTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' Only the first chart area is drawn, while the real Chart lays out and draws every
            ' area in ChartAreas.
            If Initializing OrElse ChartAreas.Count = 0 OrElse Width < 10 OrElse Height < 10 Then Return
            Dim area = ChartAreas(0)
            Dim pane As New GraphPane(New RectangleF(0, 0, Width, Height), "", area.AxisX.Title, area.AxisY.Title)
            pane.IsFontsScaled = False
            pane.Border.IsVisible = False
            pane.Fill = New Fill(BackColor)
            pane.Chart.Fill = New Fill(area.BackColor)
            pane.Chart.Border.IsVisible = False
            pane.Legend.IsVisible = Legends.Count > 0
            pane.Title.IsVisible = Titles.Count > 0
            ' Only the first title is shown, where the real Chart draws every title in Titles.
            If Titles.Count > 0 Then
                pane.Title.Text = Titles(0).Text
                SetFont(pane.Title.FontSpec, Titles(0).Font, Titles(0).ForeColor)
            End If
            area.AxisX.DrawOn(pane.XAxis)
            area.AxisY.DrawOn(pane.YAxis)
            pane.Y2Axis.IsVisible = False

            For Each strip In area.AxisY.StripLines
                Dim band As New BoxObj(0, strip.IntervalOffset + strip.StripWidth, 1, strip.StripWidth, strip.BackColor, strip.BackColor)
                band.Location.CoordinateFrame = CoordType.XChartFractionYScale
                band.ZOrder = ZOrder.E_BehindCurves
                band.IsClippedToChartRect = True
                pane.GraphObjList.Add(band)
                Dim below = strip.TextLineAlignment = StringAlignment.Far
                Dim label As New TextObj(strip.Text, If(strip.TextAlignment = StringAlignment.Near, 0.01, 0.99),
                                         If(below, strip.IntervalOffset, strip.IntervalOffset + strip.StripWidth), CoordType.XChartFractionYScale,
                                         If(strip.TextAlignment = StringAlignment.Near, AlignH.Left, AlignH.Right), If(below, AlignV.Top, AlignV.Bottom))
                SetFont(label.FontSpec, strip.Font, strip.ForeColor)
                label.IsClippedToChartRect = True
                pane.GraphObjList.Add(label)
            Next

            For i = 0 To Series.Count - 1
                Dim run = Series(i)
                Dim points As New PointPairList()
                For Each point In run.Points
                    points.Add(point.XValue, point.YValues(0))
                    If Not String.IsNullOrEmpty(point.Label) Then
                        Dim label As New TextObj(point.Label, point.XValue, point.YValues(0), CoordType.AxisXYScale, AlignH.Right, AlignV.Bottom)
                        SetFont(label.FontSpec, Font, point.LabelForeColor)
                        pane.GraphObjList.Add(label)
                    End If
                Next
                ' ChartType is never read. Every series is drawn as a line in a colour taken from
                ' Palette by its index. The real Chart draws each series by its own chart type and
                ' colour.
                Dim line = pane.AddCurve(run.Name, points, Palette(i Mod Palette.Length), SymbolType.None)
                line.Line.Width = run.BorderWidth
            Next

            pane.AxisChange(e.Graphics)
            pane.Draw(e.Graphics)
        End Sub

        Friend Shared Sub SetFont(spec As FontSpec, font As Font, color As Color)
            If font IsNot Nothing Then
                ' ZedGraph sizes fonts in pixels; the code gives points.
                spec.Family = font.Name
                spec.Size = font.SizeInPoints * 96 / 72
            End If
            spec.FontColor = color
            ' Bold is always switched off, so a bold font is drawn regular, unlike the real Chart,
            ' which keeps the font's style.
            spec.IsBold = False
            spec.Border.IsVisible = False
            spec.Fill.IsVisible = False
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property BackColor As Color = Color.White
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
    End Class

    Public Class Axis
        ' NaN leaves the end of the axis to the data, as the real chart does.
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property LineColor As Color = Color.Black
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color = Color.Black
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid With {.Enabled = True}
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark With {.Enabled = True}
        Public ReadOnly Property MinorTickMark As New TickMark
        Public ReadOnly Property StripLines As New Collection(Of StripLine)

        Friend Sub DrawOn(axis As ZedGraph.Axis)
            axis.Scale.Min = Minimum
            axis.Scale.MinAuto = Double.IsNaN(Minimum)
            axis.Scale.Max = Maximum
            axis.Scale.MaxAuto = Double.IsNaN(Maximum)
            axis.Color = LineColor
            Chart.SetFont(axis.Title.FontSpec, TitleFont, TitleForeColor)
            axis.Scale.IsVisible = LabelStyle.Enabled
            axis.Scale.FontSpec.FontColor = LabelStyle.ForeColor
            axis.MajorGrid.IsVisible = MajorGrid.Enabled
            axis.MajorGrid.Color = MajorGrid.LineColor
            axis.MinorGrid.IsVisible = MinorGrid.Enabled
            axis.MinorGrid.Color = MinorGrid.LineColor
            axis.MajorTic.IsAllTics = MajorTickMark.Enabled
            axis.MinorTic.IsAllTics = MinorTickMark.Enabled
        End Sub
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean
    End Class

    ' A band across the chart at IntervalOffset, StripWidth high. The code only draws single
    ' strips (Interval 0), so the strip is not repeated.
    Public Class StripLine
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property StripWidth As Double
        Public Property Text As String = ""
        Public Property TextAlignment As StringAlignment = StringAlignment.Far
        Public Property TextLineAlignment As StringAlignment = StringAlignment.Near
        Public Property Font As Font
        Public Property BackColor As Color
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class Title
        Public Property Text As String
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font
    End Class

    Public Class TitleCollection
        Inherits Collection(Of Title)

        Public Overloads Function Add(text As String) As Title
            Dim title As New Title With {.Text = text}
            Add(title)
            Return title
        End Function
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartType As SeriesChartType
        Public Property BorderWidth As Integer = 1
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        ' Series names are unique: a name already in use throws, as in the real chart.
        Public Overloads Function Add(name As String) As Series
            If IndexOf(name) >= 0 Then Throw New ArgumentException("A series named '" & name & "' already exists.")
            Dim series As New Series With {.Name = name}
            Add(series)
            Return series
        End Function

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Dim index = IndexOf(name)
                If index < 0 Then Throw New ArgumentException("No series named '" & name & "'.")
                Return Me(index)
            End Get
        End Property

        Private Overloads Function IndexOf(name As String) As Integer
            For i = 0 To Count - 1
                If Me(i).Name = name Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property Label As String = ""
        Public Property LabelForeColor As Color = Color.Black
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>
        ''' Returns nothing here, while the real AddXY returns the index of the new point.
        ''' </summary>
        Public Sub AddXY(xValue As Double, yValue As Double)
            Add(New DataPoint With {.XValue = xValue, .YValues = {yValue}})
        End Sub
    End Class

End Namespace
