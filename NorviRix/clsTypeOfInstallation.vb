''' <summary>
''' Record linking an installation type name to its sizing ID and grade.
''' </summary>
Public Class clsTypeOfInstallation
    Public toiTypeOfInstallation As String
    Public toiSizingID As Integer
    Public toiGradeOfElreria As String


End Class
