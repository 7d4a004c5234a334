''' <summary>
''' Text helpers for Windows folder paths ending in a backslash.
''' </summary>
Module modFileManagement
    Public Function GetPathFromFileName(ByVal strPathName As String) As String
        ' Without a backslash, InStrRev gives 0, so the result is "".
        Return Left(strPathName, InStrRev(strPathName, "\", -1, CompareMethod.Text))
    End Function

    Public Function CleanPath(ByVal strPathIn As String) As String
        If Right(strPathIn, 1) = "\" Then
            CleanPath = strPathIn
        Else
            CleanPath = strPathIn & "\"
        End If
    End Function
End Module
