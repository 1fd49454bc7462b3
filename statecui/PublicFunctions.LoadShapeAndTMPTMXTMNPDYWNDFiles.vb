' Works out which map layers can be drawn, and fills StateCUSourceDataSet tables from fixed-column
' station data files. process_shape_files reads the shape-file key words (climgis, strucgis,
' hydrogis, divgis, stategis) and gisfile. It then sets the module-wide flags gisflag, showgisflag
' and one flag per layer, keeping a layer only if its .shp, .shx and .dbf files all exist. Five
' loaders each clear their own two tables and then read a file line by line. Comment lines and the
' first non-comment line (the header) are copied into a copied-records table, and every later line
' becomes one row per month or per day. Each loader also stores the header's year range and
' calendar-year marker in Dimensions and returns False on any exception.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Module PublicFunctions

    ''' <summary>
    ''' The result lives only in the shared flags. Climate and structure layers decide whether a map
    ''' is shown at all, while hydrography, division and state layers are extras drawn only
    ''' alongside them. The checks run in a fixed order: key words first, then the GIS-file
    ''' fallback, then verifying that the files exist on disk.
    ''' </summary>
    Sub process_shape_files()

        Dim c As Short
        Dim SlashPosition As Short
        Dim FileMissing As Boolean
        Dim MissingFilesList As String
        Dim IsReadOK As Boolean

        ' Every flag is reset first, so the result depends only on the current key words and files
        ' and not on values left by an earlier call.
        gisflag = 0
        showgisflag = False
        climflag = 0
        strucflag = 0
        hydroflag = 0
        divflag = 0
        stateflag = 0
        'Set GIS flags based on whether a file key word was found in the StateCU file.
        If climgis <> "" Then
            climflag = 1
            gisflag = 1
            showgisflag = True
        End If
        If strucgis <> "" Then
            strucflag = 1
            gisflag = 1
            showgisflag = True
        End If
        ' Unlike the climate and structure layers, the hydrography, division and state layers set
        ' gisflag but never showgisflag, so on their own they cannot turn the map display on.
        If hydrogis <> "" Then
            hydroflag = 1
            gisflag = 1
        End If
        If divgis <> "" Then
            divflag = 1
            gisflag = 1
        End If
        If stategis <> "" Then
            stateflag = 1
            gisflag = 1
        End If

        ' The fallback runs only when no key word was set. An empty gisfile leaves gisflag at 0,
        ' so the file-existence block below is skipped and no warning is given.
        If gisflag = 0 Then 'No shape file key word was found; try the GIS file specified in the StateCU file.
            If gisfile = "" Then
                'Do not set global gisflag to true.
            Else 'Attempt to read the GIS file specified in the StateCU file.
                'Parse the GIS file name/path to find out if it is an absolute path.
                Select Case VB.Mid(gisfile, 2, 1)
                    ' A colon or backslash as the second character marks an absolute path, for
                    ' example "H:\DNR\temp.gis" (colon at 2) or a UNC path starting with two
                    ' backslashes. In this branch gisfile is used unchanged and only gispath is
                    ' derived.
                    Case ":", "\"
                        'This is an absolute path (e.g., H:\DNR\temp.gis)
                        'Find the last backslash or colon.
                        c = 0
                        ' The forward scan overwrites c at every ":" or "\", so it ends on the
                        ' last separator. For "H:\DNR\temp.gis" that is position 7, giving gispath
                        ' "H:\DNR\". A forward slash is not counted as a separator here, although
                        ' the relative branch below accepts one on datapath.
                        For SlashPosition = 1 To Len(gisfile)
                            If (VB.Mid(gisfile, SlashPosition, 1) = ":") Or (VB.Mid(gisfile, SlashPosition, 1) = "\") Then
                                'We have found a slash.
                                c = SlashPosition
                            End If
                        Next SlashPosition
                        'Determine the GIS path.
                        gispath = VB.Mid(gisfile, 1, c)
                    ' In the relative case gispath becomes datapath and gisfile is prefixed with
                    ' it. For example, datapath "C:\HydroBase" with gisfile "temp.gis" gives
                    ' "C:\HydroBase\temp.gis", and datapath "C:\HydroBase\" gives the same result
                    ' without a doubled backslash.
                    Case Else
                        'This is an relative path (e.g., temp.gis).
                        'Presume that the datafile is prepended to the gisfile to make a complete path.
                        gispath = datapath 'Default the gispath to the path of the datapath (e.g., c:\HydroBase\)

                        Select Case VB.Mid(datapath, Len(datapath), 1)
                            Case "\", "/"
                                'Trailing back-slash present.
                                gisfile = datapath & gisfile
                            ' A datapath ending in a colon (for example "C:") is joined with no
                            ' separator, so "temp.gis" becomes "C:temp.gis".
                            Case ":"
                                'This is a root folder
                                gisfile = datapath & gisfile
                            Case Else
                                'There is not a trailing back-slash on the datapath; therefore, add one.
                                gisfile = datapath & "\" & gisfile
                        End Select
                End Select
                'read/create the arrays for the latitude, longitude values for the structure, stations, etc.
                'Read/Create the GIS file for the climate stations, diversions, and structures.
                If OpenScenario.ReadGISFile(gisfile) Then
                    'GIS file exists and was read.
                    'Set GIS flags based on whether a file key word was found in the StateCU file.
                    'Note that GIS file may have been found in an earlier version of StateCU.
                    If climgis <> "" Then
                        climflag = 1
                        gisflag = 1
                        showgisflag = True
                    End If
                    If strucgis <> "" Then
                        strucflag = 1
                        gisflag = 1
                        showgisflag = True
                    End If
                    If hydrogis <> "" Then
                        hydroflag = 1
                        gisflag = 1
                    End If
                    If divgis <> "" Then
                        divflag = 1
                        gisflag = 1
                    End If
                    If stategis <> "" Then
                        stateflag = 1
                        gisflag = 1
                    End If
                Else 'Can not read GIS file, so give a warning.
                    ' When the read fails, gisflag stays 0, so the existence checks are skipped
                    ' and the user sees only this warning.
                    MyMsgBoxPrompt = "Warning: Could not read the GIS file specified in the RCU file."
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation
                    MyMsgBoxTitle = "Check GIS File"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                End If
            End If
        End If

        ' Each named layer needs all three of base & ".shp", ".shx" and ".dbf". For example,
        ' climgis "C:\gis\clim" needs C:\gis\clim.shp, .shx and .dbf. If any one is missing, that
        ' layer's flag is cleared and its base name is added to MissingFilesList, followed by two
        ' spaces as a separator.
        If gisflag = 1 Then 'GIS shape files are specified.
            'Check to see if each of the GIS (shape) files exist.
            'climate file
            FileMissing = False
            MissingFilesList = ""
            IsReadOK = False
            If climgis <> "" Then
                If My.Computer.FileSystem.FileExists(climgis & ".shp") And My.Computer.FileSystem.FileExists(climgis & ".shx") And My.Computer.FileSystem.FileExists(climgis & ".dbf") Then
                    'GIS shape file exists.
                    climflag = 1
                    gisflag = 1
                Else
                    'This GIS shape file does not exist.
                    climflag = 0
                    FileMissing = True
                    MissingFilesList = MissingFilesList & climgis & "  "
                End If
            Else
                climflag = 0
            End If
            'structures
            If strucgis <> "" Then
                If My.Computer.FileSystem.FileExists(strucgis & ".shp") And My.Computer.FileSystem.FileExists(strucgis & ".shx") And My.Computer.FileSystem.FileExists(strucgis & ".dbf") Then
                    'GIS shape file exists.
                    strucflag = 1
                    gisflag = 1
                Else
                    'This GIS shape file does not exist.
                    strucflag = 0
                    FileMissing = True
                    MissingFilesList = MissingFilesList & strucgis & "  "
                End If
            Else
                strucflag = 0
            End If
            'hydrography
            If hydrogis <> "" Then
                ' Hydrography, division and state layers change only their own flag here. Their
                ' presence or absence never affects gisflag.
                If My.Computer.FileSystem.FileExists(hydrogis & ".shp") And My.Computer.FileSystem.FileExists(hydrogis & ".shx") And My.Computer.FileSystem.FileExists(hydrogis & ".dbf") Then
                    'GIS shape file exists.
                    hydroflag = 1
                Else
                    'This GIS shape file does not exist.
                    hydroflag = 0
                    FileMissing = True
                    MissingFilesList = MissingFilesList & hydrogis & "  "
                End If
            Else
                hydroflag = 0
            End If
            'division boundaries
            If divgis <> "" Then
                If My.Computer.FileSystem.FileExists(divgis & ".shp") And My.Computer.FileSystem.FileExists(divgis & ".shx") And My.Computer.FileSystem.FileExists(divgis & ".dbf") Then
                    'GIS shape file exists.
                    divflag = 1
                Else
                    'This GIS shape file does not exist.
                    divflag = 0
                    FileMissing = True
                    MissingFilesList = MissingFilesList & divgis & "  "
                End If
            Else
                divflag = 0
            End If
            'state boundaries
            If stategis <> "" Then
                If My.Computer.FileSystem.FileExists(stategis & ".shp") And My.Computer.FileSystem.FileExists(stategis & ".shx") And My.Computer.FileSystem.FileExists(stategis & ".dbf") Then
                    'GIS shape file exists.
                    stateflag = 1
                Else
                    'This GIS shape file does not exist.
                    stateflag = 0
                    FileMissing = True
                    MissingFilesList = MissingFilesList & stategis & "  "
                End If
            Else
                stateflag = 0
            End If
            ' Only the climate and structure layers can keep the map. If neither survives, every
            ' flag is cleared even when hydrography, division or state files were found. For
            ' example, valid hydrogis and divgis files alone still end with gisflag = 0. Because
            ' of the ElseIf, the missing-files message is then not shown as well.
            If climflag = 0 And strucflag = 0 Then
                'The necessary shape files to draw the GIS have not been specified.
                'Give a warning and proceed with gisflag = 0
                showgisflag = False
                gisflag = 0
                climflag = 0
                strucflag = 0
                hydroflag = 0
                divflag = 0
                stateflag = 0
                MyMsgBoxPrompt = "Warning:  GIS shape files were specified but the climate" _
                    & " and structure shape files could not be loaded" _
                    & ", therefore no map will be shown."
                MyMsgBoxStyle = MsgBoxStyle.Exclamation
                MyMsgBoxTitle = "StateCU - Loading GIS data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            ElseIf FileMissing Then
                'At least one GIS shape file was specified but is missing.
                'Give a warning and proceed with gisflag = 1
                MyMsgBoxPrompt = "Warning:  The following GIS shape files were specified but not found: " & MissingFilesList
                MyMsgBoxStyle = MsgBoxStyle.Exclamation
                MyMsgBoxTitle = "StateCU - Loading GIS data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads a monthly file with one line per station per year and twelve values, adding twelve
    ''' rows to stations_meantemp for each data line. Returns True once end of file is reached.
    ''' Returns False on any exception, such as a missing file, a short line or a non-numeric field.
    ''' </summary>
    Public Function LoadTMPFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim recData As String
        Dim recIndex As Int32
        Dim flag As Boolean
        Dim TmpYear As Int32
        Dim TmpMonth As Int32
        Dim TmpID As String
        Dim TmpTemp As Single
        Dim dataRow1 As System.Data.DataRow
        Dim dataRow2 As System.Data.DataRow
        Dim dataRow3 As System.Data.DataRow
        Dim ex As Exception

        CompleteStateCUFileName(myFileName) 'filenames can reference home directories (~)

        Try
            Using strmRead As New System.IO.StreamReader(myFileName)
                ' The tables are cleared only after the StreamReader has opened. A file that
                ' cannot be opened throws before this point, so the earlier table contents stay in
                ' place when False is returned.
                StateCUSourceDataSet.Tables("tmp_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_meantemp").Clear()

                ' The sentinels 9999 and 0 are replaced only when a header line is read. A file
                ' holding only comments or blank lines leaves them at these values and still
                ' returns True.
                recIndex = 0
                flag = False
                TmpYear = 0
                TmpMonth = 0
                TmpID = ""
                TmpTemp = 0
                Dimensions.tmpminyr = 9999
                Dimensions.tmpmaxyr = 0

                ' ReadLine returns Nothing at end of file, and Len(Nothing) is 0, so the final
                ' pass adds nothing before the Loop Until test stops the loop. Blank lines are
                ' skipped in the same way.
                Do
                    recData = strmRead.ReadLine
                    If Len(recData) > 0 Then

                        ' A line starting with "#" is copied verbatim. recIndex counts comment
                        ' lines and the header together, so record_index keeps their original
                        ' order. Data lines are not counted.
                        If VB.Left(recData, 1) = "#" Then
                            dataRow1 = StateCUSourceDataSet.Tables("tmp_copied_records").NewRow
                            dataRow1("record_index") = recIndex
                            dataRow1("record_text") = recData
                            StateCUSourceDataSet.Tables("tmp_copied_records").Rows.Add(dataRow1)
                            recIndex += 1
                        Else
                            ' flag turns True after the first non-comment line. Every later
                            ' non-comment line is parsed as data, including any second header-like
                            ' line.
                            If flag = True Then 'parse data
                                ' The columns are fixed: year in 1-4, station id in 6-17, and the
                                ' value for month m in an 8-wide field starting at 18 + (m - 1) *
                                ' 8. Month 12, for example, starts at 18 + 88 = 106 and covers
                                ' 106-113. A line that ends before a field yields an empty string,
                                ' which Single.Parse rejects, so the whole load returns False.
                                TmpYear = Short.Parse(VB.Trim(VB.Mid(recData, 1, 4)))
                                TmpID = VB.Trim(VB.Mid(recData, 6, 12))
                                For TmpMonth = 1 To 12
                                    TmpTemp = Single.Parse(VB.Trim(VB.Mid(recData, (18 + ((TmpMonth - 1) * 8)), 8)))
                                    dataRow2 = StateCUSourceDataSet.Tables("stations_meantemp").NewRow
                                    dataRow2("id") = TmpID
                                    dataRow2("year") = TmpYear
                                    dataRow2("month") = TmpMonth
                                    dataRow2("meantemp") = TmpTemp
                                    StateCUSourceDataSet.Tables("stations_meantemp").Rows.Add(dataRow2)
                                Next TmpMonth

                            Else 'first data line
                                ' The header is stored in the same copied-records table as the
                                ' comments. This lets the table hold every line of the file that
                                ' is not station data, in file order.
                                dataRow3 = StateCUSourceDataSet.Tables("tmp_copied_records").NewRow
                                dataRow3("record_index") = recIndex
                                dataRow3("record_text") = recData
                                StateCUSourceDataSet.Tables("tmp_copied_records").Rows.Add(dataRow3)
                                recIndex += 1

                                flag = True
                                ' The header holds the first year in columns 7-10, the last year
                                ' in columns 22-25, and a period marker in columns 33-35, compared
                                ' case-insensitively with "cyr". Val returns 0 for a blank or
                                ' non-numeric field, so a malformed year is stored as 0 without
                                ' any error, unlike the daily loaders below.
                                Dimensions.tmpminyr = CShort(Val(VB.Trim(VB.Mid(recData, 7, 4))))
                                Dimensions.tmpmaxyr = CShort(Val(VB.Trim(VB.Mid(recData, 22, 4))))
                                If VB.LCase(VB.Mid(recData, 33, 3)) = "cyr" Then
                                    Dimensions.tmpcalyr = True
                                Else
                                    Dimensions.tmpcalyr = False
                                    ' Only this loader adjusts the first year when the marker is
                                    ' not "cyr". A header with first year 1950 and another marker
                                    ' stores tmpminyr = 1951.
                                    Dimensions.tmpminyr += 1
                                End If
                            End If
                        End If

                    End If
                Loop Until recData Is Nothing

                strmRead.Close()
            End Using
            Return True
        Catch ex
            ' An exception part-way through leaves the rows already added in both tables and any
            ' Dimensions values already set. Callers see only False.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads a daily file with one line per station per month and 31 day fields. Each data line
    ''' adds 31 rows to stations_daily_tmx, including days beyond the month's real length, whose
    ''' values are stored as read. The overall flow and the True/False result match the monthly
    ''' loader.
    ''' </summary>
    Public Function LoadTMXFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim recData As String
        Dim recIndex As Int32
        Dim flag As Boolean
        Dim TmpYear As Int16
        Dim TmpMonth As Int16
        Dim TmpID As String
        Dim TmpTemp As Single
        Dim dayNum As Int16
        Dim dataRow1 As System.Data.DataRow
        Dim dataRow2 As System.Data.DataRow
        Dim dataRow3 As System.Data.DataRow
        Dim ex As Exception

        CompleteStateCUFileName(myFileName) 'filenames can reference home directories (~)

        Try
            Using strmRead As New System.IO.StreamReader(myFileName)
                ' As in the monthly loader, the clearing happens only after the file has opened,
                ' so an unopenable file leaves the previous tables untouched.
                StateCUSourceDataSet.Tables("tmx_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_tmx").Clear()

                recIndex = 0
                flag = False
                Dimensions.tmxminyr = 9999
                Dimensions.tmxmaxyr = 0

                Do
                    recData = strmRead.ReadLine
                    If Len(recData) > 0 Then

                        If VB.Left(recData, 1) = "#" Then
                            dataRow1 = StateCUSourceDataSet.Tables("tmx_copied_records").NewRow
                            dataRow1("record_index") = recIndex
                            dataRow1("record_text") = recData
                            StateCUSourceDataSet.Tables("tmx_copied_records").Rows.Add(dataRow1)
                            recIndex += 1
                        Else
                            If flag = True Then 'parse data
                                ' The daily layout is: year in 1-4, month in 7-8, id in 10-21, and
                                ' day d in an 8-wide field starting at 22 + (d - 1) * 8. Day 31,
                                ' for example, covers columns 262-269, so a line shorter than 262
                                ' characters fails the parse and the load returns False.
                                TmpYear = Short.Parse(VB.Trim(VB.Mid(recData, 1, 4)))
                                TmpMonth = Short.Parse(VB.Trim(VB.Mid(recData, 7, 2)))
                                TmpID = VB.Trim(VB.Mid(recData, 10, 12))
                                For dayNum = 1 To 31
                                    TmpTemp = Single.Parse(VB.Trim(VB.Mid(recData, (22 + ((dayNum - 1) * 8)), 8)))
                                    dataRow2 = StateCUSourceDataSet.Tables("stations_daily_tmx").NewRow
                                    dataRow2("id") = TmpID
                                    dataRow2("year") = TmpYear
                                    dataRow2("month") = TmpMonth
                                    dataRow2("day") = dayNum
                                    dataRow2("temp") = TmpTemp
                                    StateCUSourceDataSet.Tables("stations_daily_tmx").Rows.Add(dataRow2)
                                Next dayNum

                            Else 'first data line
                                dataRow3 = StateCUSourceDataSet.Tables("tmx_copied_records").NewRow
                                dataRow3("record_index") = recIndex
                                dataRow3("record_text") = recData
                                StateCUSourceDataSet.Tables("tmx_copied_records").Rows.Add(dataRow3)
                                recIndex += 1

                                flag = True
                                ' Short.TryParse with default styles accepts the leading and
                                ' trailing spaces of the raw field, so no Trim is needed. On
                                ' failure, the message box is followed by End, which stops the
                                ' whole application instead of returning False.
                                If Short.TryParse(VB.Mid(recData, 7, 4), Dimensions.tmxminyr) Then
                                Else
                                    MsgBox("Error: could not read min year from header record in file: " _
                                           & myFileName)
                                    End
                                End If
                                If Short.TryParse(VB.Mid(recData, 22, 4), Dimensions.tmxmaxyr) Then
                                Else
                                    MsgBox("Error: could not read max year from header record in file: " _
                                           & myFileName)
                                    End
                                End If
                                ' The "cyr" marker only sets tmxcalyr. Unlike the monthly loader,
                                ' the first year is stored as read, with no adjustment.
                                If VB.LCase(VB.Mid(recData, 33, 3)) = "cyr" Then
                                    Dimensions.tmxcalyr = True
                                Else
                                    Dimensions.tmxcalyr = False
                                End If
                            End If
                        End If

                    End If
                Loop Until recData Is Nothing

                strmRead.Close()
            End Using
            Return True
        Catch ex
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Same line layout, header rules and failure behaviour as LoadTMXFileIntoSourceDataset. Rows
    ''' go to tmn_copied_records and stations_daily_tmn, and the year range and marker go to the tmn
    ''' fields of Dimensions.
    ''' </summary>
    Public Function LoadTMNFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim recData As String
        Dim recIndex As Int32
        Dim flag As Boolean
        Dim TmpYear As Int16
        Dim TmpMonth As Int16
        Dim TmpID As String
        Dim TmpTemp As Single
        Dim dayNum As Int16
        Dim dataRow1 As System.Data.DataRow
        Dim dataRow2 As System.Data.DataRow
        Dim dataRow3 As System.Data.DataRow
        Dim ex As Exception

        CompleteStateCUFileName(myFileName) 'filenames can reference home directories (~)

        Try
            Using strmRead As New System.IO.StreamReader(myFileName)
                StateCUSourceDataSet.Tables("tmn_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_tmn").Clear()

                recIndex = 0
                flag = False
                ' These sentinels remain only if no header line appears. A malformed header year
                ' does not leave them, because it ends the program instead.
                Dimensions.tmnminyr = 9999
                Dimensions.tmnmaxyr = 0

                Do
                    recData = strmRead.ReadLine
                    If Len(recData) > 0 Then

                        If VB.Left(recData, 1) = "#" Then
                            dataRow1 = StateCUSourceDataSet.Tables("tmn_copied_records").NewRow
                            dataRow1("record_index") = recIndex
                            dataRow1("record_text") = recData
                            StateCUSourceDataSet.Tables("tmn_copied_records").Rows.Add(dataRow1)
                            recIndex += 1
                        Else
                            If flag = True Then 'parse data
                                TmpYear = Short.Parse(VB.Trim(VB.Mid(recData, 1, 4)))
                                TmpMonth = Short.Parse(VB.Trim(VB.Mid(recData, 7, 2)))
                                TmpID = VB.Trim(VB.Mid(recData, 10, 12))
                                ' Each data line must supply all 31 day fields. Any field that is
                                ' empty or not a number aborts the whole load through the Catch,
                                ' leaving the rows added so far.
                                For dayNum = 1 To 31
                                    TmpTemp = Single.Parse(VB.Trim(VB.Mid(recData, (22 + ((dayNum - 1) * 8)), 8)))
                                    dataRow2 = StateCUSourceDataSet.Tables("stations_daily_tmn").NewRow
                                    dataRow2("id") = TmpID
                                    dataRow2("year") = TmpYear
                                    dataRow2("month") = TmpMonth
                                    dataRow2("day") = dayNum
                                    dataRow2("temp") = TmpTemp
                                    StateCUSourceDataSet.Tables("stations_daily_tmn").Rows.Add(dataRow2)
                                Next dayNum

                            Else 'first data line
                                dataRow3 = StateCUSourceDataSet.Tables("tmn_copied_records").NewRow
                                dataRow3("record_index") = recIndex
                                dataRow3("record_text") = recData
                                StateCUSourceDataSet.Tables("tmn_copied_records").Rows.Add(dataRow3)
                                recIndex += 1

                                flag = True
                                ' A bad header year ends the application here, whereas a bad data
                                ' value only makes the function return False.
                                If Short.TryParse(VB.Mid(recData, 7, 4), Dimensions.tmnminyr) Then
                                Else
                                    MsgBox("Error: could not read min year from header record in file: " _
                                           & myFileName)
                                    End
                                End If
                                If Short.TryParse(VB.Mid(recData, 22, 4), Dimensions.tmnmaxyr) Then
                                Else
                                    MsgBox("Error: could not read max year from header record in file: " _
                                           & myFileName)
                                    End
                                End If
                                If VB.LCase(VB.Mid(recData, 33, 3)) = "cyr" Then
                                    Dimensions.tmncalyr = True
                                Else
                                    Dimensions.tmncalyr = False
                                End If
                            End If
                        End If

                    End If
                Loop Until recData Is Nothing

                strmRead.Close()
            End Using
            ' True means the end of the file was reached without an exception. It does not mean a
            ' header or any data line was found.
            Return True
        Catch ex
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Same daily layout as LoadTMXFileIntoSourceDataset. Each of the 31 values per line is stored
    ''' in the precip column of stations_daily_pdy, and the header goes to pdy_copied_records.
    ''' </summary>
    Public Function LoadPDYFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim recData As String
        Dim recIndex As Int32
        Dim flag As Boolean
        Dim TmpYear As Int16
        Dim TmpMonth As Int16
        Dim TmpID As String
        Dim TmpTemp As Single
        Dim dayNum As Int16
        Dim dataRow1 As System.Data.DataRow
        Dim dataRow2 As System.Data.DataRow
        Dim dataRow3 As System.Data.DataRow
        Dim ex As Exception

        CompleteStateCUFileName(myFileName) 'filenames can reference home directories (~)

        Try
            Using strmRead As New System.IO.StreamReader(myFileName)
                ' Clearing both tables means a reload replaces, rather than appends to, the rows
                ' from any earlier call.
                StateCUSourceDataSet.Tables("pdy_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_pdy").Clear()

                recIndex = 0
                flag = False
                Dimensions.pdyminyr = 9999
                Dimensions.pdymaxyr = 0

                Do
                    recData = strmRead.ReadLine
                    If Len(recData) > 0 Then

                        If VB.Left(recData, 1) = "#" Then
                            dataRow1 = StateCUSourceDataSet.Tables("pdy_copied_records").NewRow
                            dataRow1("record_index") = recIndex
                            dataRow1("record_text") = recData
                            StateCUSourceDataSet.Tables("pdy_copied_records").Rows.Add(dataRow1)
                            recIndex += 1
                        Else
                            If flag = True Then 'parse data
                                TmpYear = Short.Parse(VB.Trim(VB.Mid(recData, 1, 4)))
                                TmpMonth = Short.Parse(VB.Trim(VB.Mid(recData, 7, 2)))
                                TmpID = VB.Trim(VB.Mid(recData, 10, 12))
                                For dayNum = 1 To 31
                                    ' Field d starts at 22 + (d - 1) * 8. Day 1 covers columns
                                    ' 22-29 and day 2 covers columns 30-37.
                                    TmpTemp = Single.Parse(VB.Trim(VB.Mid(recData, (22 + ((dayNum - 1) * 8)), 8)))
                                    dataRow2 = StateCUSourceDataSet.Tables("stations_daily_pdy").NewRow
                                    dataRow2("id") = TmpID
                                    dataRow2("year") = TmpYear
                                    dataRow2("month") = TmpMonth
                                    dataRow2("day") = dayNum
                                    dataRow2("precip") = TmpTemp
                                    StateCUSourceDataSet.Tables("stations_daily_pdy").Rows.Add(dataRow2)
                                Next dayNum

                            Else 'first data line
                                dataRow3 = StateCUSourceDataSet.Tables("pdy_copied_records").NewRow
                                dataRow3("record_index") = recIndex
                                dataRow3("record_text") = recData
                                StateCUSourceDataSet.Tables("pdy_copied_records").Rows.Add(dataRow3)
                                recIndex += 1

                                flag = True
                                ' On success, TryParse writes straight into Dimensions.pdyminyr.
                                ' Failure shows the message and ends the program.
                                If Short.TryParse(VB.Mid(recData, 7, 4), Dimensions.pdyminyr) Then
                                Else
                                    MsgBox("Error: could not read min year from header record in file: " _
                                           & myFileName)
                                    End
                                End If
                                If Short.TryParse(VB.Mid(recData, 22, 4), Dimensions.pdymaxyr) Then
                                Else
                                    MsgBox("Error: could not read max year from header record in file: " _
                                           & myFileName)
                                    End
                                End If
                                ' The marker is checked only on the header line, so pdycalyr
                                ' reflects the first non-comment line alone.
                                If VB.LCase(VB.Mid(recData, 33, 3)) = "cyr" Then
                                    Dimensions.pdycalyr = True
                                Else
                                    Dimensions.pdycalyr = False
                                End If
                            End If
                        End If

                    End If
                Loop Until recData Is Nothing

                strmRead.Close()
            End Using
            Return True
        Catch ex
            ' The Catch also covers a missing or locked file, because the StreamReader constructor
            ' throws inside the Try.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same daily layout and rules as the other daily loaders. The 31 values per line are stored in
    ''' the wind_spd column of stations_daily_wnd, and the header and comments go to
    ''' wnd_copied_records.
    ''' </summary>
    Public Function LoadWNDFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim recData As String
        Dim recIndex As Int32
        Dim flag As Boolean
        Dim TmpYear As Int16
        Dim TmpMonth As Int16
        Dim TmpID As String
        Dim wind As Single
        Dim dayNum As Int16
        Dim dataRow1 As System.Data.DataRow
        Dim dataRow2 As System.Data.DataRow
        Dim dataRow3 As System.Data.DataRow
        Dim ex As Exception

        CompleteStateCUFileName(myFileName) 'filenames can reference home directories (~)

        Try
            Using strmRead As New System.IO.StreamReader(myFileName)
                StateCUSourceDataSet.Tables("wnd_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_wnd").Clear()

                recIndex = 0
                flag = False
                ' Each loader keeps its own pair of year fields in Dimensions, so loading this
                ' file does not change the range recorded by the other loaders.
                Dimensions.wndminyr = 9999
                Dimensions.wndmaxyr = 0

                Do
                    recData = strmRead.ReadLine
                    If Len(recData) > 0 Then

                        If VB.Left(recData, 1) = "#" Then
                            dataRow1 = StateCUSourceDataSet.Tables("wnd_copied_records").NewRow
                            dataRow1("record_index") = recIndex
                            dataRow1("record_text") = recData
                            StateCUSourceDataSet.Tables("wnd_copied_records").Rows.Add(dataRow1)
                            ' Comment lines may appear anywhere, even between data lines. They are
                            ' still copied in order with the next record_index.
                            recIndex += 1
                        Else
                            If flag = True Then 'parse data
                                TmpYear = Short.Parse(VB.Trim(VB.Mid(recData, 1, 4)))
                                TmpMonth = Short.Parse(VB.Trim(VB.Mid(recData, 7, 2)))
                                TmpID = VB.Trim(VB.Mid(recData, 10, 12))
                                For dayNum = 1 To 31
                                    ' The value for day d is read from the 8-wide field at 22 + (d
                                    ' - 1) * 8. Day 15, for example, starts at 22 + 112 = 134.
                                    wind = Single.Parse(VB.Trim(VB.Mid(recData, (22 + ((dayNum - 1) * 8)), 8)))
                                    dataRow2 = StateCUSourceDataSet.Tables("stations_daily_wnd").NewRow
                                    dataRow2("id") = TmpID
                                    dataRow2("year") = TmpYear
                                    dataRow2("month") = TmpMonth
                                    dataRow2("day") = dayNum
                                    dataRow2("wind_spd") = wind
                                    StateCUSourceDataSet.Tables("stations_daily_wnd").Rows.Add(dataRow2)
                                Next dayNum

                            Else 'first data line
                                dataRow3 = StateCUSourceDataSet.Tables("wnd_copied_records").NewRow
                                dataRow3("record_index") = recIndex
                                dataRow3("record_text") = recData
                                StateCUSourceDataSet.Tables("wnd_copied_records").Rows.Add(dataRow3)
                                recIndex += 1

                                flag = True
                                ' Header parsing follows the same order as in the other daily
                                ' loaders: first year, then last year, then the marker. A failure
                                ' at either year ends the application before the marker is read.
                                If Short.TryParse(VB.Mid(recData, 7, 4), Dimensions.wndminyr) Then
                                Else
                                    MsgBox("Error: could not read min year from header record in file: " _
                                           & myFileName)
                                    End
                                End If
                                If Short.TryParse(VB.Mid(recData, 22, 4), Dimensions.wndmaxyr) Then
                                Else
                                    MsgBox("Error: could not read max year from header record in file: " _
                                           & myFileName)
                                    End
                                End If
                                If VB.LCase(VB.Mid(recData, 33, 3)) = "cyr" Then
                                    Dimensions.wndcalyr = True
                                Else
                                    Dimensions.wndcalyr = False
                                End If
                            End If
                        End If

                    End If
                Loop Until recData Is Nothing

                ' The Using block disposes the reader whether the loop finishes or an exception is
                ' thrown. Close here simply ends the read on the normal path.
                strmRead.Close()
            End Using
            Return True
        Catch ex
            Return False
        End Try
    End Function

End Module
