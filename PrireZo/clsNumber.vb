Option Strict Off
Option Explicit On

''' <summary>
''' A labelled plain number (IDs, counts, factors). The value is kept as set, not rounded; only the
''' screen text is rounded to the decimal length.
''' </summary>
Public Class clsNumber
    Private mvarValue As Double
    Private mvarText As String
    Private mvarLen As Integer

    Public Sub SetText(ByVal vData As String)
        mvarText = vData
    End Sub

    Public Sub SetDecLen(ByVal vLen As Integer)
        mvarLen = vLen
    End Sub

    Public Function GetValue() As Double
        GetValue = mvarValue
    End Function

    Public Sub SetValue(ByVal vData As Double)
        mvarValue = vData
    End Sub

    Public Function DoScreenPrint() As String
        DoScreenPrint = FormatDecimals(mvarValue, mvarLen)
    End Function
End Class
