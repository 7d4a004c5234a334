' Reads the XML data file named in the settings into six module-level collections of record
' objects and one scalar value, then hands the form on to LoadTypeOfService2. Each record type is
' spread over consecutive elements. A group's first tag creates a new object, its middle tags fill
' fields, and its last tag appends the object to its collection, so the file must list each
' group's tags in that order. Every value comes from the element's first attribute, and most
' values pass through EncryptClass.b with a per-group tag string before conversion.
Imports System.Xml
Module modXML
    ''' <summary>
    ''' Only LoadDataFile fills these, and it replaces each with a new Collection on every call. As
    ''' Friend fields they are visible across the assembly, and they stay Nothing until the first
    ''' load.
    ''' </summary>
    Friend collTypeOfService, collGradeOfElreria, collTypeOfLubrication, _
        collTypeOfInstallation, _
        collGroovedBearingStyle, collThermalCoefficients As Collection
    ''' <summary>
    ''' The form is taken only to be passed to LoadTypeOfService2 once loading ends. An error on
    ''' opening the file or on the first Read propagates to the caller, because On Error Resume Next
    ''' is only reached inside the loop.
    ''' </summary>
    Friend Sub LoadDataFile(ByRef frmIn As frmMain)
        'PURPOSE: Load the XML data into memory
        'NOTES: 
        ' A1  - TypeOfService serviceRecID
        ' A2  - TypeOfService typeOfService
        ' A3  - TypeOfService description
        ' A4  - TypeOfService sizingID
        ' A5  - TypeOfService isRudder
        ' B1  - GradeOfElreria gradeOfElreria
        ' B2  - GradeOfElreria elreriaID
        ' B3  - GradeOfElreria sizingID
        ' B4  - GradeOfElreria typeOfServiceID
        ' B5  - GradeOfElreria serviceRecID
        ' C1  - TypeOfLubrication typeOfLubrication
        ' C2  - TypeOfLubrication sizingID
        ' C3  - TypeOfLubrication gradeOfElreria
        ' C4  - TypeOfLubrication typeOfService
        ' D1  - TypeOfInstallation typeOfInstallation
        ' D2  - TypeOfInstallation sizingID
        ' D3  - TypeOfInstallation gradeOfthroon
        ' E1  - GroovedBearingStyle groovedBearingStyle
        ' E2  - GroovedBearingStyle gradeOfElreria
        ' E3  - GroovedBearingStyle sizingID
        ' E4  - GroovedBearingStyle typeOfService
        ' F1  - ThermalCoefficient gradeOfElreria
        ' F2  - ThermalCoefficient metric;
        ' F3  - ThermalCoefficient minimumTemp
        ' F4  - ThermalCoefficient maximumTemp
        ' F5  - ThermalCoefficient thermalCoefficient
        ' F6  - ThermalCoefficient temperatureType
        ' G1  - Thorplas Maximum O.D.

        Dim XRTXML As New XmlTextReader(My.Settings.DataFile)
        ' Setting XmlResolver to Nothing stops the reader from fetching external resources, such
        ' as DTDs or entities, that the file references.
        XRTXML.XmlResolver = Nothing
        ' One Encrypt instance serves every value; each group passes its own tag string to b (TOS,
        ' GOT, TOL, TOI, GBS, TCGOT or TPMOD).
        Dim EncryptClass As New Encrypt
        ' These hold the record being built. Each is assigned at its group's first tag and is
        ' added to its collection only at the group's last tag.
        Dim TypeOfServiceClass As clsTypeOfService
        Dim GradeOfElreriaClass As clsGradeOfElreria
        Dim TypeOfLubricationClass As clsTypeOfLubrication
        Dim TypeOfInstallationClass As clsTypeOfInstallation
        Dim GroovedBearingStyleClass As clsGroovedBearingStyle
        Dim ThermalCoefficientsClass As clsThermalCoefficients

        ' Making fresh collections on each call means a reload discards earlier records instead of
        ' appending to them.
        collTypeOfService = New Collection
        collGradeOfElreria = New Collection
        collTypeOfLubrication = New Collection
        collTypeOfInstallation = New Collection
        collGroovedBearingStyle = New Collection
        collThermalCoefficients = New Collection

        With XRTXML
            ' Read visits every node, and only LocalName selects the case, so any node with a
            ' matching name triggers its branch wherever it appears.
            Do While XRTXML.Read = True
                ' From here, a failing statement is skipped and execution continues with the next
                ' one, leaving that field unchanged. Examples are CInt on non-numeric text, or
                ' setting a field before its group's first tag has created the object.
                On Error Resume Next
                Select Case XRTXML.LocalName

                    Case "A1"
                        TypeOfServiceClass = New clsTypeOfService
                        ' MoveToNextAttribute moves from the element to its first attribute, so
                        ' Value is that attribute's text. A1 is converted directly with CInt,
                        ' while A2 to A5 go through b first.
                        XRTXML.MoveToNextAttribute()
                        TypeOfServiceClass.tosServiceRecID = CInt(XRTXML.Value)

                    Case "A2"
                        XRTXML.MoveToNextAttribute()
                        TypeOfServiceClass.tosTypeOfService = EncryptClass.b(XRTXML.Value, "TOS")

                    Case "A3"
                        XRTXML.MoveToNextAttribute()
                        TypeOfServiceClass.tosSyaccDescription = EncryptClass.b(XRTXML.Value, "TOS")

                    Case "A4"
                        XRTXML.MoveToNextAttribute()
                        TypeOfServiceClass.tosSizingID = CInt(EncryptClass.b(XRTXML.Value, "TOS"))

                    Case "A5"
                        XRTXML.MoveToNextAttribute()
                        TypeOfServiceClass.tosIsRudder = CBool(EncryptClass.b(XRTXML.Value, "TOS"))
                        ' A5 closes the group. Because the object is added only here, a group that
                        ' lacks A5 is never stored.
                        collTypeOfService.Add(TypeOfServiceClass)

                    Case "B1"
                        GradeOfElreriaClass = New clsGradeOfElreria
                        XRTXML.MoveToNextAttribute()
                        GradeOfElreriaClass.gotGradeOfElreria = EncryptClass.b(XRTXML.Value, "GOT")

                    Case "B2"
                        XRTXML.MoveToNextAttribute()
                        ' B2 to B5, like C2, D2 and E3, are converted with CInt straight from the
                        ' attribute text without calling b.
                        GradeOfElreriaClass.gotMaterialID = CInt(XRTXML.Value)

                    Case "B3"
                        XRTXML.MoveToNextAttribute()
                        GradeOfElreriaClass.gotSizingID = CInt(XRTXML.Value)

                    Case "B4"
                        XRTXML.MoveToNextAttribute()
                        GradeOfElreriaClass.gotTypeOfServiceID = CInt(XRTXML.Value)

                    Case "B5"
                        XRTXML.MoveToNextAttribute()
                        GradeOfElreriaClass.gotServiceRecID = CInt(XRTXML.Value)
                        collGradeOfElreria.Add(GradeOfElreriaClass)

                    Case "C1"
                        TypeOfLubricationClass = New clsTypeOfLubrication
                        XRTXML.MoveToNextAttribute()
                        TypeOfLubricationClass.tolTypeOfLubrication = EncryptClass.b(XRTXML.Value, "TOL")

                    Case "C2"
                        XRTXML.MoveToNextAttribute()
                        TypeOfLubricationClass.tolSizingID = CInt(XRTXML.Value)

                    Case "C3"
                        XRTXML.MoveToNextAttribute()
                        TypeOfLubricationClass.tolGradeOfElreria = EncryptClass.b(XRTXML.Value, "TOL")

                    Case "C4"
                        XRTXML.MoveToNextAttribute()
                        TypeOfLubricationClass.tolTypeOfService = EncryptClass.b(XRTXML.Value, "TOL")
                        ' The lubrication record is complete only after C4, so C1 to C3 must come
                        ' before it.
                        collTypeOfLubrication.Add(TypeOfLubricationClass)

                    Case "D1"
                        TypeOfInstallationClass = New clsTypeOfInstallation
                        XRTXML.MoveToNextAttribute()
                        TypeOfInstallationClass.toiTypeOfInstallation = EncryptClass.b(XRTXML.Value, "TOI")

                    Case "D2"
                        XRTXML.MoveToNextAttribute()
                        TypeOfInstallationClass.toiSizingID = CInt(XRTXML.Value)

                    Case "D3"
                        XRTXML.MoveToNextAttribute()
                        TypeOfInstallationClass.toiGradeOfElreria = EncryptClass.b(XRTXML.Value, "TOI")
                        ' D3 is the last installation tag, so the record joins the collection here
                        ' with three fields set.
                        collTypeOfInstallation.Add(TypeOfInstallationClass)

                    Case "E1"
                        GroovedBearingStyleClass = New clsGroovedBearingStyle
                        XRTXML.MoveToNextAttribute()
                        GroovedBearingStyleClass.gbsGroovedBearingStyle = EncryptClass.b(XRTXML.Value, "GBS")

                    Case "E2"
                        XRTXML.MoveToNextAttribute()
                        GroovedBearingStyleClass.gbsGradeOfElreria = EncryptClass.b(XRTXML.Value, "GBS")

                    Case "E3"
                        XRTXML.MoveToNextAttribute()
                        GroovedBearingStyleClass.gbsSizingID = CInt(XRTXML.Value)

                    Case "E4"
                        XRTXML.MoveToNextAttribute()
                        GroovedBearingStyleClass.gbsTypeOfService = EncryptClass.b(XRTXML.Value, "GBS")
                        ' E4 ends the grooved bearing group, and the object is added after its
                        ' four fields are set.
                        collGroovedBearingStyle.Add(GroovedBearingStyleClass)


                    Case "F1"
                        ThermalCoefficientsClass = New clsThermalCoefficients
                        XRTXML.MoveToNextAttribute()
                        ThermalCoefficientsClass.tcoGradeOfElreria = EncryptClass.b(XRTXML.Value, "TCGOT")

                    Case "F2"
                        XRTXML.MoveToNextAttribute()
                        ' F2 is plain text converted by CBool, so it must read True or False or be
                        ' numeric. For example, 0 gives False and 1 gives True.
                        ThermalCoefficientsClass.tcoMetric = CBool(XRTXML.Value)

                    Case "F3"
                        XRTXML.MoveToNextAttribute()
                        ThermalCoefficientsClass.tcoMinimumTemp = CDbl(EncryptClass.b(XRTXML.Value, "TCGOT"))

                    Case "F4"
                        XRTXML.MoveToNextAttribute()
                        ThermalCoefficientsClass.tcoMaximumTemperature = CDbl(EncryptClass.b(XRTXML.Value, "TCGOT"))

                    Case "F5"
                        XRTXML.MoveToNextAttribute()
                        ThermalCoefficientsClass.tcoThermalCoefficient = CDbl(EncryptClass.b(XRTXML.Value, "TCGOT"))

                    Case "F6"
                        XRTXML.MoveToNextAttribute()
                        ' UCase makes the match case-insensitive. If b returns "high", it becomes
                        ' "HIGH" and selects High, stored as 2.
                        Select Case UCase(EncryptClass.b(XRTXML.Value, "TCGOT"))
                            Case "COLD"
                                ThermalCoefficientsClass.tcoTemperatureType = NorviRix.modXML.e_TemperatureType.Cold
                            Case "LOW"
                                ThermalCoefficientsClass.tcoTemperatureType = NorviRix.modXML.e_TemperatureType.Low
                            Case "HIGH"
                                ThermalCoefficientsClass.tcoTemperatureType = NorviRix.modXML.e_TemperatureType.High
                            Case Else
                                ' Text matching none of the three names stores -1, which lies
                                ' outside the enum's 0 to 2 values.
                                ThermalCoefficientsClass.tcoTemperatureType = -1
                        End Select
                        ' The add comes after the temperature type is set, so F6 must be the last
                        ' tag of each thermal coefficient group.
                        collThermalCoefficients.Add(ThermalCoefficientsClass)

                    Case "G1"
                        XRTXML.MoveToNextAttribute()
                        ' G1 sets one value instead of building a record. If several G1 nodes
                        ' appear, the last one read is kept.
                        dblThorplasMaxOD = CDbl(EncryptClass.b(XRTXML.Value, "TPMOD"))

                End Select

            Loop

            ' Closing releases the data file before the follow-up call runs.
            .Close()
            XRTXML = Nothing

        End With

        ' This runs only after the whole file has been read and closed, so it sees the collections
        ' fully filled.
        LoadTypeOfService2(frmIn)

    End Sub

    ''' <summary>
    ''' The values 0 to 2 correspond to the COLD, LOW and HIGH texts matched in the F6 branch of
    ''' LoadDataFile.
    ''' </summary>
    Friend Enum e_TemperatureType
        Cold = 0
        Low = 1
        High = 2
    End Enum
End Module
