' Helpers for preparing the scenario's data and output files. They map crop-method codes to long
' names and back, and they recognise basin-total and district-total structures by ID and name.
' They also get the current user's name, check the web-service login and strip folders from file
' paths. Two routines rebuild the scenario_files list in StateCUSourceDataSet from module-level
' file-name variables, so those variables must be set before either runs. The structure-record
' routines take values from per-structure arrays by index, format the numbers, and pass the
' strings to Construct* builders, which pad each field to a fixed width with left_justify and
' right_justify.
Partial Module PublicFunctions

    ''' <summary>
    ''' ParseCropName splits the long name at the " - " spacer into a crop id and a method
    ''' description, and the description picks a dotted suffix. For example, if ParseCropName yields
    ''' cropid "ALFALFA" and description "SCS TR21", the result is "ALFALFA.TR21". The argument is
    ''' passed ByRef but is never assigned here.
    ''' </summary>
    Public Function ConvertCropNameBack(ByRef strLongCropName As String) As String

        ' Returns cropid + "." + "extension" as the StateCU code expects.

        Dim cropid As String = ""
        Dim extension As String = ""
        Dim description As String = ""
        Dim spacer As String = " - "

        ' When ParseCropName returns False, execution skips the Select and the input comes back
        ' unchanged.
        If (ParseCropName(strLongCropName, spacer, cropid, description)) Then

            ' Matching is exact and case-sensitive. A description that differs only by spacing or
            ' case falls to Case Else.
            Select Case description

                ' Each description here must be the exact string GetLongCropNameExtension returns
                ' for the same code, or the round trip between short and long names breaks.
                Case "SCS TR21"
                    Return (cropid + ".TR21")

                Case "Upper S Platte Calib Coef"
                    Return (cropid + ".CCUP")

                Case "Lower S Platte Calib Coef"
                    Return (cropid + ".CCLP")

                Case "Rio Grande Calib Coef"
                    Return (cropid + ".CCRG")

                Case "Denver Water High Alt Calib Coef"
                    Return (cropid + ".DWHA")

                Case "Upper Gunnison High Alt Calib Coef"
                    Return (cropid + ".UGHA")

                Case "Upper Gunnison High Alt Calib Coef (HA)"
                    Return (cropid + ".HA")

                Case "Denver Water High Alt Calib Coef (CCHA)"
                    Return (cropid + ".CCHA")

                Case "Pochop Bluegrass Coef"
                    Return (cropid + ".POCHOP")

                Case "ASCE Std Penman-Monteith"
                    Return (cropid + ".ASCEPM")

                ' An empty description means the long name held no method part, so only the bare
                ' crop id is returned, with no dot.
                Case ""
                    Return (cropid)

                ' An unrecognised description returns the whole original long name rather than a
                ' partial id. A caller cannot tell this case from a name that failed to parse.
                Case Else
                    Return (strLongCropName)

            End Select

        End If

        Return (strLongCropName)

    End Function

    ''' <summary>
    ''' Matching is exact and case-sensitive, and an unknown or lower-case code gives "". HA and
    ''' CCHA carry their code after the long name of UGHA and DWHA, so ConvertCropNameBack gives
    ''' each code back as it was.
    ''' </summary>
    Public Function GetLongCropNameExtension(ByRef strShortCropNameExtension As String) As String

        ' This table is the inverse of the Select in ConvertCropNameBack, so adding or renaming a
        ' code means editing both.
        Dim strLongName As String = ""

        Select Case (strShortCropNameExtension)

            Case "TR21"
                strLongName = "SCS TR21"

            Case "CCUP"
                strLongName = "Upper S Platte Calib Coef"

            Case "CCLP"
                strLongName = "Lower S Platte Calib Coef"

            Case "CCRG"
                strLongName = "Rio Grande Calib Coef"

            Case "DWHA"
                strLongName = "Denver Water High Alt Calib Coef"

            Case "UGHA"
                strLongName = "Upper Gunnison High Alt Calib Coef"

            Case "HA"
                strLongName = "Upper Gunnison High Alt Calib Coef (HA)"

            Case "CCHA"
                strLongName = "Denver Water High Alt Calib Coef (CCHA)"

            Case "POCHOP"
                strLongName = "Pochop Bluegrass Coef"

            Case "ASCEPM"
                strLongName = "ASCE Std Penman-Monteith"
            Case Else
                strLongName = ""
        End Select

        Return strLongName

    End Function

    ''' <summary>
    ''' Both trimmed values must match exactly: the ID "**" and the name "Basin Total". For example,
    ''' " ** " with "Basin Total " matches, but "**" with "Basin total" does not. A match also opens
    ''' a message box with the ID and name, which blocks until the user closes it.
    ''' </summary>
    Public Function CheckForBasinStructure(ByRef id As String, ByRef name As String) As Boolean

        ' old code determined basin structure by structure name, modified to use
        ' structure ID (**)
        ' Structure names for basin structure can vary

        If Trim(id) = "**" And Trim(name) = "Basin Total" Then
            CheckForBasinStructure = True
            MsgBox(id & " " & name)
        Else
            CheckForBasinStructure = False
        End If

    End Function

    ''' <summary>
    ''' Two patterns count as a sub-basin total. The first is ID "00" with a name whose first 12
    ''' characters are "Other Struct". The second is a two-digit ID from 01 to 99 with the name
    ''' "District " plus the same two digits. For example, ID "07" with name "District 07" gives
    ''' True, while ID "07" with "District 08", or ID "7" with "District 07", gives False.
    ''' </summary>
    Public Function CheckForSubBasinStructure(ByRef id As String, ByRef name As String) As Boolean

        Dim i As Short

        ' old code determined subbasin aggregate structure by structure name, modified to use
        ' structure ID (00, 01 ... 99)
        ' Structure names for sub basin totals will vary

        CheckForSubBasinStructure = False

        ' Left takes the first 12 characters after trimming, so "Other Structures" and "Other
        ' Struct. Total" both match.
        If Trim(id) = "00" And Left(Trim(name), 12) = "Other Struct" Then
            CheckForSubBasinStructure = True
            MsgBox(id & " " & name)
            ' Returning here keeps the "00" case away from the district loop, which starts at 1 in
            ' any case.
            Exit Function
        End If

        ' The loop does not stop after a match. Because the trimmed ID can equal only one
        ' formatted value, at most one message box appears.
        For i = 1 To 99

            ' ToString("00") pads to two digits: i = 5 gives "05". IDs must therefore carry the
            ' leading zero, and the district number in the name must match the ID.
            If Trim(id) = i.ToString("00") And Trim(name) = "District " & i.ToString("00") Then
                CheckForSubBasinStructure = True
                MsgBox(id & " " & name)
            End If

        Next i

    End Function

    Public Function GetUserName() As String

        If TypeOf My.User.CurrentPrincipal Is System.Security.Principal.WindowsPrincipal Then

            Dim parts() As String = Split(My.User.Name, "\")
            Dim strUserName As String = parts(1)

            GetUserName = strUserName

        Else

            GetUserName = My.User.Name

        End If

    End Function

    ''' <summary>
    ''' Signs in to the web service with the module-level hbws_username and hbws_password. Success
    ''' is judged only by the session duration the service returns.
    ''' </summary>
    Public Function CreateHydroBaseConnection() As Boolean

        ' way too old code approach that gets really confused when a database connection is
        ' already open.

        ' use Web Service call to verify username/password instead. If passes, use the
        ' username/password explicitly in each web service call instead of global variables.

        Try

            Dim myHBWSConnection As New us.co.state.zalmenex.www.StateCU
            Dim myHydroBaseLogin As New us.co.state.zalmenex.www.Login

            ' The login object the service returns replaces the one created on the line above.
            myHydroBaseLogin = myHBWSConnection.StateCuLogin(hbws_username, hbws_password)

            ' A duration of zero or less counts as a failed login, just as an exception does.
            If myHydroBaseLogin.sessionDuration > 0 Then
                CreateHydroBaseConnection = True
            Else
                CreateHydroBaseConnection = False
            End If

        Catch ex As Exception

            CreateHydroBaseConnection = False

        End Try

    End Function

    ''' <summary>
    ''' A drive prefix is removed when the second character is a colon. Then the text after the last
    ''' backslash is returned. For example, "C:\data\run.rcu" becomes "\data\run.rcu", then
    ''' "run.rcu". "C:run.rcu" gives "run.rcu", and a path ending in a backslash gives "". Forward
    ''' slashes are not treated as separators.
    ''' </summary>
    Function RemovePath(ByVal filename As String) As String

        Dim ndx As Integer
        Dim found As Boolean
        Dim name As String

        ' check if passed filename includes a disk drive
        If (Mid(filename, 2, 1) = ":") Then
            ' strip drive letter from filename
            filename = Mid(filename, 3)
        End If

        found = False
        ndx = Len(filename)
        ' The scan runs from the end and stops at the first backslash it meets, which is the last
        ' one in the string. A name with no backslash leaves found False.
        Do While (Not (found) And (ndx >= 1))
            If (Mid(filename, ndx, 1) = "\") Then
                found = True
                name = Mid(filename, ndx + 1)
            End If
            ndx = ndx - 1
        Loop
        If Not (found) Then
            name = filename
        End If

        RemovePath = name

    End Function


    ''' <summary>
    ''' Rebuilds the scenario file list only when ReadRCUFile reports success, so the global
    ''' file-name variables are assumed to have been filled by that read. On failure the dataset is
    ''' left untouched and False is returned.
    ''' </summary>
    Function LoadRCUFileIntoSourceDataSet_old(ByVal myFileName As String) As Boolean

        Dim myParentRow, myChildRow As DataRow

        If ReadRCUFile(myFileName) Then

            LoadRCUFileIntoSourceDataSet_old = True

            ' update list of CSV tables and important file names

            With StateCUSourceDataSet.Tables("table_list")

                Dim rows() As DataRow
                Dim row As DataRow

                ' Existing "scenario_files" entries are deleted before one fresh entry is added,
                ' so table_list keeps a single entry for this list. Rows that were loaded and
                ' accepted stay in the Deleted state until AcceptChanges runs.
                rows = .Select("name = 'scenario_files'")
                For Each row In rows
                    row.Delete()
                Next

                myParentRow = .NewRow
                myParentRow("name") = "scenario_files"
                myParentRow("note") = "scenario files created using StateCU GUI"
                .Rows.Add(myParentRow)

            End With

            With StateCUSourceDataSet.Tables("scenario_files")

                ' Clear removes every row outright, so each token appears once, holding the
                ' file-name variable's value at this moment.
                .Clear()

                myChildRow = .NewRow
                myChildRow("token") = "CUControl"
                myChildRow("file_name") = ccufile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "ClimateStation"
                myChildRow("file_name") = clifile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "MeanTemperature_Monthly"
                myChildRow("file_name") = tmpfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Precipitation_Monthly"
                myChildRow("file_name") = pptfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "FrostDate_Yearly"
                myChildRow("file_name") = fdfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "CropCharacteristic"
                myChildRow("file_name") = cchfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                ' Each token is paired with the module-level variable holding that file's name. An
                ' unset variable is written as whatever value it holds.
                myChildRow("token") = "Blaney-Criddle_CropCoefficient"
                myChildRow("file_name") = kbcfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Structure"
                myChildRow("file_name") = strFile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "CropDistribution_Yearly"
                myChildRow("file_name") = cdsfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Diversion_Historic_Monthly"
                myChildRow("file_name") = ddhfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Well_Historic_Monthly"
                myChildRow("file_name") = pvhfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "IrrigationParameter_Yearly"
                myChildRow("file_name") = ipyfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Diversion_Right"
                myChildRow("file_name") = ddrfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "AdministrationDate_Monthly"
                myChildRow("file_name") = admfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "AdministrationDate_Daily"
                myChildRow("file_name") = addfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Diversion_Historic_Daily"
                myChildRow("file_name") = dddfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow

                myChildRow = .NewRow
                ' This routine writes a GeographicInformation row, which
                ' LoadRCUDataIntoSourceDataSet does not. This routine also lists Structure after
                ' the crop coefficient entry rather than third.
                myChildRow("token") = "GeographicInformation"
                myChildRow("file_name") = gisfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Drain_Historic_Monthly"
                myChildRow("file_name") = drafile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Penman_CropCoefficient"
                myChildRow("file_name") = kpmfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "MaxTemperature_Daily"
                myChildRow("file_name") = tmxfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "MinTemperature_Daily"
                myChildRow("file_name") = tmnfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Precipitation_Daily"
                myChildRow("file_name") = pdyfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "SolarRadiation_Daily"
                myChildRow("file_name") = solfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "VaporPressure_Daily"
                myChildRow("file_name") = vapfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "Wind_Daily"
                myChildRow("file_name") = wndfile
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "gis_state"
                myChildRow("file_name") = stategis
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "gis_basins"
                myChildRow("file_name") = divgis
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "gis_rivers"
                myChildRow("file_name") = hydrogis
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "gis_structures"
                myChildRow("file_name") = strucgis
                .Rows.Add(myChildRow)

                myChildRow = .NewRow
                myChildRow("token") = "gis_climate_stations"
                myChildRow("file_name") = climgis
                .Rows.Add(myChildRow)


            End With

        Else

            LoadRCUFileIntoSourceDataSet_old = False

        End If

    End Function

    ''' <summary>
    ''' Unlike the routine above, this one reads no file. It rebuilds the lists from the global
    ''' file-name variables as they stand, so those must be set first. It also empties
    ''' copied_records before writing the new scenario file list.
    ''' </summary>
    Sub LoadRCUDataIntoSourceDataSet()

        Dim myParentRow, myChildRow As DataRow
        Dim rows() As DataRow
        Dim row As DataRow

        ' update list of CSV tables and important file names

        With StateCUSourceDataSet.Tables("copied_records")
            ' Clearing copied_records drops every row, not just those tied to the previous
            ' scenario.
            .Clear()
        End With

        With StateCUSourceDataSet.Tables("table_list")

            ' Same replace-one-entry step as the routine above, so repeated calls never leave more
            ' than one live "scenario_files" entry in table_list.
            rows = .Select("name = 'scenario_files'")
            For Each row In rows
                row.Delete()
            Next

            myParentRow = .NewRow
            myParentRow("name") = "scenario_files"
            myParentRow("note") = "scenario files created using StateCU GUI"
            .Rows.Add(myParentRow)

        End With

        With StateCUSourceDataSet.Tables("scenario_files")

            ' The row order below is the order in which the tokens are stored, with Structure
            ' placed third, after ClimateStation.
            .Clear()

            myChildRow = .NewRow
            myChildRow("token") = "CUControl"
            myChildRow("file_name") = ccufile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "ClimateStation"
            myChildRow("file_name") = clifile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Structure"
            myChildRow("file_name") = strFile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "MeanTemperature_Monthly"
            myChildRow("file_name") = tmpfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Precipitation_Monthly"
            myChildRow("file_name") = pptfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "FrostDate_Yearly"
            myChildRow("file_name") = fdfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "CropCharacteristic"
            myChildRow("file_name") = cchfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Blaney-Criddle_CropCoefficient"
            myChildRow("file_name") = kbcfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "CropDistribution_Yearly"
            myChildRow("file_name") = cdsfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Diversion_Historic_Monthly"
            myChildRow("file_name") = ddhfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Well_Historic_Monthly"
            myChildRow("file_name") = pvhfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "IrrigationParameter_Yearly"
            myChildRow("file_name") = ipyfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Diversion_Right"
            myChildRow("file_name") = ddrfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "AdministrationDate_Monthly"
            myChildRow("file_name") = admfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "AdministrationDate_Daily"
            myChildRow("file_name") = addfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Diversion_Historic_Daily"
            myChildRow("file_name") = dddfile
            .Rows.Add(myChildRow)


            myChildRow = .NewRow
            myChildRow("token") = "Drain_Historic_Monthly"
            myChildRow("file_name") = drafile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Penman_CropCoefficient"
            myChildRow("file_name") = kpmfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "MaxTemperature_Daily"
            myChildRow("file_name") = tmxfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "MinTemperature_Daily"
            myChildRow("file_name") = tmnfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Precipitation_Daily"
            myChildRow("file_name") = pdyfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "SolarRadiation_Daily"
            myChildRow("file_name") = solfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "VaporPressure_Daily"
            myChildRow("file_name") = vapfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "Wind_Daily"
            myChildRow("file_name") = wndfile
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "gis_state"
            myChildRow("file_name") = stategis
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "gis_basins"
            myChildRow("file_name") = divgis
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "gis_rivers"
            myChildRow("file_name") = hydrogis
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "gis_structures"
            myChildRow("file_name") = strucgis
            .Rows.Add(myChildRow)

            myChildRow = .NewRow
            myChildRow("token") = "gis_climate_stations"
            myChildRow("file_name") = climgis
            .Rows.Add(myChildRow)


        End With


    End Sub

    ''' <summary>
    ''' Builds one main structure line, including the soil field, from the per-structure arrays at
    ''' index ndx. The number of weights is the only field that must parse; when it fails, False is
    ''' returned and record is left unchanged. Latitude, elevation and soil that fail to parse leave
    ''' their columns blank.
    ''' </summary>
    Function CreateMainSTRRecord1(ByVal ndx As Integer, ByRef record As String) As Boolean

        Dim float_val As Single = 0
        Dim int_val As Integer = 0

        Dim StrID_ As String
        Dim StrLat_ As String
        Dim StrElev_ As String
        Dim StrReg1_ As String
        Dim StrReg2_ As String
        Dim StrName_ As String
        Dim NumWts_ As String
        Dim StrSoil_ As String

        StrID_ = Trim(StrID(ndx))

        StrLat_ = ""
        ' Single.TryParse follows the current culture's number format. A blank or unparsable
        ' latitude gives six spaces, the full width of its field, rather than a failure.
        If Single.TryParse(StrLat(ndx), float_val) Then
            ' "##0.00" always gives two decimals: 40.5 becomes "40.50", which fits the
            ' six-character latitude field as " 40.50".
            StrLat_ = float_val.ToString("##0.00")
        Else
            StrLat_ = "      "
        End If

        StrElev_ = ""
        If (Single.TryParse(StrElev(ndx), float_val)) Then
            ' An elevation that fails to parse stays "", and right_justify then fills all nine
            ' columns with spaces.
            StrElev_ = float_val.ToString("####0.00")
        End If

        StrReg1_ = Trim(StrLoc1(ndx))
        StrReg2_ = Trim(StrLoc2(ndx))
        StrName_ = Trim(StrName(ndx))

        NumWts_ = ""
        If Integer.TryParse(NumWts(ndx), int_val) Then
            NumWts_ = int_val.ToString("###0")
        Else
            Return False
        End If

        StrSoil_ = ""
        If Single.TryParse(StrSoil(ndx), float_val) Then
            ' Four decimals are kept: 0.15 becomes "0.1500", which right_justify pads into the
            ' eight-character soil field.
            StrSoil_ = float_val.ToString("##0.0000")
        End If

        record = ConstructMainSTRRecord1(StrID_, StrLat_, StrElev_, StrReg1_, StrReg2_, StrName_, NumWts_, StrSoil_)

        ' With all field widths positive the builder always returns a string of fixed width, so
        ' this check passes whenever construction completes.
        If record = "" Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Same as CreateMainSTRRecord1 without the soil field, except that here an unparsable latitude
    ''' also fails and returns False.
    ''' </summary>
    Function CreateMainSTRRecord2(ByVal ndx As Integer, ByRef record As String) As Boolean

        Dim float_val As Single = 0
        Dim int_val As Integer = 0

        Dim StrID_ As String
        Dim StrLat_ As String
        Dim StrElev_ As String
        Dim StrReg1_ As String
        Dim StrReg2_ As String
        Dim StrName_ As String
        Dim NumWts_ As String

        StrID_ = Trim(StrID(ndx))

        StrLat_ = ""
        If Single.TryParse(StrLat(ndx), float_val) Then
            StrLat_ = float_val.ToString("##0.00")
        Else
            Return False
        End If

        StrElev_ = ""
        If Single.TryParse(StrElev(ndx), float_val) Then
            StrElev_ = float_val.ToString("####0.00")
        End If

        StrReg1_ = Trim(StrLoc1(ndx))
        StrReg2_ = Trim(StrLoc2(ndx))
        StrName_ = Trim(StrName(ndx))

        NumWts_ = ""
        If Integer.TryParse(NumWts(ndx), int_val) Then
            NumWts_ = int_val.ToString("###0")
        Else
            Return False
        End If

        record = ConstructMainSTRRecord2(StrID_, StrLat_, StrElev_, StrReg1_, StrReg2_, StrName_, NumWts_)

        If record = "" Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Builds the line for one weighted climate station (sta_ndx) of one structure (str_ndx). Both
    ''' weights must parse, or False is returned. Blank or unparsable orographic adjustments take
    ''' defaults instead of failing.
    ''' </summary>
    Function CreateSecondarySTRRecord(ByVal str_ndx As Integer, ByVal sta_ndx As Integer, ByRef record As String) As Boolean

        Dim WtdClimID_ As String
        Dim TmpWt_ As String
        Dim PptWt_ As String
        Dim OroTmpAdj_ As String
        Dim OroPptAdj_ As String

        Dim float_val As Single = 0
        Dim int_val As Integer = 0

        WtdClimID_ = Trim(WtdClimID(str_ndx, sta_ndx))

        TmpWt_ = ""
        If Single.TryParse(TmpWt(str_ndx, sta_ndx), float_val) Then
            TmpWt_ = float_val.ToString("##0.00")
        Else
            Return False
        End If

        PptWt_ = ""
        If Single.TryParse(PptWt(str_ndx, sta_ndx), float_val) Then
            PptWt_ = float_val.ToString("##0.00")
        Else
            Return False
        End If

        OroTmpAdj_ = ""
        If Trim(OroTmpAdj(str_ndx, sta_ndx)) = "" Then
            ' A blank or unparsable temperature adjustment becomes 0.0, written as "0.00".
            float_val = 0.0
        Else
            If Not Single.TryParse(OroTmpAdj(str_ndx, sta_ndx), float_val) Then
                float_val = 0.0
            End If
        End If
        OroTmpAdj_ = float_val.ToString("##0.00")

        OroPptAdj_ = ""
        If Trim(OroPptAdj(str_ndx, sta_ndx)) = "" Then
            ' A blank or unparsable precipitation adjustment becomes 1.0, written as "1.00" and
            ' right-justified to "     1.00" in its nine-character field.
            float_val = 1.0
        Else
            If Not Single.TryParse(OroPptAdj(str_ndx, sta_ndx), float_val) Then
                float_val = 1.0
            End If
        End If
        OroPptAdj_ = float_val.ToString("##0.00")

        record = ConstructSecondarySTRRecord(WtdClimID_, TmpWt_, PptWt_, OroTmpAdj_, OroPptAdj_)

        If record = "" Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' The fields fill columns 1-12 (ID), 13-18 (latitude), 19-27 (elevation), 28-29 (blank), 30-39
    ''' (first region), 40-49 (blank), 50-57 (second region), 58-59 (blank), 60-83 (name), 84-87
    ''' (number of weights) and 88-95 (soil), for 95 characters in all. A value too long for its
    ''' field keeps only its leftmost characters.
    ''' </summary>
    Function ConstructMainSTRRecord1(ByRef StrID_ As String, ByRef StrLat_ As String, ByRef StrElev_ As String, ByRef StrReg1_ As String, ByRef StrReg2_ As String, ByRef StrName_ As String, ByRef NumWts_ As String, ByRef StrSoil_ As String) As String

        Dim StrID_len As Short = 12
        Dim StrLat_len As Short = 6
        Dim StrElev_len As Short = 9
        Dim StrReg1_len As Short = 10
        Dim StrReg2_len As Short = 8
        Dim StrName_len As Short = 24
        Dim NumWts_len As Short = 4
        Dim StrSoil_len As Short = 8

        Dim record As String

        ' Numbers are right-justified and text is left-justified. Because truncation keeps the
        ' left part, an elevation of "1234567.00" (10 characters) would be written as "1234567.0".
        record = left_justify(StrID_, StrID_len)
        record = record + right_justify(StrLat_, StrLat_len)
        record = record + right_justify(StrElev_, StrElev_len)
        record = record + Space(2)         ' BASEFLOW
        record = record + left_justify(StrReg1_, StrReg1_len)
        record = record + Space(10)
        record = record + left_justify(StrReg2_, StrReg2_len)
        record = record + Space(2)
        record = record + left_justify(StrName_, StrName_len)
        record = record + right_justify(NumWts_, NumWts_len)
        record = record + right_justify(StrSoil_, StrSoil_len)

        ConstructMainSTRRecord1 = record

    End Function

    ''' <summary>
    ''' Same column layout as ConstructMainSTRRecord1 up to column 87, with no soil field, so every
    ''' record is exactly 87 characters.
    ''' </summary>
    Function ConstructMainSTRRecord2(ByRef StrID_ As String, ByRef StrLat_ As String, ByRef StrElev_ As String, ByRef StrReg1_ As String, ByRef StrReg2_ As String, ByRef StrName_ As String, ByRef NumWts_ As String) As String

        Dim StrID_len As Short = 12
        Dim StrLat_len As Short = 6
        Dim StrElev_len As Short = 9
        Dim StrReg1_len As Short = 10
        Dim StrReg2_len As Short = 8
        Dim StrName_len As Short = 24
        Dim NumWts_len As Short = 4

        Dim record As String

        record = left_justify(StrID_, StrID_len)
        record = record + right_justify(StrLat_, StrLat_len)
        record = record + right_justify(StrElev_, StrElev_len)
        record = record + Space(2)         ' BASEFLOW
        record = record + left_justify(StrReg1_, StrReg1_len)
        record = record + Space(10)
        record = record + left_justify(StrReg2_, StrReg2_len)
        record = record + Space(2)
        record = record + left_justify(StrName_, StrName_len)
        record = record + right_justify(NumWts_, NumWts_len)

        ConstructMainSTRRecord2 = record

    End Function

    ''' <summary>
    ''' The fields fill columns 1-12 (station ID), 13-18 (temperature weight), 19-27 (precipitation
    ''' weight), 28-36 (temperature adjustment) and 37-45 (precipitation adjustment), for 45
    ''' characters. For example, station weights "0.50" and "0.50" become " 0.50" and "     0.50".
    ''' </summary>
    Function ConstructSecondarySTRRecord(ByRef WtdClimID_ As String, ByRef TmpWt_ As String, ByRef PptWt_ As String, ByRef OroTmpAdj_ As String, ByRef OroPptAdj_ As String) As String

        Dim WtdClimID_len As Short = 12
        Dim TmpWt_len As Short = 6
        Dim PptWt_len As Short = 9
        Dim OroTmpAdj_len As Short = 9
        Dim OroPptAdj_len As Short = 9

        Dim record As String

        record = left_justify(WtdClimID_, WtdClimID_len)
        record = record + right_justify(TmpWt_, TmpWt_len)
        record = record + right_justify(PptWt_, PptWt_len)
        record = record + right_justify(OroTmpAdj_, OroTmpAdj_len)
        record = record + right_justify(OroPptAdj_, OroPptAdj_len)

        ConstructSecondarySTRRecord = record

    End Function

    ''' <summary>
    ''' Trims the value, cuts it to fld_len characters if longer, then pads spaces on the right. For
    ''' example, "AB" with length 5 gives "AB   ". A length of zero or less gives "".
    ''' </summary>
    Private Function left_justify(ByVal str As String, ByVal fld_len As Integer) As String

        Dim new_str As String

        If fld_len > 0 Then
            new_str = ""
            ' Trimming first means leading spaces in the input never take up field width.
            str = Trim(str)
            If (Len(str) > fld_len) Then
                str = Left(str, fld_len)
            End If
            left_justify = str + Space(fld_len - Len(str))
        Else
            left_justify = ""
        End If

    End Function


    ''' <summary>
    ''' Mirror of left_justify: trims, keeps the leftmost fld_len characters, then pads spaces on
    ''' the left. For example, "3" with length 4 gives "   3".
    ''' </summary>
    Private Function right_justify(ByVal str As String, ByVal fld_len As Integer) As String

        Dim new_str As String

        If fld_len > 0 Then
            new_str = ""
            str = Trim(str)
            If (Len(str) > fld_len) Then
                str = Left(str, fld_len)
            End If
            right_justify = Space(fld_len - Len(str)) + str
        Else
            right_justify = ""
        End If

    End Function

End Module
