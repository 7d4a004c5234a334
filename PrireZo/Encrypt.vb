''' <summary>
''' Substitution cipher over a table of rotated copies of Matrix. Each input character is encoded
''' with the key character at the same position, cycling through the key.
''' </summary>
Public Class Encrypt

    Private LCW As Integer
    Private LS2E As Integer
    Private LAM As Integer
    Private MP As Integer

    Private Matrix As String
    Private mov1 As String
    Private mov2 As String

    Private CWL As String

    Dim EncryptedString As String
    Dim EncryptedLetter As String
    ''' <summary>
    ''' Matrix holds 93 characters, so rows 1 to 93 fill this array exactly. Adding a character to
    ''' Matrix means raising this bound.
    ''' </summary>
    Dim strCryptMatrix(93) As String

    Public Function b(ByVal mstext As String, ByVal CodeWord As String) As String

        Dim X As Integer
        Dim Y As Integer
        Dim J As Integer
        Dim strMSL As String
        Dim tmpstr As String

        strMSL = mstext

        LS2E = Len(mstext)

        ''LCW, LAM and MP are kept as class level variables to keep the algorithm unchanged.
        LCW = Len(CodeWord)
        EncryptedLetter = ""
        EncryptedString = ""
        J = 1

        For X = 1 To LS2E
            tmpstr = Mid$(strMSL, X, 1)
            ' Every input character must appear in Matrix. Otherwise MP is 0, and Mid$ with a
            ' start of 0 raises ArgumentException.
            MP = InStr(1, Matrix, tmpstr, CompareMethod.Binary)

            CWL = Mid$(CodeWord, J, 1)

            For Y = 1 To LAM
                ' Row Y is Matrix rotated left by Y - 1. The output is the first character of the
                ' row whose column MP holds the key character. A key character that is not in
                ' Matrix matches no row, so that input character is dropped.
                If Mid$(strCryptMatrix(Y), MP, 1) = CWL Then
                    EncryptedLetter = Left(strCryptMatrix(Y), 1)
                    EncryptedString = EncryptedString & EncryptedLetter
                    Exit For
                End If
            Next Y

            ' The key repeats, so a key "ab" applies a, b, a, b and so on.
            J = J + 1
            If J > LCW Then
                J = 1
            End If
        Next X

        b = EncryptedString
    End Function

    Public Sub New()
        Dim X As Integer
        Dim Y As Integer

        Matrix = "8x3p5BeabcdfghijklmnoqrstuvwyzACDEFGHIJKLMNOPQRSTUVWXYZ " & _
        "1246790-.#!@$&*()[]{}';:,?=+~`^|%_"
        Matrix = Matrix & vbCr & vbLf & """"
        X = 1
        LAM = Len(Matrix)

        strCryptMatrix(X) = Matrix

        For Y = 2 To LAM
            'create first part of Matrix
            mov1 = Left$(strCryptMatrix(X), 1)
            'create second part of Matrix
            mov2 = Right$(strCryptMatrix(X), LAM - 1)
            'copy both parts together to form rotated Matrix in next Matrix
            strCryptMatrix(Y) = mov2 & mov1
            'increase X from 1 for next Matrix
            X = X + 1
        Next Y

    End Sub
End Class
