''' <summary>
''' Record for one grade with its material, sizing and service IDs.
''' </summary>
Public Class clsGradeOfElreria
    Public gotGradeOfElreria As String
    Public gotMaterialID As Integer
    Public gotSizingID As Integer
    Public gotTypeOfServiceID As Integer
    Public gotServiceRecID As Integer

End Class
