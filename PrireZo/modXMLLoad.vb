Option Strict Off
Option Explicit On

Imports System.Xml

''' <summary>
''' Holds the reference tables read from the data file. Every table is Nothing until LoadDataFile
''' has run.
''' </summary>
Module modXMLLoad

    Friend collTypeOfService As Collection ' collection of type of service classes
    Friend collGradeOfElreria As Collection ' collection of grade of elreria classes
    Friend collTypeOfLubrication As Collection ' collection of type of lubrication classes
    Friend collTypeOfInstallation As Collection ' collection of type of installation classes
    Friend collGroovedBearingStyle As Collection ' collection of grooved bearing style classes
    Friend collThermalCoefficients As Collection ' collection of thermal coefficient classes

    ''' <summary>
    ''' Rebuilds all six tables from the data file, replacing any earlier contents. Records are read
    ''' in file order. The first element of a group (A1, B1, C1, D1, E1, F1) starts a new object,
    ''' and the last one (A5, B5, C4, D3, E4, F6) adds it to its table. The elements of a group must
    ''' therefore appear in that order.
    ''' </summary>
    Friend Sub LoadDataFile(ByVal strDataFile As String)

        Dim clsTOS As clsTypeOfService
        Dim clsGOT As clsGradeOfElreria
        Dim clsTOL As clsTypeOfLubrication
        Dim clsTOI As clsTypeOfInstallation
        Dim clsGBS As clsGroovedBearingStyle
        Dim clsTC As clsThermalCoefficients
        Dim xmlTxtRdr As XmlTextReader ' XML text reader variable
        Dim objEncrypt As Encrypt ' encryption class object

        ' create xml text reader for the data file
        xmlTxtRdr = New XmlTextReader(strDataFile)

        ' create new encryption class
        objEncrypt = New Encrypt

        ' create new collection of type of service classes
        collTypeOfService = New Collection

        ' create new collection of grade of elreria classes
        collGradeOfElreria = New Collection

        ' create new collection of type of lubrication classes
        collTypeOfLubrication = New Collection

        ' create new collection of type of installation classes
        collTypeOfInstallation = New Collection

        ' create new collection of grooved bearing style classes
        collGroovedBearingStyle = New Collection

        ' create new collection of thermal coefficient classes
        collThermalCoefficients = New Collection

        ' loop through all objects in the xml file
        Do While xmlTxtRdr.Read()

            ' set no errors
            On Error Resume Next

            ' Every node is tested by name, and the value comes from the element's first
            ' attribute. MoveToNextAttribute leaves the reader on that attribute, and the next
            ' Read carries on from there. While Resume Next is in force, a failed decrypt or
            ' conversion leaves that field unset, but the record is still added. An error on the
            ' first Read comes before Resume Next is set and reaches the caller.
            Select Case xmlTxtRdr.LocalName

                ' A1 begins a service record. Its ID is stored unencrypted.
                Case "A1"

                    ' create new class for type of service
                    clsTOS = New clsTypeOfService

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTOS.tosServiceRecID = xmlTxtRdr.Value

                Case "A2"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' Every text field of this table uses the key name "TOS", so the file must
                    ' have been encrypted with the same name.
                    clsTOS.tosTypeOfService = objEncrypt.b(xmlTxtRdr.Value, "TOS")

                Case "A3"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTOS.tosSyaccDescription = objEncrypt.b(xmlTxtRdr.Value, "TOS")

                Case "A4"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTOS.tosSizingID = objEncrypt.b(xmlTxtRdr.Value, "TOS")

                Case "A5"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' A5 closes the service record, so it is added here.
                    clsTOS.tosIsRudder = objEncrypt.b(xmlTxtRdr.Value, "TOS")

                    ' add to collectiom
                    collTypeOfService.Add(clsTOS)

                ' B1 begins a grade record. B2 to B5 are stored unencrypted.
                Case "B1"

                    ' create new class for grade of elreria
                    clsGOT = New clsGradeOfElreria

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsGOT.gotGradeOfElreria = objEncrypt.b(xmlTxtRdr.Value, "GOT")

                Case "B2"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsGOT.gotMaterialID = xmlTxtRdr.Value

                Case "B3"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsGOT.gotSizingID = xmlTxtRdr.Value

                Case "B4"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsGOT.gotTypeOfServiceID = xmlTxtRdr.Value

                Case "B5"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' B5 closes the grade record, so it is added here.
                    clsGOT.gotServiceRecID = xmlTxtRdr.Value

                    ' add to collectiom
                    collGradeOfElreria.Add(clsGOT)

                Case "C1"

                    ' create new class for type of lubrication
                    clsTOL = New clsTypeOfLubrication

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' Text fields of this table use the key name "TOL", while C2 is stored
                    ' unencrypted.
                    clsTOL.tolTypeOfLubrication = objEncrypt.b(xmlTxtRdr.Value, "TOL")

                Case "C2"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTOL.tolSizingID = xmlTxtRdr.Value

                Case "C3"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTOL.tolGradeOfElreria = objEncrypt.b(xmlTxtRdr.Value, "TOL")

                Case "C4"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' C4 closes the lubrication record, so it is added here.
                    clsTOL.tolTypeOfService = objEncrypt.b(xmlTxtRdr.Value, "TOL")

                    ' add to collectiom
                    collTypeOfLubrication.Add(clsTOL)

                Case "D1"

                    ' create new class for type of installation
                    clsTOI = New clsTypeOfInstallation

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' Text fields of this table use the key name "TOI", while D2 is stored
                    ' unencrypted.
                    clsTOI.toiTypeOfInstallation = objEncrypt.b(xmlTxtRdr.Value, "TOI")

                Case "D2"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTOI.toiSizingID = xmlTxtRdr.Value

                Case "D3"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' D3 closes the installation record, so it is added here.
                    clsTOI.toiGradeOfElreria = objEncrypt.b(xmlTxtRdr.Value, "TOI")

                    ' add to collectiom
                    collTypeOfInstallation.Add(clsTOI)

                Case "E1"

                    ' create new class for grooved bearing style
                    clsGBS = New clsGroovedBearingStyle

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' Text fields of this table use the key name "GBS", while E3 is stored
                    ' unencrypted.
                    clsGBS.gbsGroovedBearingStyle = objEncrypt.b(xmlTxtRdr.Value, "GBS")

                Case "E2"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsGBS.gbsGradeOfElreria = objEncrypt.b(xmlTxtRdr.Value, "GBS")

                Case "E3"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsGBS.gbsSizingID = xmlTxtRdr.Value

                Case "E4"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' E4 closes the groove style record, so it is added here.
                    clsGBS.gbsTypeOfService = objEncrypt.b(xmlTxtRdr.Value, "GBS")

                    ' add to collectiom
                    collGroovedBearingStyle.Add(clsGBS)

                Case "F1"

                    ' create new class for thermal coefficients
                    clsTC = New clsThermalCoefficients

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' The thermal table uses the key name "TCGOT" for every encrypted field, while
                    ' F2 is stored unencrypted.
                    clsTC.tcoGradeOfElreria = objEncrypt.b(xmlTxtRdr.Value, "TCGOT")

                Case "F2"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTC.tcoMetric = xmlTxtRdr.Value

                Case "F3"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    ' The minimum and maximum are later compared with a Double temperature, so the
                    ' decrypted text must convert to a number.
                    clsTC.tcoMinimumTemp = objEncrypt.b(xmlTxtRdr.Value, "TCGOT")

                Case "F4"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTC.tcoMaximumTemperature = objEncrypt.b(xmlTxtRdr.Value, "TCGOT")

                Case "F5"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    clsTC.tcoThermalCoefficient = objEncrypt.b(xmlTxtRdr.Value, "TCGOT")

                Case "F6"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()

                    ' UCase makes the match case-insensitive, so "cold", "Cold" and "COLD" all map
                    ' to Cold.
                    Select Case UCase(objEncrypt.b(xmlTxtRdr.Value, "TCGOT"))
                        Case Is = "COLD"
                            clsTC.tcoTemperatureType = e_TemperatureType.Cold
                        Case Is = "LOW"
                            clsTC.tcoTemperatureType = e_TemperatureType.Low
                        Case Is = "HIGH"
                            clsTC.tcoTemperatureType = e_TemperatureType.High
                        ' Any other text gives -1. That matches no e_TemperatureType value, so a
                        ' lookup by temperature type never finds this row.
                        Case Else
                            clsTC.tcoTemperatureType = -1
                    End Select

                    ' add to collectiom
                    collThermalCoefficients.Add(clsTC)

                ' G1 is a single value, not a record. If it appears more than once, the last one
                ' wins.
                Case "G1"

                    ' populate new class
                    xmlTxtRdr.MoveToNextAttribute()
                    dblThorplasMaxOD = objEncrypt.b(xmlTxtRdr.Value, "TPMOD")

            End Select

        Loop

        ' Closing releases the file, and the tables stay populated after the reader is gone.
        xmlTxtRdr.Close()
        xmlTxtRdr = Nothing

        Exit Sub

    End Sub

End Module
