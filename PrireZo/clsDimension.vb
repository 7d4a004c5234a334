Option Strict Off
Option Explicit On

''' <summary>
''' Holds one length in both millimetres and inches. With AutoConvert on, setting either unit
''' rewrites the other (25.4 mm to the inch); with it off each unit keeps its own value.
''' </summary>
Public Class clsDimension

    'local variable(s) to hold property value(s)
    Private mvarM As Single 'local copy, millimetres
    Private mvarI As Single 'local copy, inches

    Private mvarILen As Integer
    Private mvarMLen As Integer

    Private mvarText As String
    Private mvarAutoConvert As Boolean 'local copy

    Public Sub SetDecLenM(ByVal MLen As Integer)
        mvarMLen = MLen
    End Sub
    Public Sub SetDecLenI(ByVal ILen As Integer)
        mvarILen = ILen
    End Sub

    Public Sub SetText(ByVal vData As String)
        mvarText = vData
    End Sub

    Public Function GetM() As Single
        GetM = mvarM
    End Function

    Public Sub SetM(ByVal vData As Single)
        mvarM = vData
        If mvarAutoConvert Then mvarI = vData / 25.4
    End Sub

    Public Function Geti() As Single
        Geti = mvarI
    End Function

    Public Sub Seti(ByVal vData As Single)
        mvarI = vData
        If mvarAutoConvert Then mvarM = vData * 25.4
    End Sub

    Public Sub SetAutoConvert(ByVal vData As Boolean)
        mvarAutoConvert = vData
    End Sub

    ''' <summary>
    ''' Text and decimal lengths survive a clear.
    ''' </summary>
    Public Sub Clear()
        mvarI = 0
        mvarM = 0
    End Sub

    ''' <summary>
    ''' 2 decimals in millimetres and 3 in inches, as the engine gives its dimensions, unless set
    ''' (the custom temperature chart's values are never set).
    ''' </summary>
    Public Sub New()
        mvarMLen = 2
        mvarILen = 3
        mvarAutoConvert = True
    End Sub

    ''' <summary>
    ''' The bare number in millimetres (DimScale 1) or inches (any other value), no unit.
    ''' </summary>
    Public Function DoScreenPrint(ByVal DimScale As Integer) As String
        DoScreenPrint = FormatNumber(DimScale)
    End Function

    ''' <summary>
    ''' DimScale 1 selects millimetres and any other value inches, rounded and padded to that unit's
    ''' decimal length, e.g. 12.5 with 2 decimals gives "12.50".
    ''' </summary>
    Public Function FormatNumber(ByVal DimScale As Object) As String
        If DimScale = 1 Then
            FormatNumber = FormatDecimals(mvarM, mvarMLen)
        Else
            FormatNumber = FormatDecimals(mvarI, mvarILen)
        End If
    End Function

End Class
