Imports System.Windows.Forms.DataVisualization.Charting

Module FAHSM2
    Public Class SChartContoller
        Public chart As Chart
        Public userFinal As Double
        Public Age_start As Double = 0
        Public Age_step As Double = 1 / 12
        Public birthday As String
        Public drawsGrowthChart_perYear As Boolean
        Public SampleID As String
        Public SampleTG As String

        Public Sub New(ByVal chart As Chart)
            Me.chart = chart
        End Sub
        Public Sub setType(ByVal type As String)
        End Sub
        Public Sub setBasicDataFromFile(ByVal path As String)
        End Sub
        Public Sub drawBasicChart()
        End Sub
        Public Sub drawUserChart(ByVal path As String)
        End Sub
        Public Function drawSampleFromID(ByVal h_ex As String, ByVal i_ex As String, ByVal id As String) As String
            Return ""
        End Function
    End Class
End Module
