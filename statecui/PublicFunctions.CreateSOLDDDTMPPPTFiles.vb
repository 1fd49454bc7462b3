' Writes four fixed-width text files (daily SOL, daily DDD, monthly TMP and monthly PPT) from
' tables held in StateCUTargetDataSet. Each writer follows the same order: it writes the supplied
' comment record, then "# " notes from table_list, then stored copied records verbatim, and then
' data lines rebuilt from the matching data table. The daily writers load every value into a
' station/year/month/day array pre-filled with -999 before writing. The monthly writers query the
' table once per year, station and month. Year bounds come from shared variables such as
' solminyr/solmaxyr, which must be set before any of these is called.
Option Strict Off
Option Explicit On

Partial Module PublicFunctions

    ''' <summary>
    ''' Writes the daily SOL file: one line per year, month and station, holding 31 day values with
    ''' one decimal and a trailing mean of the days that are averaged.
    ''' </summary>
    Public Sub CreateSOLFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        ' Called on the name before the writer opens the file, so the name is completed before
        ' anything is written.
        CompleteStateCUFileName(myFileName)
        ' The writer is opened before the Try, so the Finally block always has an open stream to
        ' close, even if a table lookup below throws.
        Dim fO1 As New System.IO.StreamWriter(myFileName)
        Try

        Dim myRows() As DataRow
        Dim iRowIndex As Integer
        Dim myRow As DataRow
        Dim stations(,,,) As Single
        Dim myStations() As String
        Dim myStationCount As Integer
        Dim stationAlreadyExists As Boolean
        Dim iStation As Integer
        Dim yrix As Short
        Dim moix As Short, daix As Short
        Dim solrow As DataRow
        Dim hydyr As Short, mo As Short, da As Short
        Dim stix As Short
        Dim hydyrix As Short
        Dim curHydYear As Short
        Dim wy As Short
        Dim curLine As String
        Dim meanSol As Single
        Dim mon As Short
        Dim numNegatives As Short

        '-- Write all the comment records

        fO1.WriteLine(myCommentRecord)
        ' Only table_list rows whose name is 'stations_daily_sol' supply notes, and each note
        ' becomes a separate "# " line.
        myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_sol'")
        For iRowIndex = 1 To myRows.Length
            fO1.WriteLine("# " + myRows(iRowIndex - 1).Item("note").ToString)
        Next

        '-- Write copied data records (original order, not updated with graph data)

        For Each myRow In StateCUTargetDataSet.Tables("sol_copied_records").Rows
            ' Copied records go out in the order they are stored in the table, ahead of every
            ' regenerated data line.
            fO1.WriteLine(myRow("record_text"))
        Next

        '-- Build the detailed data array

        myStationCount = 0
        ' The station list comes only from rows dated January 1 of solminyr. A station with no row
        ' on that day gets no index, and all of its rows are skipped when the array is filled
        ' below.
        For Each myRow In StateCUTargetDataSet.Tables("stations_daily_sol").Select("year = " + solminyr.ToString + " and month = 1 and day = 1")
            stationAlreadyExists = False
            For iStation = 0 To myStationCount - 1
                If myStations(iStation) = myRow.Item("id") Then stationAlreadyExists = True
            Next
            If stationAlreadyExists = False Then
                ' The upper bound myStationCount + 1 leaves a spare slot at the end. Loops only
                ' read the first myStationCount entries, so the spare slot is never used.
                ReDim Preserve myStations(myStationCount + 1)
                myStations(myStationCount) = myRow.Item("id").ToString
                myStationCount = myStationCount + 1
            End If
        Next
        ' Days are fixed at 31 for every month. For example, with 3 stations and years 1950 to
        ' 1952, the array is 3 x 3 x 12 x 31.
        ReDim stations(myStationCount - 1, CShort(solmaxyr - solminyr), 11, 30)

        ' Every cell starts at -999, so a day with no row in the table is written as -999.0 and
        ' marks its month's mean as missing.
        For yrix = 0 To myStationCount - 1
            For hydyrix = 0 To solmaxyr - solminyr
                For moix = 0 To 11
                    For daix = 0 To 30
                        stations(yrix, hydyrix, moix, daix) = -999
                    Next
                Next
            Next
        Next

        For Each solrow In StateCUTargetDataSet.Tables("stations_daily_sol").Rows
            stix = -1
            For iStation = 0 To myStationCount - 1
                ' Rows are matched to stations by column 0 as text. Columns 1 to 4 are read by
                ' position as year, month, day and value, so the table's column order matters.
                If myStations(iStation) = solrow(0).ToString Then
                    stix = iStation
                End If
            Next
            hydyr = CShort(solrow(1))
            mo = CShort(solrow(2))
            da = CShort(solrow(3))
            ' For example, with solminyr 1950, a row for 1952, month 3, day 5 lands in
            ' stations(stix, 2, 2, 4). Rows with stix -1 are dropped.
            If stix >= 0 Then stations(stix, hydyr - solminyr, mo - 1, da - 1) = CSng(solrow(4))
        Next

        '-- Write the data

        For hydyrix = 0 To solmaxyr - solminyr
            ' For each year, all stations are written for month 1, then all for month 2, and so on
            ' up to month 12.
            curHydYear = solminyr + hydyrix
            wy = 0
            Do
                mon = wy + 1
                For iStation = 0 To myStationCount - 1
                    curLine = ""
                    ' The fixed-width prefix is built from a right-aligned 4-character year, two
                    ' spaces, a right-aligned 2-character month, one space, and the id cut or
                    ' padded to 12. For example, 1975, month 3 and "ABC" give "1975   3 ABC"
                    ' followed by 9 spaces.
                    curLine = Space(4 - Len(curHydYear.ToString)) + curHydYear.ToString + Space(2) + Space(2 - Len(mon.ToString)) + mon.ToString + Space(1) + Left(myStations(iStation), 12) + Space(12 - Len(Left(myStations(iStation), 12)))
                    meanSol = 0.0
                    numNegatives = 0
                    ' Days 1 to 28 are always written and averaged. Each value is right-aligned in
                    ' 8 characters, so 12.34 becomes four spaces then "12.3". One -999 sets
                    ' meanSol to -999, and the ElseIf then stops any further summing.
                    For da = 0 To 27
                        curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.0"))) + stations(iStation, hydyrix, wy, da).ToString("####.0")
                        If stations(iStation, hydyrix, wy, da) = -999 Then
                            meanSol = -999
                        ElseIf meanSol <> -999 Then
                            meanSol = meanSol + stations(iStation, hydyrix, wy, da)
                            numNegatives = numNegatives + 1
                        End If
                    Next
                    ' The month number decides which of days 29 to 31 count toward the mean. All
                    ' three of those days are written in every case.
                    Select Case mon
                        ' In February, days 29 to 31 are written but never added to meanSol, so
                        ' the mean covers only the first 28 days.
                        Case 2
                            For da = 28 To 30
                                curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.0"))) + stations(iStation, hydyrix, wy, da).ToString("####.0")
                            Next
                        ' In these months, days 29 and 30 take part in the mean. Day 31 is written
                        ' only.
                        Case 4, 6, 9, 11
                            For da = 28 To 29
                                curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.0"))) + stations(iStation, hydyrix, wy, da).ToString("####.0")
                                If stations(iStation, hydyrix, wy, da) = -999 Then
                                    meanSol = -999
                                ElseIf meanSol <> -999 Then
                                    meanSol = meanSol + stations(iStation, hydyrix, wy, da)
                                    numNegatives = numNegatives + 1
                                End If
                            Next
                            For da = 30 To 30
                                curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.0"))) + stations(iStation, hydyrix, wy, da).ToString("####.0")
                            Next
                        ' In every remaining month, all of days 29 to 31 are summed, so the mean
                        ' covers 31 days.
                        Case Else
                            For da = 28 To 30
                                curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.0"))) + stations(iStation, hydyrix, wy, da).ToString("####.0")
                                If stations(iStation, hydyrix, wy, da) = -999 Then
                                    meanSol = -999
                                ElseIf meanSol <> -999 Then
                                    meanSol = meanSol + stations(iStation, hydyrix, wy, da)
                                    numNegatives = numNegatives + 1
                                End If
                            Next
                    End Select
                    ' The empty branch leaves -999 in place. Otherwise the sum is divided by
                    ' numNegatives, which counts the days added. For example, 28 days of 10.0 give
                    ' 280 / 28 = 10.0.
                    If meanSol = -999 Then
                    Else
                        meanSol = meanSol / numNegatives
                    End If
                    ' The mean uses a 10-character field, wider than the 8-character day fields.
                    curLine = curLine + Space(10 - Len(meanSol.ToString("####.0"))) + meanSol.ToString("####.0")
                    fO1.WriteLine(curLine)
                Next
                wy = wy + 1
            Loop Until wy > 11

        Next
        Finally
            ' The writer is closed on both normal and exception exits.
            fO1.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the daily DDD file in the same layout as the SOL writer. It keys stations by wdid,
    ''' writes values with two decimals, and scales the trailing total by 1.9835 instead of
    ''' averaging it.
    ''' </summary>
    Public Sub CreateDDDFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        CompleteStateCUFileName(myFileName)
        Dim fO1 As New System.IO.StreamWriter(myFileName)
        Try

        Dim myRows() As DataRow
        Dim iRowIndex As Integer
        Dim myRow As DataRow
        Dim stations(,,,) As Single
        Dim myStations() As String
        Dim myStationCount As Integer
        Dim stationAlreadyExists As Boolean
        Dim iStation As Integer
        Dim yrix As Short
        Dim moix As Short, daix As Short
        Dim dddrow As DataRow
        Dim hydyr As Short, mo As Short, da As Short
        Dim stix As Short
        Dim hydyrix As Short
        Dim curHydYear As Short
        Dim wy As Short
        Dim curLine As String
        Dim meanDDD As Single
        Dim mon As Short
        Dim numNegatives As Short

        '-- Write all the comment records

        fO1.WriteLine(myCommentRecord)
        myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_daily_ddd'")
        For iRowIndex = 1 To myRows.Length
            fO1.WriteLine("# " + myRows(iRowIndex - 1).Item("note").ToString)
        Next

        '-- Write copied data records (original order, not updated with graph data)

        For Each myRow In StateCUTargetDataSet.Tables("ddd_copied_records").Rows
            fO1.WriteLine(myRow("record_text"))
        Next

        '-- Build the detailed data array

        myStationCount = 0
        ' Only structures with a row on January 1 of dddminyr enter the station list, so rows of
        ' any other structure are skipped later.
        For Each myRow In StateCUTargetDataSet.Tables("structures_daily_ddd").Select("year = " + dddminyr.ToString + " and month = 1 and day = 1")
            stationAlreadyExists = False
            For iStation = 0 To myStationCount - 1
                If myStations(iStation) = myRow.Item("wdid") Then stationAlreadyExists = True
            Next
            If stationAlreadyExists = False Then
                ReDim Preserve myStations(myStationCount + 1)
                myStations(myStationCount) = myRow.Item("wdid").ToString
                myStationCount = myStationCount + 1
            End If
        Next
        ' The array is sized as for SOL, but over the dddminyr to dddmaxyr span.
        ReDim stations(myStationCount - 1, CShort(dddmaxyr - dddminyr), 11, 30)

        For yrix = 0 To myStationCount - 1
            For hydyrix = 0 To dddmaxyr - dddminyr
                For moix = 0 To 11
                    For daix = 0 To 30
                        stations(yrix, hydyrix, moix, daix) = -999
                    Next
                Next
            Next
        Next

        For Each dddrow In StateCUTargetDataSet.Tables("structures_daily_ddd").Rows
            stix = -1
            For iStation = 0 To myStationCount - 1
                If myStations(iStation) = dddrow(0).ToString Then
                    stix = iStation
                End If
            Next
            hydyr = CShort(dddrow(1))
            mo = CShort(dddrow(2))
            da = CShort(dddrow(3))
            ' Column positions 1 to 4 are read as year, month, day and value. The day index is da
            ' - 1, so day 31 maps to slot 30.
            If stix >= 0 Then stations(stix, hydyr - dddminyr, mo - 1, da - 1) = CSng(dddrow(4))
        Next

        '-- Write the data

        For hydyrix = 0 To dddmaxyr - dddminyr
            curHydYear = dddminyr + hydyrix
            wy = 0
            Do
                mon = wy + 1
                For iStation = 0 To myStationCount - 1
                    curLine = ""
                    curLine = Space(4 - Len(curHydYear.ToString)) + curHydYear.ToString + Space(2) + Space(2 - Len(mon.ToString)) + mon.ToString + Space(1) + Left(myStations(iStation), 12) + Space(12 - Len(Left(myStations(iStation), 12)))
                    meanDDD = 0.0
                    numNegatives = 0
                    For da = 0 To 27
                        ' "####.00" puts two decimals in an 8-character field. For example, -999
                        ' becomes "-999.00" with one leading space.
                        curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.00"))) + stations(iStation, hydyrix, wy, da).ToString("####.00")
                        If stations(iStation, hydyrix, wy, da) = -999 Then
                            meanDDD = -999
                        ElseIf meanDDD <> -999 Then
                            meanDDD = meanDDD + stations(iStation, hydyrix, wy, da)
                            numNegatives = numNegatives + 1
                        End If
                    Next
                    Select Case mon
                        Case 2
                            For da = 28 To 30
                                curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.00"))) + stations(iStation, hydyrix, wy, da).ToString("####.00")
                            Next
                        Case 4, 6, 9, 11
                            For da = 28 To 29
                                curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.00"))) + stations(iStation, hydyrix, wy, da).ToString("####.00")
                                If stations(iStation, hydyrix, wy, da) = -999 Then
                                    meanDDD = -999
                                ElseIf meanDDD <> -999 Then
                                    meanDDD = meanDDD + stations(iStation, hydyrix, wy, da)
                                    numNegatives = numNegatives + 1
                                End If
                            Next
                            For da = 30 To 30
                                curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.00"))) + stations(iStation, hydyrix, wy, da).ToString("####.00")
                            Next
                        Case Else
                            For da = 28 To 30
                                curLine = curLine + Space(8 - Len(stations(iStation, hydyrix, wy, da).ToString("####.00"))) + stations(iStation, hydyrix, wy, da).ToString("####.00")
                                If stations(iStation, hydyrix, wy, da) = -999 Then
                                    meanDDD = -999
                                ElseIf meanDDD <> -999 Then
                                    meanDDD = meanDDD + stations(iStation, hydyrix, wy, da)
                                    numNegatives = numNegatives + 1
                                End If
                            Next
                    End Select
                    If meanDDD = -999 Then
                    Else
                        ' The day sum is multiplied by 1.9835 instead of being divided by
                        ' numNegatives. For example, a 30-day sum of 10.00 is written as 19.84
                        ' after rounding. A -999 marker is written unscaled.
                        meanDDD = meanDDD * 1.9835
                    End If
                    curLine = curLine + Space(10 - Len(meanDDD.ToString("####.00"))) + meanDDD.ToString("####.00")
                    fO1.WriteLine(curLine)
                Next
                wy = wy + 1
            Loop Until wy > 11

        Next
        Finally
            ' Closing in Finally flushes all buffered lines even when an exception leaves the loop
            ' early.
            fO1.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the monthly TMP file: one line per year and station, with 12 monthly means and their
    ''' average, each to two decimals.
    ''' </summary>
    Public Sub CreateTMPFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        CompleteStateCUFileName(myFileName)

        Dim myRows() As DataRow, myRow As DataRow, myRowsSearch() As DataRow '-- arrays of DataRows for selecting subset of dataset
        Dim iRowIndex As Integer, i As Integer, iYear As Short, iMonth As Short, iStationCount As Integer '-- row position counters
        Dim MonTemp() As Single, AnnualMeanTemp As Single, annualTotalTemp As Single, numMonths As Integer
        ' The writer is created before the Try, so the Finally block can always close it.
        Dim fO1 As New System.IO.StreamWriter(myFileName)
        Try
        Dim bOutYearTemp As Boolean, stationAlreadyExists As Boolean
        Dim sTempString As String
        Dim myStations() As String

        '-- Write all the comment records

        fO1.WriteLine(myCommentRecord)
        myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_meantemp'")
        For iRowIndex = 1 To myRows.Length
            fO1.WriteLine("# " + myRows(iRowIndex - 1).Item("note").ToString)
        Next

        '-- Write copied data records (original order, not updated with graph data)

        For Each myRow In StateCUTargetDataSet.Tables("tmp_copied_records").Rows
            fO1.WriteLine(myRow("record_text"))
        Next

        '-- Build the detailed data array

        For iYear = tmpminyr To tmpmaxyr
            '-- Build the array of stations to be returned
            iStationCount = 0
            ' Stations are gathered separately for each year from any row in that year. A station
            ' absent from a year writes no line for that year.
            For Each myRow In StateCUTargetDataSet.Tables("stations_meantemp").Select("year = " + Format(iYear, ""))
                stationAlreadyExists = False
                For i = 0 To iStationCount - 1
                    If myStations(i) = myRow.Item("id") Then stationAlreadyExists = True
                Next i
                If stationAlreadyExists = False Then
                    ReDim Preserve myStations(iStationCount + 1)
                    myStations(iStationCount) = myRow.Item("id").ToString
                    iStationCount = iStationCount + 1
                End If
            Next
            '-- Now go through list of stations for year and write the month data for each
            For i = 0 To iStationCount - 1
                ' MonTemp has 13 slots, but only indexes 0 to 11 are filled or written.
                ReDim MonTemp(12)
                annualTotalTemp = 0.0
                AnnualMeanTemp = 0.0
                numMonths = 0
                bOutYearTemp = False
                For iMonth = 1 To 12
                    ' Each listed station needs a row for every month 1 to 12 of the year, because
                    ' the first match is read directly. The id is quoted inside the filter text.
                    myRowsSearch = StateCUTargetDataSet.Tables("stations_meantemp").Select("year = " + Format(iYear, "") + " and month = " + Format(iMonth, "") + " and id = '" + myStations(i) + "'")
                    numMonths = numMonths + 1
                    MonTemp(iMonth - 1) = CSng(myRowsSearch(0).Item("meantemp"))
                    ' Once any month is -999, the total stays -999 for the rest of the year.
                    If MonTemp(iMonth - 1) = -999 Or annualTotalTemp = -999 Then
                        annualTotalTemp = -999.0
                    Else
                        annualTotalTemp = annualTotalTemp + MonTemp(iMonth - 1)
                    End If
                Next
                If annualTotalTemp = -999 Then
                    AnnualMeanTemp = annualTotalTemp
                Else
                    ' numMonths is always 12 at this point. For example, a total of 540.00 gives
                    ' an annual mean of 45.00.
                    AnnualMeanTemp = annualTotalTemp / numMonths
                End If

                sTempString = ""
                ' The year is right-aligned in 4 characters and followed by one space, with no
                ' month field. The id is cut or padded to 12 characters.
                sTempString = Space(4 - Len(iYear.ToString("###0"))) + iYear.ToString("###0") + Space(1)
                sTempString = sTempString + Left(myStations(i), 12) + Space(12 - Len(Left(myStations(i), 12)))
                For iMonth = 1 To 12
                    ' Each month is right-aligned in 8 characters. For example, 45.5 formats as
                    ' "45.50" with three leading spaces.
                    sTempString = sTempString + Space(8 - Len(MonTemp(iMonth - 1).ToString("##0.00"))) + MonTemp(iMonth - 1).ToString("##0.00")
                Next
                sTempString = sTempString + Space(10 - Len(AnnualMeanTemp.ToString("##0.00"))) + AnnualMeanTemp.ToString("##0.00")

                fO1.WriteLine(sTempString)

            Next
        Next

        Finally
            ' The writer is released here whether the year loop completes or throws.
            fO1.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the monthly PPT file in the same layout as TMP. The trailing value is the 12-month
    ''' total rather than a mean.
    ''' </summary>
    Public Sub CreatePPTFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        CompleteStateCUFileName(myFileName)

        Dim myRows() As DataRow, myRow As DataRow, myRowsSearch() As DataRow '-- arrays of DataRows for selecting subset of dataset
        Dim iRowIndex As Integer, i As Integer, iYear As Short, iMonth As Short, iStationCount As Integer '-- row position counters
        Dim MonPpt() As Single, AnnualMeanPpt As Single, annualTotalPpt As Single
        Dim fO1 As New System.IO.StreamWriter(myFileName)
        Try
        Dim bOutYearPpt As Boolean, stationAlreadyExists As Boolean
        Dim sTempString As String
        Dim myStations() As String

        '-- Write all the comment records

        fO1.WriteLine(myCommentRecord)
        myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_precip'")
        For iRowIndex = 1 To myRows.Length
            fO1.WriteLine("# " + myRows(iRowIndex - 1).Item("note").ToString)
        Next

        '-- Write copied data records (original order, not updated with graph data)

        For Each myRow In StateCUTargetDataSet.Tables("ppt_copied_records").Rows
            fO1.WriteLine(myRow("record_text"))
        Next

        '-- Build the detailed data array

        For iYear = pptminyr To pptmaxyr
            '-- Build the array of stations to be returned
            iStationCount = 0
            ' The station list is rebuilt for each year from that year's precip rows, in
            ' first-seen order.
            For Each myRow In StateCUTargetDataSet.Tables("stations_precip").Select("year = " + Format(iYear, ""))
                stationAlreadyExists = False
                For i = 0 To iStationCount - 1
                    If myStations(i) = myRow.Item("id") Then stationAlreadyExists = True
                Next i
                If stationAlreadyExists = False Then
                    ReDim Preserve myStations(iStationCount + 1)
                    myStations(iStationCount) = myRow.Item("id").ToString
                    iStationCount = iStationCount + 1
                End If
            Next
            '-- Now go through list of stations for year and write the month data for each
            For i = 0 To iStationCount - 1
                ReDim MonPpt(12)
                annualTotalPpt = 0.0
                AnnualMeanPpt = 0.0
                bOutYearPpt = False
                For iMonth = 1 To 12
                    myRowsSearch = StateCUTargetDataSet.Tables("stations_precip").Select("year = " + Format(iYear, "") + " and month = " + Format(iMonth, "") + " and id = '" + myStations(i) + "'")
                    ' The first matching row supplies the month's precip, so every month of a
                    ' listed station must have a row.
                    MonPpt(iMonth - 1) = CSng(myRowsSearch(0).Item("precip"))
                    If MonPpt(iMonth - 1) = -999 Or annualTotalPpt = -999 Then
                        annualTotalPpt = -999
                    Else
                        annualTotalPpt = annualTotalPpt + MonPpt(iMonth - 1)
                    End If
                Next
                ' Both branches keep the total, so the trailing field is either the 12-month sum
                ' or -999. For example, months of 1.00 each give 12.00.
                If annualTotalPpt = -999 Then
                    AnnualMeanPpt = annualTotalPpt
                Else
                    AnnualMeanPpt = annualTotalPpt
                End If

                sTempString = ""
                ' The year prefix matches TMP: 4 right-aligned characters then one space. Format
                ' is used here instead of ToString.
                sTempString = Space(4 - Len(Format(iYear, "###0"))) + Format(iYear, "###0") + Space(1)
                sTempString = sTempString + Left(myStations(i), 12) + Space(12 - Len(Left(myStations(i), 12)))
                For iMonth = 1 To 12
                    ' "#0.00" always keeps one integer digit, so 0.5 is written as "0.50" in an
                    ' 8-character field.
                    sTempString = sTempString + Space(8 - Len(MonPpt(iMonth - 1).ToString("#0.00"))) + MonPpt(iMonth - 1).ToString("#0.00")
                Next
                sTempString = sTempString + Space(10 - Len(AnnualMeanPpt.ToString("#0.00"))) + AnnualMeanPpt.ToString("#0.00")

                fO1.WriteLine(sTempString)

            Next
        Next

        Finally
            ' The stream is closed in Finally, so output is flushed even if a month lookup throws.
            fO1.Close()
        End Try

    End Sub

End Module
