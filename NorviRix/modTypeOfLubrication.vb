Option Strict Off
Option Explicit On
Module modTypeOfLubrication
	''' <summary>
	''' Refills the list with only the lubrication types whose grade and service both match the
	''' given values. It then restores the earlier choice where SetComboValue allows.
	''' </summary>
	Friend Sub LoadTypeOfLubrication2(ByRef frmIn As frmMain, SelectedGradeOfElreria As String, SelectedTypeOfService As String)
		' Description: This sub loads the type of lubrication combobox.
		Dim objTypeOfLubrication As clsTypeOfLubrication
		Dim strTempTypeOfLubrication As String
		Dim i As Integer
		
		'Save the old value
		strTempTypeOfLubrication = frmIn.cboTypeOfLubrication.Text
		
		'Remove all items from the box
		frmIn.cboTypeOfLubrication.Items.Clear()
		
		With modXML.collTypeOfLubrication
			' The collection is 1-based, so the loop runs from 1 to Count. An empty collection
			' leaves the list empty.
			For i = 1 To .Count
				objTypeOfLubrication = CType(modXML.collTypeOfLubrication.Item(i), clsTypeOfLubrication)
				' A type is listed only when both fields match. A mismatch in either one hides it.
				If objTypeOfLubrication.tolGradeOfElreria = SelectedGradeOfElreria And objTypeOfLubrication.tolTypeOfService = SelectedTypeOfService Then
					frmIn.cboTypeOfLubrication.Items.Add(objTypeOfLubrication.tolTypeOfLubrication)
				End If
			Next 
		End With 
		
        'Set the Current value
        SetComboValue(frmIn.cboTypeOfLubrication, strTempTypeOfLubrication)
		
		'Make sure that something was selected in the Type Of Lubrication combo box
		On Error Resume Next
		' With no matching entries, Items(0) raises an error that Resume Next swallows, so the box
		' stays blank.
		If frmIn.cboTypeOfLubrication.Text = "" Then
			frmIn.cboTypeOfLubrication.Text = CStr(frmIn.cboTypeOfLubrication.Items(0))
		End If
		On Error GoTo 0
		
		'Set the reference to nothing
		objTypeOfLubrication = Nothing
	End Sub
	Friend Function GetTypeOfLubricationID2(ByVal strTypeOfLubrication As String) As Integer
		' Description: This function returns the TypeOfLubrication ID for a given TypeOfLubrication name
		Dim i As Integer
		Dim objTypeOfLubrication As clsTypeOfLubrication
		
		' Returns 0 when no name matches. If names repeat, the first entry wins.
		GetTypeOfLubricationID2 = 0
		
		'Search the Type Of Lubrication Collection for the given name
		With modXML.collTypeOfLubrication
			For i = 1 To .Count
				objTypeOfLubrication = CType(modXML.collTypeOfLubrication.Item(i), clsTypeOfLubrication)
				If objTypeOfLubrication.tolTypeOfLubrication = strTypeOfLubrication Then
					GetTypeOfLubricationID2 = objTypeOfLubrication.tolSizingID
					Exit For
				End If
			Next 
		End With 
		
		'Set the reference to nothing
		objTypeOfLubrication = Nothing
		
	End Function
	Friend Function GetTypeOfLubricationString2(ByVal intTypeOfLubrication As Integer) As String
		' Description: This function returns the type of lubrication name based on the ID passed
		Dim objTypeOfLubrication As clsTypeOfLubrication
		Dim i As Integer
		
		' Returns an empty string when no entry has this ID.
		GetTypeOfLubricationString2 = ""

        'Search the Type Of Lubrication Collection for the given ID
        With modXML.collTypeOfLubrication
            For i = 1 To .Count
                objTypeOfLubrication = CType(modXML.collTypeOfLubrication.Item(i), clsTypeOfLubrication)
                If objTypeOfLubrication.tolSizingID = intTypeOfLubrication Then
                    GetTypeOfLubricationString2 = objTypeOfLubrication.tolTypeOfLubrication
                    Exit For
                End If
            Next
        End With
        
		'Set the reference to nothing
		objTypeOfLubrication = Nothing
	End Function
End Module
