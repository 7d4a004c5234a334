''' <summary>
''' Lookups over collThermalCoefficients, which is Nothing until LoadDataFile has run.
''' </summary>
Module modThermalCoefficients

    ''' <summary>
    ''' These values must match those assigned when F6 is read, and -1 marks an unrecognised type.
    ''' </summary>
    Friend Enum e_TemperatureType
        Cold = 0
        Low = 1
        High = 2
    End Enum

    ''' <summary>
    ''' Returns 0 when no row matches. Both ends of a band are inclusive and the loop does not stop
    ''' at a match, so the last matching row in file order wins. With bands 0 to 50 and 50 to 100, a
    ''' temperature of 50 returns the second band's coefficient.
    ''' </summary>
    Friend Function GetThermalCoefficientByTemperature(ByVal intGradeOfElreriaID As Integer, _
                                                       ByVal dblTemperature As Double) As Object

        Dim i As Integer
        Dim clsTmp As clsThermalCoefficients
        Dim strGrade As String

        ' set default value for returned value
        GetThermalCoefficientByTemperature = 0

        ' get the grade of elreria string
        strGrade = GetGradeOfElreriaString2(intGradeOfElreriaID)

        ' loop through all thermal coefficient classes in the collection
        For i = 1 To collThermalCoefficients.Count

            clsTmp = collThermalCoefficients(i)

            ' check for special ref and then the type and search
            If strGrade = clsTmp.tcoGradeOfElreria And _
               dblTemperature >= clsTmp.tcoMinimumTemp And _
               dblTemperature <= clsTmp.tcoMaximumTemperature Then

                GetThermalCoefficientByTemperature = clsTmp.tcoThermalCoefficient
            End If
        Next

        ' set local variables to nothing
        clsTmp = Nothing

        Exit Function

    End Function

    ''' <summary>
    ''' Returns 0 when no row matches. If several rows share the grade and type, the last one in
    ''' file order wins.
    ''' </summary>
    Friend Function GetThermalCoefficientByTemperatureType(ByVal intGradeOfElreriaID As Integer, _
                                                           ByVal intTemperatureType As Integer) As Object

        Dim i As Integer
        Dim clsTmp As clsThermalCoefficients
        Dim strGrade As String

        ' set default value for returned value
        GetThermalCoefficientByTemperatureType = 0

        ' get the grade of elreria string
        strGrade = GetGradeOfElreriaString2(intGradeOfElreriaID)

        ' loop through all thermal coefficient classes in the collection
        For i = 1 To collThermalCoefficients.Count

            clsTmp = collThermalCoefficients(i)

            ' check for special ref and then the type and search
            If strGrade = clsTmp.tcoGradeOfElreria And _
               intTemperatureType = clsTmp.tcoTemperatureType Then

                GetThermalCoefficientByTemperatureType = clsTmp.tcoThermalCoefficient
            End If
        Next

        ' set local variables to nothing
        clsTmp = Nothing

        Exit Function

    End Function

End Module
