' Fills the grooved bearing style combo from the shared collGroovedBearingStyle collection and
' converts between style names and sizing IDs. The loader filters on both grade name and
' service-type name. The two lookups walk indexes 1 to Count and return the first match, or 0 or
' "" when none is found.
Option Strict On
Module modGroovedBearingStyle

    Friend Sub LoadGroovedBearingStyle2(ByRef frmIn As frmMain, ByVal SelectedGradeOfElreria As String, ByVal SelectedTypeOfService As String)
        Dim strTempGroovedBearingStyle As String
        Dim Ix As Integer
        Dim obj As clsGroovedBearingStyle
        'Populate Grooved Bearing Style options
        strTempGroovedBearingStyle = frmIn.cboGroovedBearingStyle.Text
        frmIn.cboGroovedBearingStyle.Items.Clear()
        For Ix = 1 To collGroovedBearingStyle.Count
            obj = CType(collGroovedBearingStyle(Ix), clsGroovedBearingStyle)
            ' A style is listed only when both its grade and its service-type name equal the
            ' selections exactly; a record matching only one of them is left out.
            If obj.gbsGradeOfElreria = SelectedGradeOfElreria And obj.gbsTypeOfService = SelectedTypeOfService Then
                frmIn.cboGroovedBearingStyle.Items.Add(obj.gbsGroovedBearingStyle)
            End If
        Next
        ' For this one service the box is set to "None" instead of the earlier style.
        If SelectedTypeOfService = "Hydro Wicket Gate & Linkage Bearings" Then
            frmIn.cboGroovedBearingStyle.Text = "None"
        Else
            frmIn.cboGroovedBearingStyle.Text = strTempGroovedBearingStyle
        End If
        On Error Resume Next
        ' A blank box takes the first listed style; the error from an empty list is swallowed by
        ' Resume Next.
        If frmIn.cboGroovedBearingStyle.Text = "" Then frmIn.cboGroovedBearingStyle.Text = CStr(frmIn.cboGroovedBearingStyle.Items(0))
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Returns the sizing ID of the first record with this style name, whatever its grade or
    ''' service, and 0 when none matches.
    ''' </summary>
    Friend Function GetGroovedBearingStyleID2(ByVal strGroovedBearingStyle As String) As Integer
        GetGroovedBearingStyleID2 = 0
        Dim Ix As Integer
        Dim obj As clsGroovedBearingStyle
        For Ix = 1 To collGroovedBearingStyle.Count
            obj = CType(collGroovedBearingStyle(Ix), clsGroovedBearingStyle)
            If obj.gbsGroovedBearingStyle = strGroovedBearingStyle Then
                GetGroovedBearingStyleID2 = obj.gbsSizingID
                Exit For
            End If
        Next
        obj = Nothing
    End Function

    Friend Function GetGroovedBearingStyleString2(ByVal intGroovedBearingStyle As Integer) As String
        GetGroovedBearingStyleString2 = ""
        Dim Ix As Integer
        Dim obj As clsGroovedBearingStyle
        For Ix = 1 To collGroovedBearingStyle.Count
            obj = CType(collGroovedBearingStyle(Ix), clsGroovedBearingStyle)
            If obj.gbsSizingID = intGroovedBearingStyle Then
                GetGroovedBearingStyleString2 = obj.gbsGroovedBearingStyle
                Exit For
            End If
        Next
        obj = Nothing
    End Function

End Module
