' Shows a chart of either application report rows or URL records, depending on which constructor
' built the form. Each constructor stores one data list and a chart type. On Load, the form passes
' the filled list, its current size and the style to the plotBrain helper, then docks the returned
' chart to fill itself.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class plot
    Property appData() As System.Collections.Generic.List(Of DAL.applicationReportRow)
    Property internetData() As System.Collections.Generic.List(Of DAL.urlStruct)

    Property brain() As auxClasses.plotBrain = New auxClasses.plotBrain
    Property style() As SeriesChartType

    Public Sub New(ByVal pData As System.Collections.Generic.List(Of DAL.applicationReportRow), _
                    ByVal pStyle As SeriesChartType)
        InitializeComponent()
        Me.appData = pData
        Me.style = pStyle
    End Sub

    Public Sub New(ByVal pData As System.Collections.Generic.List(Of DAL.urlStruct), _
                    ByVal pStyle As SeriesChartType)
        InitializeComponent()
        Me.internetData = pData
        Me.style = pStyle
    End Sub

    Private Sub plot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim chart As Chart
        ' Each constructor sets only one list, so a non-Nothing internetData means the URL
        ' constructor was used and appData stays Nothing.
        If Me.internetData IsNot Nothing Then
            chart = brain.createChart(Me.internetData, Me.Width, Me.Height, style)
        Else
            chart = brain.createChart(Me.appData, Me.Width, Me.Height, style)
        End If
        ' The chart is first sized from Width and Height, and docking to Fill then keeps it
        ' resizing with the form.
        chart.Dock = DockStyle.Fill
        Me.Controls.Add(chart)
    End Sub

End Class
