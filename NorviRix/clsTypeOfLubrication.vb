''' <summary>
''' Record linking a lubrication type to its sizing ID, grade and service type.
''' </summary>
Public Class clsTypeOfLubrication
    Public tolTypeOfLubrication As String
    Public tolSizingID As Integer
    Public tolGradeOfElreria As String
    Public tolTypeOfService As String
End Class
