' Stand-in for the MSChart ActiveX control, which is reached through COM and can't be had here.
' It keeps the values that the form hands it and paints them as a plain XY line chart:
' column 1 is x, column 2 is y, the points joined in row order.
Namespace MSChart20Lib

    Public Enum VtChAxisId
        VtChAxisIdX = 0
        VtChAxisIdY = 1
    End Enum

    Public Enum VtChScaleType
        VtChScaleTypeLinear = 0
    End Enum

    Public Class VtFont
        Public Property Size As Single = 10
    End Class

    Public Class Title
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property VtFont As New VtFont
    End Class

    Public Class AxisScale
        Public Property [Type] As VtChScaleType
    End Class

    Public Class Axis
        Public ReadOnly Property AxisTitle As New Title
        Public ReadOnly Property AxisScale As New AxisScale
    End Class

    Public Class Plot
        Private ReadOnly Axes() As Axis = {New Axis, New Axis}
        Public Property UniformAxis As Boolean

        Public ReadOnly Property Axis(ByVal axisId As VtChAxisId) As Axis
            Get
                Return Axes(axisId)
            End Get
        End Property
    End Class

    ' Rows and columns are counted from 1.
    Public Class DataGrid
        Friend Values(-1, -1) As Double
        Friend Event Changed()

        Friend Sub Resize(ByVal rowCount As Integer, ByVal columnCount As Integer)
            ReDim Values(rowCount - 1, columnCount - 1)
            RaiseEvent Changed()
        End Sub

        ''' <summary>
        ''' The nullFlag argument is ignored here, so every point is stored as a plain value,
        ''' whereas in MSChart a nonzero flag marks the point as null.
        ''' </summary>
        Public Sub SetData(ByVal row As Short, ByVal column As Short, ByVal dataPoint As Double, ByVal nullFlag As Short)
            Values(row - 1, column - 1) = dataPoint
            RaiseEvent Changed()
        End Sub

        Public Sub GetData(ByVal row As Short, ByVal column As Short, ByRef dataPoint As Double, ByRef nullFlag As Short)
            dataPoint = Values(row - 1, column - 1)
            ' This stub always reports a non-null point, whereas MSChart reports the null state
            ' stored for that point.
            nullFlag = 0
        End Sub
    End Class

End Namespace

Namespace AxMSChart20Lib

    Public Class AxMSChart
        Inherits Control
        Implements ISupportInitialize

        Public Property DataSource As Object
        Public Property OcxState As AxHost.State
        Public Property ShowLegend As Boolean
        Public ReadOnly Property Title As New MSChart20Lib.Title
        Public ReadOnly Property Plot As New MSChart20Lib.Plot
        Public ReadOnly Property DataGrid As New MSChart20Lib.DataGrid

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
            AddHandler DataGrid.Changed, AddressOf Invalidate
        End Sub

        Public Property RowCount As Short
            Get
                Return DataGrid.Values.GetLength(0)
            End Get
            Set(ByVal value As Short)
                DataGrid.Resize(value, ColumnCount)
            End Set
        End Property

        Public Property ColumnCount As Short
            Get
                Return DataGrid.Values.GetLength(1)
            End Get
            Set(ByVal value As Short)
                DataGrid.Resize(RowCount, value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim area = New Rectangle(60, 30, Width - 80, Height - 70)
            DrawTitle(g, Title, New Rectangle(0, 5, Width, 20))
            DrawTitle(g, Plot.Axis(MSChart20Lib.VtChAxisId.VtChAxisIdX).AxisTitle, New Rectangle(area.Left, area.Bottom + 18, area.Width, 20))
            DrawTitle(g, Plot.Axis(MSChart20Lib.VtChAxisId.VtChAxisIdY).AxisTitle, New Rectangle(0, area.Top - 20, 120, 20))
            g.DrawRectangle(Pens.Gray, area)
            If RowCount = 0 Or ColumnCount < 2 Then Exit Sub

            ' Both scales span the data, and y also spans 0 so that the base line shows.
            Dim xs = Enumerable.Range(0, RowCount).Select(Function(r) DataGrid.Values(r, 0)).ToArray()
            Dim ys = Enumerable.Range(0, RowCount).Select(Function(r) DataGrid.Values(r, 1)).ToArray()
            Dim xMin = xs.Min(), xMax = xs.Max()
            Dim yMin = Math.Min(ys.Min(), 0), yMax = Math.Max(ys.Max(), 0)
            If xMax = xMin Then xMax = xMin + 1
            If yMax = yMin Then yMax = yMin + 1
            Dim toPoint = Function(px As Double, py As Double) New PointF(
                CSng(area.Left + (px - xMin) / (xMax - xMin) * area.Width),
                CSng(area.Bottom - (py - yMin) / (yMax - yMin) * area.Height))

            g.DrawLine(Pens.Gray, toPoint(xMin, 0), toPoint(xMax, 0))
            g.DrawString(yMax.ToString(), Font, Brushes.Black, 2, area.Top)
            g.DrawString(yMin.ToString(), Font, Brushes.Black, 2, area.Bottom - Font.Height)
            g.DrawString(xMin.ToString(), Font, Brushes.Black, area.Left, area.Bottom + 2)
            g.DrawString(xMax.ToString(), Font, Brushes.Black, area.Right - 30, area.Bottom + 2)
            Using line As New Pen(Color.Blue, 2)
                g.DrawLines(line, Enumerable.Range(0, RowCount).Select(Function(r) toPoint(xs(r), ys(r))).ToArray())
            End Using
        End Sub

        Private Sub DrawTitle(ByVal g As Graphics, ByVal title As MSChart20Lib.Title, ByVal bounds As Rectangle)
            If title.Visible Then
                Using font As New Font(Me.Font.FontFamily, title.VtFont.Size), centred As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(title.Text, font, Brushes.Black, bounds, centred)
                End Using
            End If
        End Sub
    End Class

End Namespace
