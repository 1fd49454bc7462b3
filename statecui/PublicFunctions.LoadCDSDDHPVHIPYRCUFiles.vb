' Loads StateCU input text files into tables of the shared StateCUSourceDataSet and sets
' module-level year ranges and flags that describe each file. Each loader opens the file, clears
' its tables, then reads line by line: '#' comment lines and the first control line go into a
' *_copied_records table with a running record_index that keeps their file order, while the
' remaining fixed-column records become rows keyed by wdid and year. Any exception inside a
' loader's Try is caught and reported as False, leaving whatever rows were added before the
' failure. The response-file loader applies keyword/token lines and then runs shape-file
' processing and a further data load. A separate lookup turns a file-type token, short or long,
' into a type name and file extension.
#Region "Imports"
Imports System.Data.OleDb
Imports System.IO
#End Region
Partial Module PublicFunctions
#Region "CDS"
    ''' <summary>
    ''' Reads a crop distribution file into cds_copied_records and structures_to_crops and sets
    ''' cdsminyr and cdsmaxyr from the control line. Data lines alternate between a year record and
    ''' the number of crop records it announces. Returns True when the whole file is read without an
    ''' exception.
    ''' </summary>
    Public Function LoadCDSFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim b_success As Boolean
        ' This call is outside the Try, so an exception raised here reaches the caller instead of
        ' becoming a False result.
        CompleteStateCUFileName(myFileName)
        Try
            Dim o_record As DataRow
            Dim record As String
            Using sr = New StreamReader(myFileName)
                ' clear out old records from cds_copied_records and structures_to_crops tables
                StateCUSourceDataSet.Tables("cds_copied_records").Clear()
                StateCUSourceDataSet.Tables("structures_to_crops").Clear()
                ' Counts every copied line, comments and control line alike, so record_index gives
                ' their order in the file across both kinds.
                Dim tRecordIndex = 0
                Dim tInTimeSeriesOfAcreage As Boolean = False ' reading one year of acreage with crops
                ' Together with tInTimeSeriesOfAcreage this forms a small state machine: before
                ' the control line neither is used; after it, True means the next data line is a
                ' year record and False means it is a crop record.
                Dim tReadOnlyYearRecord As Boolean = False
                Dim tcdsyear As Integer = 0
                Dim tazs_well_no As String = ""
                ' Total taken from the current year record; it scales the crop values of that
                ' year's crop records when their last field is blank.
                Dim ppft_net As Single = 0
                Dim tcrop_no As Integer = 0
                Dim tcrop_name As String = ""
                Dim tacreage As Single = 0
                Dim tcrop_pattern As Single = 0
                Dim tncrops_to_read As Integer = 0
                ' Sentinels: if the file has no control line the range stays at 9999 and 0.
                cdsminyr = 9999
                cdsmaxyr = 0
                Do
                    record = sr.ReadLine                             ' read one line from the file
                    ' ReadLine returns Nothing at end of file and Len(Nothing) is 0, so the final
                    ' pass of the loop adds nothing.
                    If Microsoft.VisualBasic.Len(record) > 0 Then    ' skip blank lines
                        If Left(record, 1) = "#" Then                ' this is a comment line
                            o_record = StateCUSourceDataSet.Tables("cds_copied_records").NewRow()
                            o_record("record_index") = tRecordIndex
                            o_record("record_text") = record
                            StateCUSourceDataSet.Tables("cds_copied_records").Rows.Add(o_record)
                            tRecordIndex = tRecordIndex + 1
                        Else
                            ' this is not a comment line.  Read it.
                            If tInTimeSeriesOfAcreage = True Then        ' reading through crops for one year
                                If tReadOnlyYearRecord Then
                                    ' Year record layout: year in columns 1-5, identifier in 6-35,
                                    ' total in 36-45, crop count in 46-55. Val turns blank or
                                    ' non-numeric text into 0 instead of throwing.
                                    tcdsyear = Val(Trim(Mid(record, 1, 5)))
                                    tazs_well_no = Trim(Mid(record, 6, 30))
                                    ppft_net = Val(Trim(Mid(record, 36, 10)))
                                    tncrops_to_read = Val(Trim(Mid(record, 46, 10)))
                                    ' A year with zero crops leaves the flag True, so the next
                                    ' data line is read as another year record.
                                    If tncrops_to_read = 0 Then
                                        tReadOnlyYearRecord = True
                                    Else
                                        tReadOnlyYearRecord = False
                                        ' Restarts the crop counter that is compared with
                                        ' tncrops_to_read after each crop line.
                                        tcrop_no = 0
                                    End If
                                Else
                                    ' we are reading in data for a single crop
                                    tcrop_no = tcrop_no + 1
                                    ' Crop record layout: name in columns 6-35, value in 36-45,
                                    ' optional value in 46-55.
                                    tcrop_name = Trim(Mid(record, 6, 30))
                                    tacreage = Val(Trim(Mid(record, 36, 10)))
                                    Dim tcrop_pattern_or_ppth As String
                                    tcrop_pattern_or_ppth = Trim(Mid(record, 46, 10))
                                    ' Blank last field means the value in columns 36-45 is scaled
                                    ' by the year's total, e.g. 0.25 with a total of 120 gives 30;
                                    ' otherwise the last field is used as read.
                                    If tcrop_pattern_or_ppth = "" Then
                                        tcrop_pattern = tacreage * ppft_net
                                    Else
                                        tcrop_pattern = Val(tcrop_pattern_or_ppth)
                                    End If

                                    ' OK, write this sucker into the database.
                                    Dim o_crop As DataRow
                                    o_crop = StateCUSourceDataSet.Tables("structures_to_crops").NewRow()
                                    o_crop("wdid") = tazs_well_no
                                    o_crop("crop_name") = tcrop_name
                                    o_crop("year") = tcdsyear
                                    ' The stored acreage is the derived tcrop_pattern, not the raw
                                    ' value from columns 36-45.
                                    o_crop("acreage") = tcrop_pattern
                                    StateCUSourceDataSet.Tables("structures_to_crops").Rows.Add(o_crop)
                                    ' With a crop count of 3, the first two crop lines keep
                                    ' reading crops and the third switches back, so the following
                                    ' line is parsed as a year record.
                                    If tcrop_no < tncrops_to_read Then
                                        tReadOnlyYearRecord = False
                                    Else
                                        tReadOnlyYearRecord = True
                                    End If
                                End If
                            Else
                                ' we are reading in the first record of the file -- the time series parameters
                                Dim o_srecord As DataRow
                                o_srecord = StateCUSourceDataSet.Tables("cds_copied_records").NewRow()
                                o_srecord("record_index") = tRecordIndex
                                o_srecord("record_text") = record
                                StateCUSourceDataSet.Tables("cds_copied_records").Rows.Add(o_srecord)
                                tRecordIndex = tRecordIndex + 1
                                tInTimeSeriesOfAcreage = True
                                ' Control line: start year in columns 7-10 and end year in columns
                                ' 22-25; a blank field gives 0.
                                cdsminyr = Val(Trim(Mid(record, 7, 4)))
                                cdsmaxyr = Val(Trim(Mid(record, 22, 4)))
                                ' Makes the first data line after the control line a year record.
                                tReadOnlyYearRecord = True
                            End If
                        End If
                    End If
                Loop Until (record Is Nothing) ' quit when we hit the end of the file
                sr.Close()
            End Using
            b_success = True
        Catch ex As Exception
            ' Tables were cleared before parsing began, so after a failure they hold only the rows
            ' added up to the bad line.
            b_success = False
        End Try
        Return b_success
    End Function
#End Region
#Region "DDH"
    ''' <summary>
    ''' Reads a monthly diversion file into ddh_copied_records and structures_diversions and sets
    ''' ddhminyr, ddhmaxyr and ddhcalyr from the control line. Each data line after the control line
    ''' yields twelve rows, one per value column. Returns True when the whole file is read without
    ''' an exception.
    ''' </summary>
    Public Function LoadDDHFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim b_success As Boolean
        ' Outside the Try, so an exception here reaches the caller rather than producing False.
        CompleteStateCUFileName(myFileName)
        Try
            Dim o_record As DataRow
            Dim record As String
            Using sr = New StreamReader(myFileName)
                ' clear out old records from ddh_copied_records and structures_diversions tables
                StateCUSourceDataSet.Tables("ddh_copied_records").Clear()
                StateCUSourceDataSet.Tables("structures_diversions").Clear()
                Dim tRecordIndex = 0
                ' One flag is enough here: after the control line every data line has the same
                ' layout of year, identifier and twelve values.
                Dim tInTimeSeries As Boolean = False
                Dim tddhyear As Integer = 0
                Dim tazs_well_no As String = ""
                Dim tmonth As Integer = 0
                Dim tacrefttot As Single = 0
                ' Sentinels kept when no control line is found.
                ddhminyr = 9999
                ddhmaxyr = 0
                Do
                    record = sr.ReadLine                             ' read one line from the file
                    If Len(record) > 0 Then                        ' skip blank lines
                        If Left(record, 1) = "#" Then                ' this is a comment line
                            o_record = StateCUSourceDataSet.Tables("ddh_copied_records").NewRow()
                            o_record("record_index") = tRecordIndex
                            o_record("record_text") = record
                            StateCUSourceDataSet.Tables("ddh_copied_records").Rows.Add(o_record)
                            tRecordIndex = tRecordIndex + 1
                        Else
                            ' this is not a comment line.  Read it.
                            If tInTimeSeries = True Then        ' reading a time series
                                ' Unlike Val, Int16.Parse throws on a blank or non-numeric year,
                                ' so one malformed record ends the load with False after the rows
                                ' already added.
                                tddhyear = Int16.Parse(Trim(Mid(record, 1, 4)))
                                ' Identifier occupies columns 6-17, just before the first value
                                ' column.
                                tazs_well_no = Trim(Mid(record, 6, 12))
                                tmonth = 1
                                ' Value column n starts at 18 + (n - 1) * 8 and is 8 wide, e.g.
                                ' column 1 at 18, column 2 at 26, column 12 at 106. A line too
                                ' short for all twelve gives a blank field, which Single.Parse
                                ' rejects.
                                Do
                                    tacrefttot = Single.Parse(Trim(Mid(record, 18 + (tmonth - 1) * 8, 8)))
                                    ' OK, write this sucker into the database.
                                    Dim o_tms As DataRow
                                    o_tms = StateCUSourceDataSet.Tables("structures_diversions").NewRow()
                                    o_tms("wdid") = tazs_well_no
                                    o_tms("year") = tddhyear
                                    ' The stored month is the column position 1-12 as read; it is
                                    ' not shifted when the file is water-year based.
                                    o_tms("month") = tmonth
                                    o_tms("diversion") = tacrefttot
                                    StateCUSourceDataSet.Tables("structures_diversions").Rows.Add(o_tms)
                                    tmonth = tmonth + 1
                                Loop Until tmonth >= 13
                            Else
                                ' we are reading in the first record of the file -- the time series parameters
                                ' should be found here. Might as well log them into our database rather
                                ' than re-reading the file
                                Dim o_trecord As DataRow
                                o_trecord = StateCUSourceDataSet.Tables("ddh_copied_records").NewRow()
                                o_trecord("record_index") = tRecordIndex
                                o_trecord("record_text") = record
                                StateCUSourceDataSet.Tables("ddh_copied_records").Rows.Add(o_trecord)
                                tRecordIndex = tRecordIndex + 1
                                tInTimeSeries = True
                                ' Control line: start year in columns 7-10, end year in columns
                                ' 22-25.
                                ddhminyr = Val(Trim(Mid(record, 7, 4)))
                                ddhmaxyr = Val(Trim(Mid(record, 22, 4)))
                                ' find out if tsallw is calendar year based
                                If LCase(Mid(record, 33, 3)) = "cyr" Then
                                    ddhcalyr = True
                                Else
                                    ddhcalyr = False
                                    ' For a non-calendar file the start year moves forward one,
                                    ' e.g. a control line reading 1950 gives ddhminyr 1951;
                                    ' ddhmaxyr is left as read.
                                    ddhminyr = ddhminyr + 1 ' advance the start year to the next Water year
                                End If
                            End If
                        End If
                    End If
                Loop Until (record Is Nothing) ' quit when we hit the end of the file
                sr.Close()
            End Using
            b_success = True
        Catch ex As Exception
            b_success = False
        End Try
        Return b_success
    End Function
#End Region
#Region "PVH"
    ''' <summary>
    ''' Reads a monthly well pumping file into pvh_copied_records and structures_pumping and sets
    ''' pvhminyr, pvhmaxyr and pvhcalyr. The record layout and control-line handling match the
    ''' diversion loader; only the tables and the stored column name differ.
    ''' </summary>
    Public Function LoadPVHFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim b_success As Boolean
        ' Outside the Try, so an exception here is not turned into False.
        CompleteStateCUFileName(myFileName)
        Try
            Dim o_record As DataRow
            Dim record As String
            Using sr = New StreamReader(myFileName)
                ' clear out old records from pvh_copied_records and structures_pumping tables
                StateCUSourceDataSet.Tables("pvh_copied_records").Clear()
                StateCUSourceDataSet.Tables("structures_pumping").Clear()
                Dim tRecordIndex = 0
                Dim tInTimeSeries As Boolean = False
                Dim tpvhyear As Integer = 0
                Dim tazs_well_no As String = ""
                Dim tmonth As Integer = 0
                Dim tpumping As Single = 0
                ' Sentinels kept when no control line is found.
                pvhminyr = 9999
                pvhmaxyr = 0
                Do
                    record = sr.ReadLine                             ' read one line from the file
                    If Len(record) > 0 Then                        ' skip blank lines
                        If Left(record, 1) = "#" Then                ' this is a comment line
                            o_record = StateCUSourceDataSet.Tables("pvh_copied_records").NewRow()
                            o_record("record_index") = tRecordIndex
                            o_record("record_text") = record
                            StateCUSourceDataSet.Tables("pvh_copied_records").Rows.Add(o_record)
                            tRecordIndex = tRecordIndex + 1
                        Else
                            ' this is not a comment line.  Read it.
                            If tInTimeSeries = True Then        ' reading a time series
                                ' Year in columns 1-4 via Int16.Parse and identifier in columns
                                ' 6-17; a bad year throws and the load returns False.
                                tpvhyear = Int16.Parse(Trim(Mid(record, 1, 4)))
                                tazs_well_no = Trim(Mid(record, 6, 12))
                                tmonth = 1
                                Do
                                    ' Same offsets as the diversion file: column n of 12 starts at
                                    ' 18 + (n - 1) * 8, so column 12 starts at 106.
                                    tpumping = Single.Parse(Trim(Mid(record, 18 + (tmonth - 1) * 8, 8)))
                                    ' OK, write this sucker into the database.
                                    Dim o_tms As DataRow
                                    o_tms = StateCUSourceDataSet.Tables("structures_pumping").NewRow()
                                    o_tms("wdid") = tazs_well_no
                                    o_tms("year") = tpvhyear
                                    o_tms("month") = tmonth
                                    ' Stored month is the column position, not adjusted for
                                    ' water-year files.
                                    o_tms("pumping") = tpumping
                                    StateCUSourceDataSet.Tables("structures_pumping").Rows.Add(o_tms)
                                    tmonth = tmonth + 1
                                Loop Until tmonth >= 13
                            Else
                                ' we are reading in the first record of the file -- the time series parameters
                                ' should be found here. Might as well log them into our database rather
                                ' than re-reading the file
                                Dim o_trecord As DataRow
                                o_trecord = StateCUSourceDataSet.Tables("pvh_copied_records").NewRow()
                                o_trecord("record_index") = tRecordIndex
                                o_trecord("record_text") = record
                                StateCUSourceDataSet.Tables("pvh_copied_records").Rows.Add(o_trecord)
                                tRecordIndex = tRecordIndex + 1
                                tInTimeSeries = True
                                ' Start year from columns 7-10, end year from columns 22-25.
                                pvhminyr = Val(Trim(Mid(record, 7, 4)))
                                pvhmaxyr = Val(Trim(Mid(record, 22, 4)))
                                ' find out if tsallw is calendar year based
                                If LCase(Mid(record, 33, 3)) = "cyr" Then
                                    pvhcalyr = True
                                Else
                                    pvhcalyr = False
                                    ' Non-calendar files advance the start year by one, e.g. 1975
                                    ' becomes 1976.
                                    pvhminyr = pvhminyr + 1 ' advance the start year to the next Water year
                                End If
                            End If
                        End If
                    End If
                Loop Until (record Is Nothing) ' quit when we hit the end of the file
                sr.Close()
            End Using
            b_success = True
        Catch ex As Exception
            b_success = False
        End Try
        Return b_success
    End Function
#End Region
#Region "IPY"
    ''' <summary>
    ''' Reads a yearly irrigation parameter file into ipy_copied_records and four per-structure
    ''' tables: efficiency, irrigation method acreage, maximum pumping and groundwater mode. The
    ''' control line is optional; without it the year range is built from the records themselves.
    ''' Returns True when the whole file is read without an exception.
    ''' </summary>
    Public Function LoadIPYFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim b_success As Boolean
        ' Outside the Try, so an exception here reaches the caller.
        CompleteStateCUFileName(myFileName)
        Try

            Dim o_record As DataRow
            Dim record As String
            Using sr = New StreamReader(myFileName)
                ' clear all ipy tables
                StateCUSourceDataSet.Tables("ipy_copied_records").Clear()
                ' All five tables are cleared before reading, so even a failed load discards every
                ' earlier IPY row.
                StateCUSourceDataSet.Tables("structures_efficiency").Clear()
                StateCUSourceDataSet.Tables("structures_irrigation_method").Clear()
                StateCUSourceDataSet.Tables("structures_max_pumping").Clear()
                StateCUSourceDataSet.Tables("structures_gwmode").Clear()
                ' set up some variables
                Dim tRecordIndex = 0
                Dim tInTimeSeries As Boolean = False
                Dim tipyyear As Integer = 0
                Dim tidentifier As String = ""
                Dim tcanal_eff As Single = 0
                Dim tflood_eff As Single = 0
                Dim tspr_eff As Single = 0
                Dim tswonly_flood As Single = 0
                Dim tswonly_sprinkler As Single = 0
                Dim tswgw_flood As Single = 0
                Dim tswgw_sprinkler As Single = 0
                Dim tmaxpump_af As Single = 0
                Dim tgwmode As Integer = 0
                Dim tgwpumpcapacity As Single = 0
                ' Set only when a control line is seen; decides whether the year range comes from
                ' that line or from the records.
                Dim tHasHeader As Boolean = False
                ' Starting values that the first record replaces when no control line exists; with
                ' no records at all they stay 9999 and 0.
                ipyminyr = 9999
                ipymaxyr = 0
                Do
                    record = sr.ReadLine                             ' read one line from the file
                    If Len(record) > 0 Then                        ' skip blank lines
                        If Left(record, 1) = "#" Then                ' this is a comment line
                            o_record = StateCUSourceDataSet.Tables("ipy_copied_records").NewRow()
                            o_record("record_index") = tRecordIndex
                            o_record("record_text") = record
                            StateCUSourceDataSet.Tables("ipy_copied_records").Rows.Add(o_record)
                            tRecordIndex = tRecordIndex + 1
                        Else
                            ' this is not a comment line.  Read it.
                            ' a first line that starts with a year means there is no control line (its first columns are blank)
                            If tInTimeSeries = True OrElse Trim(Mid(record, 1, 4)) <> "" Then
                                tInTimeSeries = True
                                ' read an IPY record
                                If (blnReadIPYFileRecord(record, tipyyear, tidentifier, tcanal_eff, _
                                                        tflood_eff, tspr_eff, tswonly_flood, tswonly_sprinkler, tswgw_flood, tswgw_sprinkler, tmaxpump_af, tgwmode, tgwpumpcapacity)) = True Then
                                    ' this was a good IPY record
                                    If Not tHasHeader Then
                                        ' Without a control line the range widens with each
                                        ' record, e.g. years 1960, 1950 and 1975 give 1950 to
                                        ' 1975.
                                        If tipyyear < ipyminyr Then ipyminyr = tipyyear
                                        If tipyyear > ipymaxyr Then ipymaxyr = tipyyear
                                    End If
                                    Dim o_ie As DataRow
                                    o_ie = StateCUSourceDataSet.Tables("structures_efficiency").NewRow()
                                    o_ie("wdid") = tidentifier
                                    o_ie("year") = tipyyear
                                    ' Efficiencies are read as percentages and stored as
                                    ' fractions, e.g. 65 becomes 0.65.
                                    o_ie("canal_efficiency") = tcanal_eff / 100.0
                                    o_ie("flood_efficiency") = tflood_eff / 100.0
                                    o_ie("sprinkler_efficiency") = tspr_eff / 100.0
                                    StateCUSourceDataSet.Tables("structures_efficiency").Rows.Add(o_ie)
                                    Dim o_im As DataRow
                                    ' Each accepted record adds one row to each of the four
                                    ' tables, all with the same wdid and year.
                                    o_im = StateCUSourceDataSet.Tables("structures_irrigation_method").NewRow()
                                    o_im("wdid") = tidentifier
                                    o_im("year") = tipyyear
                                    o_im("sw_flood_acreage") = tswonly_flood
                                    o_im("sw_sprinkler_acreage") = tswonly_sprinkler
                                    o_im("sw_gw_flood_acreage") = tswgw_flood
                                    o_im("sw_gw_sprinkler_acreage") = tswgw_sprinkler
                                    StateCUSourceDataSet.Tables("structures_irrigation_method").Rows.Add(o_im)
                                    Dim o_mp As DataRow
                                    o_mp = StateCUSourceDataSet.Tables("structures_max_pumping").NewRow()
                                    o_mp("wdid") = tidentifier
                                    o_mp("year") = tipyyear
                                    o_mp("max_monthly_pumping_af") = tmaxpump_af
                                    StateCUSourceDataSet.Tables("structures_max_pumping").Rows.Add(o_mp)
                                    Dim o_gwm As DataRow
                                    o_gwm = StateCUSourceDataSet.Tables("structures_gwmode").NewRow()
                                    o_gwm("wdid") = tidentifier
                                    o_gwm("year") = tipyyear
                                    o_gwm("gwmode") = tgwmode
                                    StateCUSourceDataSet.Tables("structures_gwmode").Rows.Add(o_gwm)
                                End If
                            Else
                                ' We are reading the first line of the ipy file.  This usually has
                                ' the time series control information, but it isn't required.
                                Dim o_trecord As DataRow
                                ' The control line is copied with the same running record_index as
                                ' comment lines, keeping its place among them.
                                o_trecord = StateCUSourceDataSet.Tables("ipy_copied_records").NewRow()
                                o_trecord("record_index") = tRecordIndex
                                o_trecord("record_text") = record
                                StateCUSourceDataSet.Tables("ipy_copied_records").Rows.Add(o_trecord)
                                tRecordIndex = tRecordIndex + 1
                                ' A first non-comment line that starts with blanks is copied here
                                ' as the control line. No calendar or water year test is
                                ' made, so the range is kept as read.
                                tHasHeader = True
                                tInTimeSeries = True
                                ' Start year from columns 7-10 and end year from columns 22-25,
                                ' replacing the sentinels directly.
                                ipyminyr = Val(Trim(Mid(record, 7, 4)))
                                ipymaxyr = Val(Trim(Mid(record, 22, 4)))
                            End If
                        End If
                    End If
                Loop Until (record Is Nothing) ' quit when we hit the end of the file
                sr.Close()
            End Using

            b_success = True
        Catch ex As Exception
            b_success = False

        End Try
        Return b_success
    End Function
    Public Function ipy_record_parser(ByRef record As String, ByRef year As Integer, ByRef id As String, ByRef canal_eff As Single, _
                                      ByRef flood_eff As Single, ByRef sprinkler_eff As Single, ByRef sw_only_flood_acres As Single, _
                                      ByRef sw_only_sprinkler_acres As Single, ByRef sw_gw_flood_acres As Single, ByRef sw_gw_sprinkler_acres As Single, _
                                      ByRef max_monthly_pumping_af As Single, ByRef gwmode As Integer) As Boolean
        Dim b_success = False

        Return b_success
    End Function
#End Region
    ''' <summary>
    ''' Reads the response file: comment lines go to rcu_copied_records and every other line is
    ''' split into a keyword and token and applied as a setting. After the file is read it runs
    ''' shape-file processing and a further data load, whose exceptions also produce False. Unlike
    ''' the other loaders, the file name is used as given.
    ''' </summary>
    Public Function LoadRCUFileIntoSourceDataset(ByVal myFileName As String) As Boolean
        Dim b_success As Boolean
        Try
            Dim o_record As DataRow
            Dim record As String
            Using sr = New StreamReader(myFileName)
                ' clear out old records from the rcu_copied_records table
                StateCUSourceDataSet.Tables("rcu_copied_records").Clear()
                ' get the data directory
                datapath = My.Computer.FileSystem.GetFileInfo(myFileName).DirectoryName
                Dim tRecordIndex = 0
                Dim rkeyword As String = ""
                Dim rtoken As String = ""
                Do
                    record = sr.ReadLine                             ' read one line from the file
                    If Len(record) > 0 Then                        ' skip blank lines
                        If Left(record, 1) = "#" Then                ' this is a comment line
                            o_record = StateCUSourceDataSet.Tables("rcu_copied_records").NewRow()
                            o_record("record_index") = tRecordIndex
                            o_record("record_text") = record
                            StateCUSourceDataSet.Tables("rcu_copied_records").Rows.Add(o_record)
                            tRecordIndex = tRecordIndex + 1
                        Else
                            ' Reset before each call so a line that fails to parse cannot leave
                            ' the previous line's keyword and token in place.
                            rkeyword = ""
                            rtoken = ""
                            ' Lines that GetRCUParameters rejects are skipped without error and
                            ' are not copied anywhere.
                            If GetRCUParameters(record, rkeyword, rtoken) Then
                                SetRCUParameters(rkeyword, rtoken)
                            End If
                        End If
                    End If
                Loop Until (record Is Nothing) ' quit when we hit the end of the file
                sr.Close()
                ' Runs only after every setting in the file has been applied, still inside the
                ' Using block and the Try.
                process_shape_files()
                ' Cleared after shape-file processing, so the following data load sees gisfile
                ' empty.
                gisfile = ""
                LoadRCUDataIntoSourceDataSet()
            End Using
            b_success = True
        Catch ex As Exception
            b_success = False
        End Try
        Return b_success
    End Function

    ''' <summary>
    ''' Maps a file-type token to a type name and extension through the ByRef outputs and returns
    ''' whether the token was recognised. For most types the short extension and the long type name
    ''' give the same result, e.g. "ddh" and "Diversion_Historic_Monthly" both yield
    ''' Diversion_Historic_Monthly and ddh.
    ''' </summary>
    Public Function ConvertFileTypeTokenToFileTypeAndExtension(ByRef MyToken As String, ByRef MyFileType As String, ByRef MyExt As String) As Boolean
        Dim b_success = True
        ' Surrounding blanks are ignored, so " cds " matches the "cds" case; MyToken itself is not
        ' changed.
        Select Case Trim(MyToken)
            Case "ccu", "CUControl"
                MyFileType = "CUControl"
                MyExt = "ccu"
            Case "cli", "ClimateStation"
                MyFileType = "ClimateStation"
                MyExt = "cli"
            Case "str", "Structure"
                MyFileType = "Structure"
                MyExt = "str"
            Case "tmp", "MeanTemperature_Monthly"
                MyFileType = "MeanTemperature_Monthly"
                MyExt = "tmp"
            Case "ppt", "Precipitation_Monthly"
                MyFileType = "Precipitation_Monthly"
                MyExt = "ppt"
            Case "fd", "FrostDate_Yearly"
                MyFileType = "FrostDate_Yearly"
                MyExt = "fd"
            Case "cch", "CropCharacteristic"
                MyFileType = "CropCharacteristic"
                MyExt = "cch"
            Case "kbc", "Blaney-Criddle_CropCoefficient"
                MyFileType = "Blaney-Criddle_CropCoefficient"
                MyExt = "kbc"
            Case "cds", "CropDistribution_Yearly"
                MyFileType = "CropDistribution_Yearly"
                MyExt = "cds"
            Case "ddh", "Diversion_Historic_Monthly"
                MyFileType = "Diversion_Historic_Monthly"
                MyExt = "ddh"
            Case "pvh", "Well_Historic_Monthly"
                MyFileType = "Well_Historic_Monthly"
                MyExt = "pvh"
            Case "ipy", "IrrigationParameter_Yearly"
                MyFileType = "IrrigationParameter_Yearly"
                MyExt = "ipy"
            Case "ddr", "Diversion_Right"
                MyFileType = "Diversion_Right"
                MyExt = "ddr"
            Case "adm", "AdministrationDate_Monthly"
                MyFileType = "AdministrationDate_Monthly"
                MyExt = "adm"
            Case "add", "AdministrationDate_Daily"
                MyFileType = "AdministrationDate_Daily"
                MyExt = "add"
            Case "ddy", "Diversion_Historic_Daily"
                MyFileType = "Diversion_Historic_Daily"
                MyExt = "ddy"
            Case "kpm", "Penman_CropCoefficient"
                MyFileType = "Penman_CropCoefficient"
                MyExt = "kpm"
            Case "tmx", "MaxTemperature_Daily"
                MyFileType = "MaxTemperature_Daily"
                MyExt = "tmx"
            Case "tmn", "MinTemperature_Daily"
                MyFileType = "MinTemperature_Daily"
                MyExt = "tmn"
            Case "pdy", "Precipitation_Daily"
                MyFileType = "Precipitation_Daily"
                MyExt = "pdy"
            Case "sol", "SolarRadiation_Daily"
                MyFileType = "SolarRadiation_Daily"
                MyExt = "sol"
            Case "vap", "VaporPressure_Daily"
                MyFileType = "VaporPressure_Daily"
                MyExt = "vap"
            Case "wnd", "Wind_Daily"
                MyFileType = "Wind_Daily"
                MyExt = "wnd"
            Case "kmh", "ModifiedHargreaves_CropCoefficient"
                MyFileType = "ModifiedHargreaves_CropCoefficient"
                MyExt = "kmh"
            Case "dra", "Drain_Historic_Monthly"
                MyFileType = "Drain_Historic_Monthly"
                MyExt = "dra"
            Case "gis", "GeographicInformation"
                MyFileType = "GeographicInformation"
                MyExt = "gis"
            ' The GIS cases accept several aliases each and all map to a gis_* type name with the
            ' extension "shp", e.g. "rivers" gives gis_rivers and shp.
            Case "gis_state", "stateboundary", "stategis"
                MyFileType = "gis_state"
                MyExt = "shp"
            Case "gis_div", "basin", "divgis", "divisionboundary", "gis_basins"
                MyFileType = "gis_basins"
                MyExt = "shp"
            Case "gis_hydro", "hydrogis", "rivers", "gis_rivers"
                MyFileType = "gis_rivers"
                MyExt = "shp"
            Case "gis_str", "strucgis", "diversion", "gis_structures"
                MyFileType = "gis_structures"
                MyExt = "shp"
            Case "gis_clim", "climgis", "gis_climate_stations", "climatestation"
                MyFileType = "gis_climate_stations"
                MyExt = "shp"
            ' An unknown token sets both outputs to empty strings and returns False, so callers
            ' can rely on the outputs only when True is returned.
            Case Else
                MyFileType = ""
                MyExt = ""
                b_success = False
        End Select

        Return b_success
    End Function
End Module
