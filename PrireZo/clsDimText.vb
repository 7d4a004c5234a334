Option Strict Off
Option Explicit On

''' <summary>
''' A tolerance held as text in both units, e.g. M = " +0.13, -0.00" and i = " +0.005, -0.000".
''' </summary>
Public Class clsDimText
    Public i As String
    Public M As String

    ''' <summary>
    ''' The bare tolerance text of millimetres (DimScale 1) or inches (any other value).
    ''' </summary>
    Public Function ForPrint(ByVal DimScale As Integer) As String
        ForPrint = IIf(DimScale = 1, M, i)
    End Function
End Class
