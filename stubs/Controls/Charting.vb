' Stand-in for the Chart control of System.Windows.Forms.DataVisualization, whose Mono build throws
' NotImplementedException once a series is added: only the members that Karteikarte uses. It draws
' each series' points as a line across the control, scaled to all points shown.

Namespace System.Windows.Forms.DataVisualization.Charting
    Public Enum SeriesChartType
        Line
    End Enum

    Public Class Chart
        Inherits Control

        Public ReadOnly Property Series As New SeriesCollection

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim All = Series.SelectMany(Function(s) s.Points).ToList()
            If All.Count = 0 Then Return
            Dim MinX = All.Min(Function(p) p.X), MaxX = All.Max(Function(p) p.X)
            Dim MinY = All.Min(Function(p) p.Y), MaxY = All.Max(Function(p) p.Y)
            Dim Area As New RectangleF(40, 20, Width - 50, Height - 30)
            Dim Place = Function(p As PointF) New PointF(
                Area.Left + If(MaxX = MinX, Area.Width / 2, (p.X - MinX) / (MaxX - MinX) * Area.Width),
                Area.Bottom - If(MaxY = MinY, Area.Height / 2, (p.Y - MinY) / (MaxY - MinY) * Area.Height))
            e.Graphics.DrawRectangle(Pens.Gray, Area.X, Area.Y, Area.Width, Area.Height)
            e.Graphics.DrawString(MaxY.ToString(), Font, Brushes.Black, 0, Area.Top)
            e.Graphics.DrawString(MinY.ToString(), Font, Brushes.Black, 0, Area.Bottom - Font.Height)
            Dim Colors = {Color.Blue, Color.Red, Color.Green}
            For i = 0 To Series.Count - 1
                Dim Pen As New Pen(Colors(i Mod Colors.Length), 2)
                e.Graphics.DrawString(Series(i).Name, Font, Pen.Brush, Area.Left + 80 * i, 2)
                Dim Points = Series(i).Points.Select(Place).ToArray()
                If Points.Length > 1 Then e.Graphics.DrawLines(Pen, Points)
                For Each p In Points
                    e.Graphics.FillEllipse(Pen.Brush, p.X - 3, p.Y - 3, 6, 6)
                Next
            Next
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collections.ObjectModel.Collection(Of Series)

        Default Public Overloads ReadOnly Property Item(Name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = Name)
            End Get
        End Property
    End Class

    Public Class Series
        Public Property Name As String
        ''' <summary>
        ''' Stored but ignored: OnPaint draws every series as a line, unlike the real Series, which
        ''' renders by its chart type (Column by default).
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class DataPointCollection
        Inherits List(Of PointF)

        Public Sub AddXY(X As Double, Y As Double)
            ' Values shrink to Single and nothing is returned, whereas the real AddXY keeps
            ' Doubles and returns the new point's index.
            Add(New PointF(CSng(X), CSng(Y)))
        End Sub
    End Class
End Namespace
