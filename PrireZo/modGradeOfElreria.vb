#Region "Imports"
#End Region

Module modGradeOfElreria

#Region "Module Logic"
    '            Question:   What does this module contain?
    '            Answer:     This module contains common logic for the GradeOfElreria table.
#End Region

#Region "GradeOfElreria Methods"

#Region "GradeOfElreria Logic Methods"
    'Question: What does the function GetGradeOfElreriaString2 do?
    'parameter: Integer (GradeOfElreria ID value), Answer: returns a string GradeOfElreria value for the print sheet based upon the GradeOfElreria ID value passed.
    Friend Function GetGradeOfElreriaString2(ByVal intGradeOfElreria As Integer) As String
        ' Returns an empty string when no row matches.
        Dim strGradeOfElreria As String = ""
        Dim tmpGradeOfElreria As clsGradeOfElreria

        ' Read 1-based from 1 to Count. An empty collection skips the loop, and the first matching
        ' row wins.
        For intIndex As Integer = 1 To collGradeOfElreria.Count 'iterate through the collection
            tmpGradeOfElreria = collGradeOfElreria(intIndex)
            If tmpGradeOfElreria.gotSizingID = intGradeOfElreria Then 'if the desired row is found
                strGradeOfElreria = tmpGradeOfElreria.gotGradeOfElreria
                Exit For
            End If
        Next
        tmpGradeOfElreria = Nothing

        Return strGradeOfElreria

    End Function
#End Region

#End Region
End Module
