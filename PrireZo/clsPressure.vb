Option Strict Off
Option Explicit On

''' <summary>
''' Holds one pressure in both MPa and psi. Setting either unit rewrites the other.
''' </summary>
Public Class clsPressure
    Private mvarM As Single 'local copy, MPa
    Private mvarP As Single 'local copy, psi

    Private mvarMLen As Integer
    Private mvarPLen As Integer

    Private mvarText As String

    Public Sub SetDecLenM(ByVal MLen As Integer)
        mvarMLen = MLen
    End Sub
    Public Sub SetDecLenP(ByVal PLen As Integer)
        mvarPLen = PLen
    End Sub

    Public Sub SetText(ByVal vData As String)
        mvarText = vData
    End Sub

    Public Function GetM() As Single
        GetM = mvarM
    End Function

    Public Sub SetM(ByVal vData As Single)
        mvarM = vData
        'Automatically convert MPa to psi
        mvarP = vData / 0.006894757
    End Sub

    Public Sub SetP(ByVal vData As Single)
        mvarP = vData
        'Automatically convert psi to MPa
        mvarM = vData * 0.006894757
    End Sub

    ''' <summary>
    ''' The value with its unit: MPa for DimScale 1, psi for any other value.
    ''' </summary>
    Public Function DoScreenPrint(ByVal DimScale As Integer) As String
        If DimScale = 1 Then
            DoScreenPrint = FormatDecimals(mvarM, mvarMLen) & " MPa"
        Else
            DoScreenPrint = FormatDecimals(mvarP, mvarPLen) & " psi"
        End If
    End Function
End Class
