Imports System.Windows.Forms.DataVisualization.Charting

Module FAHSM4
    Public Class SChartContoller2
        Public chart As Chart
        Public Sub New(ByVal chart As Chart)
            Me.chart = chart
        End Sub
        Public Sub setType(ByVal type As String)
        End Sub
        Public Sub drawUserChart(ByVal path As String)
        End Sub
    End Class
End Module
