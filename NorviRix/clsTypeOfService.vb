''' <summary>
''' Record for one service type: record ID, name, description, sizing ID and rudder flag.
''' </summary>
Public Class clsTypeOfService
    Public tosServiceRecID As Integer
    Public tosTypeOfService As String
    Public tosSyaccDescription As String
    Public tosSizingID As Integer
    Public tosIsRudder As Boolean

End Class
