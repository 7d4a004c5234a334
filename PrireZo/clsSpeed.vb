Option Strict Off
Option Explicit On

''' <summary>
''' Setting either unit rewrites the other, so the last setter called decides both values.
''' </summary>
Public Class clsSpeed
    '496      Speed (in feet per minute or meters per second)
    '498   M = meters per second
    '500   I = feet per minute
    '502   Automatic conversion between both metric and english units

    'local variable(s) to hold property value(s)
    Private mvarM As Single 'local copy
    Private mvarI As Single 'local copy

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
    Public Function GetText() As String
        GetText = mvarText
    End Function

    Public Sub SetText(ByVal vData As String)
        mvarText = vData
    End Sub


    Public Function GetM() As Single
        GetM = mvarM
    End Function

    Public Sub SetM(ByVal vData As Single)
        ' Input is kept to 3 places but the converted value to 4, e.g. 1 m/sec gives 196.848
        ' ft/min.
        mvarM = Math.Round(vData, 3)

        'Automatically convert value to feet per minute
        mvarI = FperM(mvarM)
    End Sub

    Public Function Geti() As Single
        Geti = mvarI
    End Function

    Public Sub Seti(ByVal vData As Single)
        ' The two factors are not exact inverses: 196.848 ft/min converts to 0.99998784, which
        ' rounds to 1 m/sec.
        mvarI = Math.Round(vData, 3)

        'Automatically convert value to meters per second
        mvarM = MperS(mvarI)
    End Sub

    Public Sub SetAutoConvert(ByVal vData As Boolean)
        mvarAutoConvert = vData
    End Sub


    Private Function FperM(ByVal vData As Single) As Single
        'Convert meters per second to feet per minute
        FperM = Math.Round(vData * 3.2808 * 60, 4)
    End Function

    Private Function MperS(ByVal vData As Single) As Single
        'Convert feet per minute to meters per second
        MperS = Math.Round(vData * 0.3048 / 60, 4)
    End Function

    ''' <summary>
    ''' Text and decimal lengths survive a clear.
    ''' </summary>
    Public Sub Clear()
        mvarI = 0
        mvarM = 0
    End Sub
	
	Friend Sub New()
        mvarI = 0
        mvarM = 0
        mvarILen = 0
        mvarMLen = 0
        mvarAutoConvert = True
    End Sub

    Public Function ForPrint(ByVal DimScale As Integer) As String
        ForPrint = mvarText & ": " & FormatNumber(DimScale) & IIf(DimScale = 1, " m/sec", " ft/min")
    End Function

    Public Function DoScreenPrint(ByVal DimScale As Integer) As String

        'write out the value of speed in imperial or metric units
        DoScreenPrint = FormatNumber(DimScale) & IIf(DimScale = 1, " m/sec", " ft/min")

    End Function

    ''' <summary>
    ''' DimScale 1 selects metric and any other value imperial. Zero padding only reaches 3 decimal
    ''' places.
    ''' </summary>
    Private Function FormatNumber(ByVal DimScale As Object) As String
        Dim ndx As Integer
        Dim strTemp As String
        Dim DecLen As Integer
        Dim DecPoint As Integer

        If DimScale = 1 Then
            ' Str puts a leading space before positive numbers and always uses "." as the
            ' separator, hence Trim and the "." search below.
            strTemp = Trim(Str(Math.Round(mvarM, mvarMLen)))
            DecLen = mvarMLen
        Else
            strTemp = Trim(Str(Math.Round(mvarI, mvarILen)))
            DecLen = mvarILen
        End If

        DecPoint = InStr(1, strTemp, ".", vbTextCompare)
        ndx = Len(strTemp) - DecPoint
        If DecPoint = 0 Then
            If Len(strTemp) = 0 Then
                strTemp = "0."
            Else
                If DecLen <> 0 Then
                    ' With zero decimals no point is added, so 12 prints as "12". With 2 decimals
                    ' it becomes "12.00".
                    strTemp = strTemp & "."
                End If
                ndx = 0
            End If
        End If

        If ndx = 2 Then
            If DecLen = 3 Then
                strTemp = strTemp & "0"
            End If
        ElseIf ndx = 1 Then
            If DecLen = 2 Then
                strTemp = strTemp & "0"
            ElseIf DecLen = 3 Then
                strTemp = strTemp & "00"
            End If
        ElseIf ndx = 0 Then
            If DecLen = 1 Then
                strTemp = strTemp & "0"
            ElseIf DecLen = 2 Then
                strTemp = strTemp & "00"
            ElseIf DecLen = 3 Then
                strTemp = strTemp & "000"
            End If
        End If
        ' Str drops the zero before the point, so 0.5 gives ".5". With 2 decimals this ends as
        ' "0.50".
        If DecPoint = 1 Then
            strTemp = "0" & strTemp
        End If
        FormatNumber = strTemp
    End Function

End Class
