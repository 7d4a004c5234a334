#Region "Imports"
#End Region

''' <summary>
''' Holds one weight in both kilograms and pounds. Setting either one recalculates the other.
''' </summary>
Public Class clsWeight

#Region "Variables"
    Private mvarP As Single ''local copy
    Private mvarK As Single '' local copy
    Private mvarText As String        '' local copy
    Private mvarAutoConvert As Boolean ''local copy of the auto convert flag
    Private mvarPLen As Integer 'local copy of decimal length for Pounds
    Private mvarKLen As Integer 'local copy of decimal length for Kilograms
#End Region

#Region "Declarations"
    Public Sub SetDecLenP(ByVal PLen As Integer)
        mvarPLen = PLen
    End Sub

    Public Sub SetDecLenK(ByVal KLen As Integer)
        mvarKLen = KLen
    End Sub

    Public Function GetText() As String
        GetText = mvarText
    End Function

    Public Sub SetText(ByVal vData As String)
        '' Used when assigning a string to the property, on the left side of an assignment.
        ' Syntax: X.Text = "note" 
        mvarText = vData
    End Sub

    Public Function GetK() As Single
        ''Used when retrieving value of a property, on the right side of an assignment.
        GetK = mvarK
    End Function

    Public Sub SetK(ByVal vData As Single)
        '' Property set: assigns a value
        '' Syntax: X.K = 5 
        ''round to 0.001kg to eliminate any error between kgs and lbs.
        mvarK = System.Math.Round(vData, 3)
        ' KtoP rounds to a whole pound, so the pound value keeps no decimals. For example,
        ' SetK(10.1234) stores K = 10.123 and P = Round(22.32) = 22.
        mvarP = KtoP(mvarK)
    End Sub

    Public Function GetP() As Single
        ''Used when retrieving value of a property, on the right side of an assignment.
        GetP = mvarP
    End Function

    Public Sub SetP(ByVal vData As Single)
        '' Property assignment: assigns a value to the property.
        '' Syntax: X.P = 5 
        ''round to 0.001lb to eliminate any error between kgs and lbs
        mvarP = System.Math.Round(vData, 3)
        ' The round trip is not exact. SetP(5) gives K = Round(2.27) = 2, and SetK(2) then gives P
        ' = Round(4.41) = 4.
        mvarK = PtoK(mvarP)
    End Sub

    Public Sub SetAutoConvert(ByVal vData As Boolean)
        '' Used when assigning a boolean to the property, on the left side of an assignment.
        '' Syntax: X.AutoConvert=False 
        mvarAutoConvert = vData
    End Sub

    ''' <summary>
    ''' Clears only the two weights. The text, the decimal lengths and AutoConvert keep their
    ''' values.
    ''' </summary>
    Public Sub Clear()
        mvarP = 0
        mvarK = 0
    End Sub

    Friend Sub New()
        ''reset the variables to their default values.
        ''No need to call these from the methods.
        mvarP = 0
        mvarK = 0
        mvarPLen = 0
        mvarKLen = 0
        mvarAutoConvert = True
    End Sub

#End Region

#Region "Internals/Privates"

    Private Function PtoK(ByVal vData As Single) As Single

        ''converts to kgs from lbs
        PtoK = System.Math.Round(vData / 2.205, 0)

    End Function

    Private Function KtoP(ByVal vData As Single) As Single

        ''convert from kgs to lbs      
        KtoP = System.Math.Round(vData * 2.205, 0)

    End Function

#End Region

#Region "Output Handlers"
#Region "Printers.Print Options"
    Public Function ForPrint(ByVal DimScale As Integer) As String
        ' A DimScale of 1 selects kilograms, and any other value selects pounds.
        ForPrint = mvarText & ": " & FormatNumber(DimScale) & IIf(DimScale = 1, " kg", " lb")
    End Function

    Public Sub DoPrint(ByVal DimScale As Integer)
    End Sub

    Public Function DoScreenPrint(ByVal DimScale As Integer) As String
        DoScreenPrint = FormatNumber(DimScale)
    End Function

    ''' <summary>
    ''' Pads the fractional digits up to DecLen, at most 3. It never trims, so a value with more
    ''' digits than DecLen is returned unchanged. For example, K = 2.5 with KLen 3 gives "2.500".
    ''' </summary>
    Private Function FormatNumber(ByVal DimScale As Object) As String
        Dim X As Integer
        Dim DecPoint As Integer
        Dim strTemp As String
        Dim DecLen As Integer

        ''Make sure we've got the correct values in the local variables
        ''for placement etc.
        If DimScale = 1 Then
            ' Str$ puts a leading space before a positive number, which Trim$ removes. It also
            ' omits the zero before the point, so 0.5 becomes ".5".
            strTemp = Trim$(Str$(mvarK))
            DecLen = mvarKLen
        Else
            strTemp = Trim$(Str$(mvarP))
            DecLen = mvarPLen
        End If

        ''now clean up the string to give us exactly the right number of digits.
        DecPoint = InStr(1, strTemp, ".", CompareMethod.Text)
        ' After a decimal point, X is the number of digits that follow it.
        X = Len(strTemp) - DecPoint
        If DecPoint = 0 Then
            ''no decimal point but it doesnt matter.
            ''unless we require decimal places.
            If Len(strTemp) = 0 Then
                strTemp = "0."
            Else
                If DecLen <> 0 Then
                    strTemp = strTemp & "."
                End If
                X = 0
            End If
        End If

        Select Case X
            Case 2
                ''one decimal place - add extra 0 if there are two required.
                If DecLen = 3 Then
                    strTemp = strTemp & "0"
                End If
            Case 1
                ''no decimal places - add extra 0s if they are required.
                Select Case DecLen
                    Case 2
                        strTemp = strTemp & "0"
                    Case 3
                        strTemp = strTemp & "00"
                End Select
            Case 0
                ''missing decimal point - add 0 if we require 0.0, 00 if 0.00, zeros if 0.000 are
                ''required.
                Select Case DecLen
                    Case 1
                        strTemp = strTemp & "0"
                    Case 2
                        strTemp = strTemp & "00"
                    Case 3
                        strTemp = strTemp & "000"
                End Select
        End Select
        ''Still havent got it right.
        ''If it was less than 1 we will have some digits missing.
        If DecPoint = 1 Then
            strTemp = "0" & strTemp
        End If
        FormatNumber = strTemp
    End Function

#End Region
#End Region
End Class
