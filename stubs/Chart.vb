'Stand-in (stubs/) für System.Windows.Forms.DataVisualization.Charting: Monos Chart wirft
'NotImplementedException bei ChartAreas.Add und Series.Add, und kein Paket liefert ein brauchbares.
'Nur die Members, die das Programm aufruft. Zeichnet jede aktive Series als Linie im Achsenbereich
'ihrer ChartArea, mit den Punkt-Labels.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Public ReadOnly ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Series As New SeriesCollection(Me)

        Public Sub New()
            Me.DoubleBuffered = True
            Me.BackColor = Color.White
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Exit Sub
            ' Only the first ChartArea is drawn, inside fixed pixel margins. The real Chart lays
            ' out each of its areas itself.
            Dim ax As ChartArea = ChartAreas(0)
            Dim rect As New Rectangle(40, 10, Width - 50, Height - 35)
            If rect.Width < 10 Or rect.Height < 10 Then Exit Sub
            Dim g As Graphics = e.Graphics
            Dim dblX, dblY As Double
            'Gitter mit Beschriftung
            dblX = ax.AxisX.Minimum
            While ax.AxisX.Interval > 0 And dblX <= ax.AxisX.Maximum
                Dim p As PointF = ax.ToPixel(rect, dblX, ax.AxisY.Minimum)
                g.DrawLine(Pens.LightGray, p.X, rect.Top, p.X, rect.Bottom)
                g.DrawString(dblX.ToString(), Font, Brushes.Black, p.X - 8, rect.Bottom + 2)
                dblX = dblX + ax.AxisX.Interval
            End While
            dblY = ax.AxisY.Minimum
            While ax.AxisY.Interval > 0 And dblY <= ax.AxisY.Maximum
                Dim p As PointF = ax.ToPixel(rect, ax.AxisX.Minimum, dblY)
                g.DrawLine(Pens.LightGray, rect.Left, p.Y, rect.Right, p.Y)
                g.DrawString(dblY.ToString(), Font, Brushes.Black, 2, p.Y - 7)
                dblY = dblY + ax.AxisY.Interval
            End While
            g.DrawRectangle(Pens.Black, rect)
            'Series als Linien
            Dim colors() As Color = {Color.Red, Color.Blue, Color.Green, Color.Orange}
            g.SetClip(rect)
            For I As Integer = 0 To Series.Count - 1
                If Not Series(I).Enabled Then Continue For
                Using pen As New Pen(colors(I Mod colors.Length), 2)
                    Dim pLast As PointF
                    For K As Integer = 0 To Series(I).Points.Count - 1
                        Dim pt As DataPoint = Series(I).Points(K)
                        Dim p As PointF = ax.ToPixel(rect, pt.XValue, pt.YValues(0))
                        If K > 0 Then g.DrawLine(pen, pLast, p)
                        If pt.Label <> "" Then g.DrawString(pt.Label, Font, Brushes.Black, p.X + 3, p.Y)
                        pLast = p
                    Next K
                End Using
            Next I
        End Sub
    End Class

    Public Class ChartArea
        Public ReadOnly AxisX As New Axis
        Public ReadOnly AxisY As New Axis
        Public ReadOnly CursorX As New Cursor
        Public ReadOnly CursorY As New Cursor

        Friend Function ToPixel(ByVal rect As Rectangle, ByVal dblX As Double, ByVal dblY As Double) As PointF
            Dim dblW As Double = AxisX.Maximum - AxisX.Minimum
            Dim dblH As Double = AxisY.Maximum - AxisY.Minimum
            If dblW <= 0 Then dblW = 1
            If dblH <= 0 Then dblH = 1
            Return New PointF(CSng(rect.Left + (dblX - AxisX.Minimum) / dblW * rect.Width), _
                              CSng(rect.Bottom - (dblY - AxisY.Minimum) / dblH * rect.Height))
        End Function
    End Class

    Public Class Axis
        ''' <summary>
        ''' The fixed defaults here are 0, 100 and 10. In the real Axis, Minimum and Maximum default
        ''' to NaN and Interval to 0, which means automatic scaling. Code that relies on
        ''' auto-scaling therefore sees fixed axes in this stub.
        ''' </summary>
        Public Minimum As Double = 0
        Public Maximum As Double = 100
        Public Interval As Double = 10
    End Class

    Public Class Cursor
        Public IsUserEnabled As Boolean
        Public IsUserSelectionEnabled As Boolean
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly chartOwner As Chart

        Friend Sub New(ByVal chart As Chart)
            chartOwner = chart
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Points.chartOwner = chartOwner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Series
        Public ReadOnly Points As New DataPointCollection
        Public Enabled As Boolean = True
        Public LegendText As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend chartOwner As Chart

        ''' <summary>
        ''' This returns nothing, unlike the real AddXY, which returns the index of the added point.
        ''' </summary>
        Public Sub AddXY(ByVal xValue As Double, ByVal yValue As Double)
            Add(New DataPoint With {.XValue = xValue, .YValues = New Double() {yValue}})
        End Sub

        'Neue Punkte sofort zeigen
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            If chartOwner IsNot Nothing Then chartOwner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If chartOwner IsNot Nothing Then chartOwner.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public XValue As Double
        Public YValues() As Double
        Public Label As String = ""
    End Class

End Namespace
