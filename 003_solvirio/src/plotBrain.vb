Imports System.Windows.Forms.DataVisualization.Charting

Namespace Global.auxClasses

    ''' <summary>
    ''' Builds the charts of the plot form: one point per application or per web host, sized by its
    ''' number of report rows.
    ''' </summary>
    Public Class plotBrain

        Public Function createChart(ByVal rows As List(Of DAL.applicationReportRow), ByVal width As Integer, ByVal height As Integer, ByVal style As SeriesChartType) As Chart
            Return createChart(rows.ConvertAll(Function(r) r.Proceso), width, height, style)
        End Function

        Public Function createChart(ByVal rows As List(Of DAL.urlStruct), ByVal width As Integer, ByVal height As Integer, ByVal style As SeriesChartType) As Chart
            Return createChart(rows.ConvertAll(Function(r) r._host), width, height, style)
        End Function

        Private Function createChart(ByVal names As List(Of String), ByVal width As Integer, ByVal height As Integer, ByVal style As SeriesChartType) As Chart
            Dim chart As New Chart With {.Width = width, .Height = height}
            chart.ChartAreas.Add(New ChartArea)
            chart.Legends.Add(New Legend)
            Dim serie As New Series With {.ChartType = style}
            For Each group In names.GroupBy(Function(n) n)
                serie.Points.AddXY(group.Key, group.Count)
            Next
            chart.Series.Add(serie)
            Return chart
        End Function

    End Class

End Namespace
