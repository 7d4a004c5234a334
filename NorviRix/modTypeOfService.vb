Option Strict Off
Option Explicit On
Module modTypeOfService
	''' <summary>
	''' Lists every service type unfiltered. The lubrication list, by contrast, depends on the
	''' chosen grade and service.
	''' </summary>
	Friend Sub LoadTypeOfService2(ByRef frmIn As frmMain)
		' Description: This sub loads the type of service combobox.
		Dim objTypeOfService As clsTypeOfService
		Dim strTempTypeOfService As String
		Dim i As Integer
		
		'Save the old value
		strTempTypeOfService = frmIn.cboTypeOfService.Text
		
		'Remove all items from the box
		frmIn.cboTypeOfService.Items.Clear()
		
		With modXML.collTypeOfService
			' The collection is 1-based. The loop is skipped when it is empty.
			For i = 1 To .Count
				objTypeOfService = CType(modXML.collTypeOfService.Item(i), clsTypeOfService)
                frmIn.cboTypeOfService.Items.Add(objTypeOfService.tosTypeOfService)
			Next 
		End With 
		
		'Set the current value
		frmIn.cboTypeOfService.Text = strTempTypeOfService
		
		'Make sure that something was selected in the Type Of Service combo box
		On Error Resume Next
		' An empty collection makes Items(0) fail. Resume Next swallows that error and the box
		' stays blank.
		If frmIn.cboTypeOfService.Text = "" Then
			frmIn.cboTypeOfService.Text = CStr(frmIn.cboTypeOfService.Items(0))
		End If
		On Error GoTo 0
		
		'Set the reference to nothing
		objTypeOfService = Nothing
	End Sub
	''' <summary>
	''' Returns the sizing ID, which is a different key from the record ID returned by
	''' GetTypeOfServiceRecID. Returns 0 when not found, and the first matching name wins.
	''' </summary>
	Friend Function GetTypeOfServiceID2(ByVal strTypeOfService As String) As Integer
		' Description: This function returns the TypeOfService ID from a passed TypeOfService string
		Dim i As Integer
		Dim objTypeOfService As clsTypeOfService
		
		GetTypeOfServiceID2 = 0
		
		'Search the Type Of Service Collection for the given name
		With modXML.collTypeOfService
			For i = 1 To .Count
				objTypeOfService = CType(modXML.collTypeOfService.Item(i), clsTypeOfService)
				If objTypeOfService.tosTypeOfService = strTypeOfService Then
					GetTypeOfServiceID2 = objTypeOfService.tosSizingID
					Exit For
				End If
			Next 
		End With 
		
		'Set the reference to nothing
		objTypeOfService = Nothing
	End Function
    ''' <summary>
    ''' Returns the record ID, not the sizing ID. Returns 0 when the name is not found.
    ''' </summary>
    Friend Function GetTypeOfServiceRecID(ByVal strTypeOfService As String) As Integer
        ' Description: This function returns the TypeOfService Record ID from a passed TypeOfService string
        Dim i As Integer
        Dim objTypeOfService As clsTypeOfService

        GetTypeOfServiceRecID = 0

        'Search the Type Of Service Collection for the given name
        With modXML.collTypeOfService
            For i = 1 To .Count
                objTypeOfService = CType(modXML.collTypeOfService.Item(i), clsTypeOfService)
                If objTypeOfService.tosTypeOfService = strTypeOfService Then
                    GetTypeOfServiceRecID = objTypeOfService.tosServiceRecID
                    Exit For
                End If
            Next
        End With

        'Set the reference to nothing
        objTypeOfService = Nothing
    End Function
    ''' <summary>
    ''' Looks up by sizing ID. For a record ID use GetTypeOfServiceStringFromRecID. Returns "" when
    ''' not found.
    ''' </summary>
    Friend Function GetTypeOfServiceString2(ByVal intTypeOfService As Integer) As String
		' Description: This function returns the type of service name based on the ID passed
		Dim objTypeOfService As clsTypeOfService
		Dim i As Integer
		
		GetTypeOfServiceString2 = ""
		
		'Search the Type Of Service Collection for the given ID
		With modXML.collTypeOfService
			For i = 1 To .Count
				objTypeOfService = CType(modXML.collTypeOfService.Item(i), clsTypeOfService)
                If objTypeOfService.tosSizingID = intTypeOfService Then
                    GetTypeOfServiceString2 = objTypeOfService.tosTypeOfService
                    Exit For
                End If
			Next 
		End With 
		
		'Set the reference to nothing
		objTypeOfService = Nothing
	End Function

    ''' <summary>
    ''' Matches on record ID, not sizing ID. Returns "" when no entry matches.
    ''' </summary>
    Friend Function GetTypeOfServiceStringFromRecID(ByVal intTypeOfServiceRecID As Integer) As String
        ' Description: This function returns the type of service name based on the record ID passed
        Dim objTypeOfService As clsTypeOfService
        Dim i As Integer

        GetTypeOfServiceStringFromRecID = ""

        'Search the Type Of Service Collection for the given record ID
        With modXML.collTypeOfService
            For i = 1 To .Count
                objTypeOfService = CType(modXML.collTypeOfService.Item(i), clsTypeOfService)
                If objTypeOfService.tosServiceRecID = intTypeOfServiceRecID Then
                    GetTypeOfServiceStringFromRecID = objTypeOfService.tosTypeOfService
                    Exit For
                End If
            Next
        End With

        'Set the reference to nothing
        objTypeOfService = Nothing
    End Function
End Module
