''' <summary>
''' Holds a single-precision value with a label and prints it with exactly two decimals.
''' FormatNumber does the formatting, ForPrint prefixes the label and DoScreenPrint appends "
''' liters".
''' </summary>
Public Class clsVolume
    Private mvarValue As Single
    Private mvarText As String
    Public Sub New()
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
        ForPrint = mvarText & ": " & FormatNumber()
    End Function
    Public Sub DoPrint()
    End Sub
    Public Function DoScreenPrint() As String
        DoScreenPrint = FormatNumber() & " liters"
    End Function
    ''' <summary>
    ''' Rounds to two places, converts with Str, then pads with zeros: "3.5" becomes "3.50", and "4"
    ''' becomes "4." and then "4.00".
    ''' </summary>
    Public Function FormatNumber() As String

        Dim result, value As String
        Dim dot, i, workdecimal As Integer

        value = Trim(Str(System.Math.Round(mvarValue, 2)))
        workdecimal = 2

        dot = InStr(1, value, ".", CompareMethod.Text)
        If dot = 0 Then
            If Len(value) = 0 Then
                value = "0."
            Else
                If workdecimal <> 0 Then
                    value = value & "."
                End If
                i = 0
            End If
        Else
            ' i counts the digits after the point and drives the padding below.
            i = Len(value) - dot
            ' from the A+ like computer programming of the olden days
        End If

        Select Case i
            Case 2
                If workdecimal = 3 Then value = value & "0"
            Case 1
                Select Case workdecimal
                    Case 2 : value = value & "0"
                    Case 3 : value = value & "00"
                    Case Else
                End Select
            Case 0
                Select Case workdecimal
                    Case 1 : value = value & "0" : GoTo fdone
                    Case 2 : value = value & "00" : GoTo fdone
                    Case 3
                    Case Else : GoTo fdone
                End Select
                value = value & "000"
fdone:
        End Select
        ' When the text begins with the point, as in ".25", a leading 0 is added, giving "0.25".
        If dot = 1 Then value = "0" & value

        result = value

        FormatNumber = result

    End Function
End Class
