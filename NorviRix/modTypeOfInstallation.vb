' Converts installation type names to sizing IDs and back using the shared collTypeOfInstallation
' collection. It also refills the main form's installation combo for a chosen grade. Lookups walk
' indexes 1 to Count and take the first match, giving 0 or "" when none is found.
Option Strict On
Module modTypeOfInstallation

    ''' <summary>
    ''' Matches on the name alone, so if one name appears under several grades, the first record's
    ''' sizing ID is returned.
    ''' </summary>
    Friend Function GetTypeOfInstallationID2(ByVal strTypeOfInstallation As String) As Integer
        GetTypeOfInstallationID2 = 0
        Dim Ix As Integer
        Dim obj As clsTypeOfInstallation
        For Ix = 1 To collTypeOfInstallation.Count
            obj = CType(collTypeOfInstallation(Ix), clsTypeOfInstallation)
            If obj.toiTypeOfInstallation = strTypeOfInstallation Then
                GetTypeOfInstallationID2 = obj.toiSizingID
                Exit For
            End If
        Next
        obj = Nothing
    End Function

    Friend Function GetTypeOfInstallationString2(ByVal intTypeOfInstallation As Integer) As String
        GetTypeOfInstallationString2 = ""
        Dim Ix As Integer
        Dim obj As clsTypeOfInstallation
        For Ix = 1 To collTypeOfInstallation.Count
            obj = CType(collTypeOfInstallation(Ix), clsTypeOfInstallation)
            If obj.toiSizingID = intTypeOfInstallation Then
                GetTypeOfInstallationString2 = obj.toiTypeOfInstallation
                Exit For
            End If
        Next
        obj = Nothing
    End Function

    ''' <summary>
    ''' Lists only installation types whose grade equals SelectedGradeOfElreria exactly, keeping the
    ''' earlier text across the rebuild.
    ''' </summary>
    Friend Sub LoadTypeOfInstallation2(ByRef frmIn As frmMain, ByVal SelectedGradeOfElreria As String)
        Dim strTempTypeOfInstallation As String
        Dim Ix As Integer
        Dim obj As clsTypeOfInstallation
        strTempTypeOfInstallation = frmIn.cboTypeOfInstallation.Text
        'Populate Type of Instalation options
        frmIn.cboTypeOfInstallation.Items.Clear()
        For Ix = 1 To collTypeOfInstallation.Count
            obj = CType(collTypeOfInstallation(Ix), clsTypeOfInstallation)
            If obj.toiGradeOfElreria = SelectedGradeOfElreria Then
                frmIn.cboTypeOfInstallation.Items.Add(obj.toiTypeOfInstallation)
            End If
        Next
        frmIn.cboTypeOfInstallation.Text = strTempTypeOfInstallation
        On Error Resume Next
        ' A blank box takes the first listed type; an empty list raises an error that Resume Next
        ' swallows, and the bonding agent line below still runs.
        If frmIn.cboTypeOfInstallation.Text = "" Then frmIn.cboTypeOfInstallation.Text = CStr(frmIn.cboTypeOfInstallation.Items(0))
        ' An empty bonding agent becomes TG-75; a chosen one is kept.
        If frmIn.cboBondingAgent.Text = "" Then frmIn.cboBondingAgent.Text = "TG-75"
        obj = Nothing
    End Sub

End Module
