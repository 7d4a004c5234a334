''' <summary>
''' Holds a single-precision value with a label and a unit string through get/set pairs. ForPrint
''' joins the label and the value, with Trim removing the leading space that Str gives non-negative
''' numbers.
''' </summary>
Public Class clsTime
    Private mvarValue As Single
    Private mvarText As String
    Private mvarUnit As String
    Public Function GetUnit() As String
        GetUnit = mvarUnit
    End Function

    Public Sub SetUnit(ByVal vData As String)
        mvarUnit = vData
    End Sub
    Public Function GetText() As String
        GetText = mvarText
    End Function

    Public Sub SetText(ByVal vData As String)
        mvarText = vData
    End Sub

    Public Function GetValue() As Single
        GetValue = mvarValue
    End Function

    Public Sub SetValue(ByVal vData As Single)
        mvarValue = vData
    End Sub
    Public Function ForPrint() As String
        ForPrint = mvarText & ": " & Trim(Str(GetValue()))
    End Function
    Public Sub DoPrint()
    End Sub
    Public Sub DoScreenPrint(ByRef bob)
    End Sub
End Class
