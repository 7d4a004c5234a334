''' <summary>
''' Holds two fixed number tables, filled once by the constructor and read by row and column through
''' the two accessor functions. Rows 1 to 8 and columns 1 to 4 are assigned, and index 0 in either
''' dimension is never written, so it reads as 0. Column 1 holds the same ascending values, 3 to 18,
''' in both tables.
''' </summary>
Public Class clsVerticalTurbine
    ''' <summary>
    ''' Declared (8, 4), so each array spans indices 0 to 8 by 0 to 4.
    ''' </summary>
    Private TurbineNWDRGroovI(8, 4) As Single
    Private TurbineNWDRGroovM(8, 4) As Single
    ''' <summary>
    ''' No return type is given, so the entry comes back as an Object. An index outside 0–8 or 0–4
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Public Function TurbineGrooveImperial(ByVal i As Integer, ByVal J As Integer)

        TurbineGrooveImperial = TurbineNWDRGroovI(i, J)
    End Function
    Public Function TurbineGrooveMetric(ByVal i As Integer, ByVal J As Integer)

        TurbineGrooveMetric = TurbineNWDRGroovM(i, J)
    End Function
    ''' <summary>
    ''' Friend, so only code in the same assembly can build the tables. In each table, columns 3 and
    ''' 4 are the same on every row, and column 2 grows with the row and holds its row 4 value from
    ''' there on.
    ''' </summary>
    Friend Sub New()
        'Imperial
        TurbineNWDRGroovI(1, 1) = 3
        TurbineNWDRGroovI(1, 2) = 0.2
        TurbineNWDRGroovI(1, 3) = 0.2
        TurbineNWDRGroovI(1, 4) = 0.12

        TurbineNWDRGroovI(2, 1) = 4
        TurbineNWDRGroovI(2, 2) = 0.25
        TurbineNWDRGroovI(2, 3) = 0.2
        TurbineNWDRGroovI(2, 4) = 0.12

        TurbineNWDRGroovI(3, 1) = 6
        TurbineNWDRGroovI(3, 2) = 0.32
        TurbineNWDRGroovI(3, 3) = 0.2
        TurbineNWDRGroovI(3, 4) = 0.12

        TurbineNWDRGroovI(4, 1) = 8
        TurbineNWDRGroovI(4, 2) = 0.4
        TurbineNWDRGroovI(4, 3) = 0.2
        TurbineNWDRGroovI(4, 4) = 0.12

        TurbineNWDRGroovI(5, 1) = 10
        TurbineNWDRGroovI(5, 2) = 0.4
        TurbineNWDRGroovI(5, 3) = 0.2
        TurbineNWDRGroovI(5, 4) = 0.12

        TurbineNWDRGroovI(6, 1) = 12
        TurbineNWDRGroovI(6, 2) = 0.4
        TurbineNWDRGroovI(6, 3) = 0.2
        TurbineNWDRGroovI(6, 4) = 0.12

        TurbineNWDRGroovI(7, 1) = 16
        TurbineNWDRGroovI(7, 2) = 0.4
        TurbineNWDRGroovI(7, 3) = 0.2
        TurbineNWDRGroovI(7, 4) = 0.12

        TurbineNWDRGroovI(8, 1) = 18
        TurbineNWDRGroovI(8, 2) = 0.4
        TurbineNWDRGroovI(8, 3) = 0.2
        TurbineNWDRGroovI(8, 4) = 0.12
        'Metric 
        TurbineNWDRGroovM(1, 1) = 3
        TurbineNWDRGroovM(1, 2) = 5
        TurbineNWDRGroovM(1, 3) = 5
        TurbineNWDRGroovM(1, 4) = 3

        TurbineNWDRGroovM(2, 1) = 4
        TurbineNWDRGroovM(2, 2) = 6
        TurbineNWDRGroovM(2, 3) = 5
        TurbineNWDRGroovM(2, 4) = 3

        TurbineNWDRGroovM(3, 1) = 6
        TurbineNWDRGroovM(3, 2) = 8
        TurbineNWDRGroovM(3, 3) = 5
        TurbineNWDRGroovM(3, 4) = 3

        TurbineNWDRGroovM(4, 1) = 8
        TurbineNWDRGroovM(4, 2) = 10
        TurbineNWDRGroovM(4, 3) = 5
        TurbineNWDRGroovM(4, 4) = 3

        TurbineNWDRGroovM(5, 1) = 10
        TurbineNWDRGroovM(5, 2) = 10
        TurbineNWDRGroovM(5, 3) = 5
        TurbineNWDRGroovM(5, 4) = 3

        TurbineNWDRGroovM(6, 1) = 12
        TurbineNWDRGroovM(6, 2) = 10
        TurbineNWDRGroovM(6, 3) = 5
        TurbineNWDRGroovM(6, 4) = 3

        TurbineNWDRGroovM(7, 1) = 16
        TurbineNWDRGroovM(7, 2) = 10
        TurbineNWDRGroovM(7, 3) = 5
        TurbineNWDRGroovM(7, 4) = 3

        TurbineNWDRGroovM(8, 1) = 18
        TurbineNWDRGroovM(8, 2) = 10
        TurbineNWDRGroovM(8, 3) = 5
        TurbineNWDRGroovM(8, 4) = 3
    End Sub
End Class
