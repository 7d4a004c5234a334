''' <summary>
''' Record linking a grooved bearing style to its grade, sizing ID and service type.
''' </summary>
Public Class clsGroovedBearingStyle
    Public gbsGroovedBearingStyle As String
    Public gbsGradeOfElreria As String
    Public gbsSizingID As Integer
    Public gbsTypeOfService As String

End Class
