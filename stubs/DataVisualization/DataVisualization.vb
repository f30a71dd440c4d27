' Stand-in for System.Windows.Forms.DataVisualization.Charting, the chart control, which Mono 6.8 ships as
' an empty shell (adding a chart area, series or point throws NotImplementedException). Only what 003's
' plot form and auxClasses.plotBrain use: a Chart control that paints its series itself with GDI+, as a pie
' (one slice per point, labelled with its name and value) or as bars (one bar per point).
Imports System.Collections.ObjectModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Bar
        Pie
    End Enum

    ''' <summary>The plotting area; the stand-in draws over the whole control.</summary>
    Public Class ChartArea
    End Class

    ''' <summary>The legend; the stand-in writes each point's name beside it instead.</summary>
    Public Class Legend
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Sub AddXY(ByVal xValue As Object, ByVal yValue As Object)
            Add(New DataPoint With {.AxisLabel = CStr(xValue), .YValues = {CDbl(yValue)}})
        End Sub
    End Class

    Public Class Series
        Public Property ChartType As SeriesChartType
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Chart
        Inherits Control

        Private Shared ReadOnly colores As Color() = {Color.SteelBlue, Color.DarkOrange, Color.ForestGreen, Color.Firebrick, Color.MediumPurple, Color.Sienna, Color.HotPink, Color.Gray, Color.Olive, Color.DarkCyan}

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New Collection(Of Charting.Series)

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For Each serie In Series
                If serie.ChartType = SeriesChartType.Pie Then pintarTarta(e.Graphics, serie.Points) Else pintarBarras(e.Graphics, serie.Points)
            Next
        End Sub

        Private Shared Function etiqueta(ByVal punto As DataPoint) As String
            Return punto.AxisLabel & " (" & punto.YValues(0) & ")"
        End Function

        ' Slices clockwise from the top; each label stands outside its slice, at the slice's middle.
        Private Sub pintarTarta(ByVal g As Graphics, ByVal puntos As DataPointCollection)
            Dim total = puntos.Sum(Function(p) p.YValues(0))
            If total <= 0 Then Exit Sub
            Dim radio = Math.Min(Width, Height) * 0.3F
            Dim centro As New PointF(Width / 2.0F, Height / 2.0F)
            Dim inicio = -90.0F
            Using texto As New SolidBrush(ForeColor)
                For i = 0 To puntos.Count - 1
                    Dim barrido = CSng(360 * puntos(i).YValues(0) / total)
                    Using pincel As New SolidBrush(colores(i Mod colores.Length))
                        g.FillPie(pincel, centro.X - radio, centro.Y - radio, radio * 2, radio * 2, inicio, barrido)
                    End Using
                    Dim angulo = (inicio + barrido / 2) * Math.PI / 180
                    Dim rotulo = etiqueta(puntos(i))
                    Dim medida = g.MeasureString(rotulo, Font)
                    Dim x = CSng(centro.X + Math.Cos(angulo) * (radio + 10))
                    Dim y = CSng(centro.Y + Math.Sin(angulo) * (radio + 10))
                    If Math.Cos(angulo) < 0 Then x -= medida.Width
                    g.DrawString(rotulo, Font, texto, x, y - medida.Height / 2)
                    inicio += barrido
                Next
            End Using
        End Sub

        ' One horizontal bar per point, from the top, the name at its left and the value at its end.
        Private Sub pintarBarras(ByVal g As Graphics, ByVal puntos As DataPointCollection)
            If puntos.Count = 0 Then Exit Sub
            Dim maximo = puntos.Max(Function(p) p.YValues(0))
            Dim margen = puntos.Max(Function(p) g.MeasureString(p.AxisLabel, Font).Width) + 20
            Dim ancho = Width - margen - g.MeasureString(maximo.ToString(), Font).Width - 30
            Dim alto = Math.Min(40.0F, (Height - 20) / CSng(puntos.Count))
            Using texto As New SolidBrush(ForeColor)
                For i = 0 To puntos.Count - 1
                    Dim valor = puntos(i).YValues(0)
                    Dim y = 10 + i * alto
                    Dim largo = If(maximo > 0, CSng(ancho * valor / maximo), 0)
                    Dim medida = g.MeasureString(puntos(i).AxisLabel, Font)
                    g.DrawString(puntos(i).AxisLabel, Font, texto, margen - 10 - medida.Width, y + (alto - medida.Height) / 2)
                    Using pincel As New SolidBrush(colores(i Mod colores.Length))
                        g.FillRectangle(pincel, margen, y + alto * 0.15F, largo, alto * 0.7F)
                    End Using
                    g.DrawString(valor.ToString(), Font, texto, margen + largo + 5, y + (alto - medida.Height) / 2)
                Next
            End Using
        End Sub

    End Class

End Namespace
