' Looks up grade records in the shared collGradeOfElreria collection and fills the main form's
' grade combo box from it. Every routine walks indexes 1 to Count in order, so when names or IDs
' repeat, the earliest record wins. Lookups fall back to 0 or an empty string when nothing
' matches, and an empty collection gives those defaults. The loaders filter on a service value,
' then try to keep the text the user already had.
Option Strict On
Module modGradeOfElreria


    ''' <summary>
    ''' Name-to-sizing-ID lookup using an exact string comparison, so a name with extra spaces gives
    ''' 0.
    ''' </summary>
    Friend Function GetGradeOfElreriaSizingID2(ByVal strGradeOfElreria As String) As Integer
        GetGradeOfElreriaSizingID2 = 0
        Dim Ix As Integer
        Dim obj As clsGradeOfElreria
        For Ix = 1 To collGradeOfElreria.Count
            obj = CType(collGradeOfElreria(Ix), clsGradeOfElreria)
            If obj.gotGradeOfElreria = strGradeOfElreria Then
                GetGradeOfElreriaSizingID2 = obj.gotSizingID
                Exit For
            End If
        Next
        obj = Nothing
    End Function
    ''' <summary>
    ''' Same scan as the sizing lookup, but returns gotMaterialID; because 0 also means not found, a
    ''' record stored with material ID 0 looks the same as a miss.
    ''' </summary>
    Friend Function GetGradeOfElreriaMaterialID2(ByVal strGradeOfElreria As String) As Integer
        GetGradeOfElreriaMaterialID2 = 0
        Dim Ix As Integer
        Dim obj As clsGradeOfElreria
        For Ix = 1 To collGradeOfElreria.Count
            obj = CType(collGradeOfElreria(Ix), clsGradeOfElreria)
            If obj.gotGradeOfElreria = strGradeOfElreria Then
                GetGradeOfElreriaMaterialID2 = obj.gotMaterialID
                Exit For
            End If
        Next
        obj = Nothing
    End Function

    ''' <summary>
    ''' Inverse of the sizing lookup: returns the grade name of the first record with this sizing
    ''' ID, or "" when none has it.
    ''' </summary>
    Friend Function GetGradeOfElreriaStringFromSizingID(ByVal intGradeOfElreriaSizingID As Integer) As String
        GetGradeOfElreriaStringFromSizingID = ""
        Dim Ix As Integer
        Dim obj As clsGradeOfElreria
        For Ix = 1 To collGradeOfElreria.Count
            obj = CType(collGradeOfElreria(Ix), clsGradeOfElreria)
            If obj.gotSizingID = intGradeOfElreriaSizingID Then
                GetGradeOfElreriaStringFromSizingID = obj.gotGradeOfElreria
                Exit For
            End If
        Next
        obj = Nothing
    End Function
    ''' <summary>
    ''' Returns the grade name for a material ID, pairing with GetGradeOfElreriaMaterialID2; unknown
    ''' IDs give "".
    ''' </summary>
    Friend Function GetGradeOfElreriaStringFromMaterialID(ByVal intGradeOfElreriaMaterialID As Integer) As String
        GetGradeOfElreriaStringFromMaterialID = ""
        Dim Ix As Integer
        Dim obj As clsGradeOfElreria
        For Ix = 1 To collGradeOfElreria.Count
            obj = CType(collGradeOfElreria(Ix), clsGradeOfElreria)
            If obj.gotMaterialID = intGradeOfElreriaMaterialID Then
                GetGradeOfElreriaStringFromMaterialID = obj.gotGradeOfElreria
                Exit For
            End If
        Next
        obj = Nothing
    End Function

    ''' <summary>
    ''' Rebuilds the grade list from records whose gotTypeOfServiceID equals the chosen ID; for
    ''' example, with records A (2), B (3) and C (2) and ID 2, the list becomes A, C.
    ''' </summary>
    Friend Sub LoadGradeOfElreria2(ByRef frmIn As frmMain, ByVal SelectedTypeOfServiceID As Integer)
        Dim strTempGradeOfElreria As String
        Dim Ix As Integer
        Dim obj As clsGradeOfElreria
        'Populate Grade options
        strTempGradeOfElreria = frmIn.cboGradeOfElreria.Text
        ' The current text was saved first so the user's choice can be put back after Clear
        ' empties the list.
        frmIn.cboGradeOfElreria.Items.Clear()
        For Ix = 1 To collGradeOfElreria.Count
            obj = CType(collGradeOfElreria(Ix), clsGradeOfElreria)
            If obj.gotTypeOfServiceID = SelectedTypeOfServiceID Then
                frmIn.cboGradeOfElreria.Items.Add(obj.gotGradeOfElreria)
            End If
        Next
        ' The earlier choice is put back before the fallback below, so a prior choice takes
        ' priority over the first list item.
        frmIn.cboGradeOfElreria.Text = strTempGradeOfElreria
        On Error Resume Next
        ' A blank box takes the first listed grade; with an empty list, Items(0) raises an error
        ' that the Resume Next above swallows, so the box stays blank.
        If frmIn.cboGradeOfElreria.Text = "" Then frmIn.cboGradeOfElreria.Text = CStr(frmIn.cboGradeOfElreria.Items(0))
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same as LoadGradeOfElreria2, but filtered on gotServiceRecID instead of the type-of-service
    ''' ID.
    ''' </summary>
    Friend Sub LoadGradeOfElreria3(ByRef frmIn As frmMain, ByVal SelectedTypeOfServiceRecID As Integer)
        Dim strTempGradeOfElreria As String
        Dim Ix As Integer
        Dim obj As clsGradeOfElreria
        'Populate Grade options
        strTempGradeOfElreria = frmIn.cboGradeOfElreria.Text
        frmIn.cboGradeOfElreria.Items.Clear()
        For Ix = 1 To collGradeOfElreria.Count
            obj = CType(collGradeOfElreria(Ix), clsGradeOfElreria)
            If obj.gotServiceRecID = SelectedTypeOfServiceRecID Then
                frmIn.cboGradeOfElreria.Items.Add(obj.gotGradeOfElreria)
            End If
        Next
        frmIn.cboGradeOfElreria.Text = strTempGradeOfElreria
        On Error Resume Next
        If frmIn.cboGradeOfElreria.Text = "" Then frmIn.cboGradeOfElreria.Text = CStr(frmIn.cboGradeOfElreria.Items(0))
        obj = Nothing
    End Sub

End Module
