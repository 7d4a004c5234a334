''' <summary>
''' Record holding one thermal coefficient for a grade, with a metric flag, a minimum–maximum
''' temperature range and a temperature type number.
''' </summary>
Public Class clsThermalCoefficients
    Public tcoGradeOfElreria As String
    Public tcoMetric As Boolean
    Public tcoMinimumTemp As Double
    Public tcoMaximumTemperature As Double
    Public tcoThermalCoefficient As Double
    Public tcoTemperatureType As Integer
End Class
