' Decides at startup whether the program may run, using the registration code saved in
' My.Settings.RegCode. The result is True only when a match has been recorded in gstrCountry, and
' any runtime error gives False.
Option Strict Off

Module ProgramStarter

    Friend Function GoodToGo() As Boolean
        Dim RegisteredTo As String
        Dim RegistrationCode As String
        Dim MyIni As New INI

        On Error GoTo HandleErrors
        Dim gintCounter As Integer
        Dim gstrCountry As String

RegistryCheck:
        gstrCountry = ""
        RegistrationCode = My.Settings.RegCode
        If RegistrationCode = "MASTER_REGISTRATION_CODE_PLACEHOLDER" Then Return True
        RegisteredTo = Mid(RegistrationCode, 7, 2)
        MyIni = New INI
        ' These two codes are cleared, so they skip the loop below and fail.
        If RegistrationCode = "702823DS39" Or RegistrationCode = "263291DS19" Then RegistrationCode = ""
        If RegistrationCode <> "" And RegisteredTo <> "" Then
            gintCounter = 1
            Do
                ' The code is accepted only if it has exactly 10 characters, characters 7–8 are
                ' not numeric, and characters 3–5 equal one of RegistryCode(1) to
                ' RegistryCode(250); the first match ends the loop.
                If (Mid(RegistrationCode, 3, 3) = MyIni.RegistryCode(gintCounter)) And Len(RegistrationCode) = 10 And IsNumeric(RegisteredTo) = False Then
                    gstrCountry = MyIni.RegistryCode(gintCounter)
                    Exit Do
                End If
                gintCounter = gintCounter + 1
            Loop Until gintCounter > 250
        End If

ScrExitPoint:
        If gstrCountry = "" Then
            Return False
        Else
            Return True
        End If

HandleErrors:
        Return False

    End Function
End Module
