''' <summary>
''' Plain record classes each hold one row of lookup data as public fields with no behaviour, and
''' each field name starts with a short prefix for its class. Several of the classes carry a grade
''' string and a sizing ID. The grade module's lookup scans clsGradeOfElreria rows for a matching
''' gotSizingID.
''' </summary>
Public Class clsGroovedBearingStyle
    ''Purpose Naming Convention baseXXXX XXXX = tableName+FieldName

    Public gbsGroovedBearingStyle As String
    Public gbsGradeOfElreria As String
    Public gbsSizingID As Integer
    Public gbsTypeOfService As String

End Class

Public Class clsGradeOfElreria
    ''' <summary>
    ''' GetGradeOfElreriaString2 returns this value from the first row whose gotSizingID matches its
    ''' argument, and returns an empty string when no row matches.
    ''' </summary>
    Public gotGradeOfElreria As String
    Public gotMaterialID As Integer
    ''' <summary>
    ''' GetGradeOfElreriaString2 looks rows up by this field. It does not use gotMaterialID.
    ''' </summary>
    Public gotSizingID As Integer
    Public gotTypeOfServiceID As Integer
    Public gotServiceRecID As Integer
End Class

Public Class clsThermalCoefficients
    Public tcoGradeOfElreria As String
    Public tcoMetric As Boolean
    Public tcoMinimumTemp As Double
    Public tcoMaximumTemperature As Double
    Public tcoThermalCoefficient As Double
    Public tcoTemperatureType As Integer
End Class

Public Class clsTypeOfInstallation
    Public toiTypeOfInstallation As String
    Public toiSizingID As Integer
    Public toiGradeOfElreria As String
End Class

Public Class clsTypeOfLubrication
    Public tolTypeOfLubrication As String
    Public tolSizingID As Integer
    Public tolGradeOfElreria As String


    Public tolTypeOfService As String

End Class

Public Class clsTypeOfService
    Public tosServiceRecID As Integer
    Public tosTypeOfService As String
    Public tosSyaccDescription As String
    Public tosSizingID As Integer
    Public tosIsRudder As Boolean


End Class
