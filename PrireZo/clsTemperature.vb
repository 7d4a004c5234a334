Option Strict Off
Option Explicit On

Public Class clsTemperature
    '324      Temperature (in Celsius or Farenheit)
    '326   C = Celsius or Centigrade
    '328   F = Farenheit
    '330   Automatic conversion between both metric and english units

    'local variable(s) to hold property value(s)
    Private mvarC As Single 'local copy
    Private mvarF As Single 'local copy

    Private mvarText As String

    Public AutoConvert As Boolean

    Public Function GetText() As String
        GetText = mvarText
    End Function

    Public Sub SetText(ByVal vData As String)
        mvarText = vData
    End Sub

    Public Function GetC() As Single
        GetC = mvarC
    End Function

    ''' <summary>
    ''' Both stored values are held to 2 places. 37 °C sets 98.6 °F, and setting 98.6 °F gives back
    ''' 37 °C.
    ''' </summary>
    Public Sub SetC(ByVal vData As Single)
        mvarC = Math.Round(vData, 2)

        'Automatically convert temperature to Farenheit
        mvarF = CtoF(mvarC)
    End Sub


    Public Function GetF() As Single
        GetF = mvarF
    End Function

    Public Sub SetF(ByVal vData As Single)
        mvarF = Math.Round(vData, 2)

        'Automatically convert temperature to Celsius
        mvarC = FtoC(mvarF)
    End Sub

    ''' <summary>
    ''' The label text survives a clear.
    ''' </summary>
    Public Sub Clear()
        mvarC = 0
        mvarF = 0
    End Sub
	
	Friend Sub New()
        mvarC = 0
        mvarF = 0
        AutoConvert = True
    End Sub

    Private Function CtoF(ByVal vData As Single) As Single
        'Convert Celsius to Farenhrit
        CtoF = Math.Round(vData * 9 / 5 + 32, 2)
    End Function

    Private Function FtoC(ByVal vData As Single) As Single
        'Convert Farenheit to Celsius
        FtoC = Math.Round((vData - 32) * 5 / 9, 2)
    End Function

    Public Function ForPrint(ByVal TempScale As Integer) As String
        ' TempScale 1 prints Celsius and any other value Fahrenheit. Str writes no fixed decimals,
        ' so 20 prints "20" and 0.5 prints ".5".
        ForPrint = mvarText & ": " & IIf(TempScale = 1, Trim(Str(mvarC)) & " °C", Trim(Str(mvarF)) & " °F")
    End Function

    Public Sub DoPrint(ByVal TempScale As Integer)
    End Sub

    Public Sub DoScreenPrint(ByRef bob As Object, ByVal TempScale As Integer)
    End Sub

End Class
