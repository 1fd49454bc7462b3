' Writes three fixed-width daily station data files from tables in StateCUTargetDataSet, one sub
' each for the pdy, wnd and vap tables. Each sub follows the same path. It writes a header made of
' the caller's comment record, the matching table_list notes and the stored copied records. It
' then collects station ids, loads every data row into a station by year by month by day array
' pre-filled with -999, and emits one line per year, month and station with 31 day values and a
' summary column. The subs read StateCUTargetDataSet and the matching minimum and maximum year
' variables, which must be set before calling. The pdy summary is a sum, the other two are
' averages, and any -999 among the summed days makes the summary -999.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Partial Module PublicFunctions

    Public Sub CreatePDYFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        Call CompleteStateCUFileName(myFileName)

        Dim statement As System.IO.StreamWriter
        ' The writer is created outside Try, so a failure to open the file goes straight to the
        ' caller with nothing to close. Once the file is open, Finally closes it even if a later
        ' step throws, which can leave a partly written file.
        statement = New System.IO.StreamWriter(myFileName)
        Try

        'first: write the comment records

        statement.WriteLine(myCommentRecord)

        Dim i As Integer
        Dim myRows() As DataRow
        ' Each matching table_list row becomes one "# " header line. With no match, UBound of the
        ' empty array is -1, so the loop below runs zero times.
        myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_pdy'")

        For i = 1 To UBound(myRows) + 1
            statement.WriteLine("# " & myRows(i - 1).Item("note").ToString())
        Next i

        Dim myrow As DataRow
        ' Copied records are written as they are, in table row order, after the notes and before
        ' any data line.
        For Each myrow In StateCUTargetDataSet.Tables("pdy_copied_records").Rows
            statement.WriteLine(myrow.Item("record_text"))
        Next myrow
        'Third: fill the data array

        Dim numstations As Integer
        Dim j As Integer
        numstations = 0
        Dim stationRow As DataRow
        Dim station() As String
        Dim match As Boolean

        ' Only stations with a row dated January 1 of pdyminyr are listed. A station lacking that
        ' day gets no lines in the file, and its rows are dropped below. Duplicate ids in this
        ' selection are kept once, in first-seen order.
        For Each stationRow In StateCUTargetDataSet.Tables("stations_daily_pdy").Select("year = " & pdyminyr.ToString & " and month = 1 and day = 1")
            match = False
            For j = 0 To numstations - 1
                ' Option Strict Off lets this compare the string with the Object from the row
                ' through late binding.
                If station(j) = stationRow.Item("id") Then
                    match = True
                End If
            Next j
            If match = False Then
                ' Sizing to numstations + 1 leaves one spare element past the last id. The loops
                ' below stop at numstations - 1, so that spare is never read.
                ReDim Preserve station(numstations + 1)
                station(numstations) = stationRow.Item("id").ToString()
                numstations = numstations + 1
            End If
        Next stationRow

        ' Indexes are station order, years offset from pdyminyr, months 0 to 11 and days 0 to 30,
        ' so every month has 31 slots. The -999 fill marks missing values and also fills days a
        ' month lacks, such as 30 February. With no stations the first bound is -1, which makes an
        ' empty array, so no data lines are written.
        Dim pdydata(numstations - 1, pdymaxyr - pdyminyr, 11, 30) As Single
        Dim i_station, i_year, i_month, i_day As Short
        For i_station = 0 To numstations - 1
            For i_year = 0 To pdymaxyr - pdyminyr
                For i_month = 0 To 11
                    For i_day = 0 To 30
                        pdydata(i_station, i_year, i_month, i_day) = -999
                    Next i_day
                Next i_month
            Next i_year
        Next i_station

        Dim numrow, rec_stano, rec_year, rec_mo, rec_day As Short
        Dim thisRow As DataRow
        ' Columns are read by position: 0 id, 1 year, 2 month, 3 day, 4 value. For example, year
        ' 2001 with pdyminyr 1999 lands in year slot 2. Rows for unlisted stations leave numrow at
        ' -1 and are skipped.
        For Each thisRow In StateCUTargetDataSet.Tables("stations_daily_pdy").Rows

            numrow = -1
            For i_station = 0 To numstations - 1
                If station(i_station) = thisRow.Item(0).ToString() Then
                    numrow = i_station
                End If
            Next i_station
            rec_stano = thisRow.Item(1)

            rec_mo = thisRow.Item(2)
            rec_day = thisRow.Item(3)
            ' Years must lie in pdyminyr to pdymaxyr, months in 1 to 12 and days in 1 to 31 for
            ' the offsets to stay inside the array bounds.
            If numrow >= 0 Then pdydata(numrow, rec_stano - pdyminyr, rec_mo - 1, rec_day - 1) = thisRow.Item(4)
        Next

        Dim n_year, n_mo, icount As Short
        Dim i_mo As Short
        Dim outline As String
        Dim total As Single

        'Originally from Undimensioned version of SMFiles (in PublicFunctionsModule, old)
        For n_year = 0 To pdymaxyr - pdyminyr
            Dim i_year_actual As Short
            i_year_actual = (pdyminyr + n_year)
            For i_mo = 0 To 11
                n_mo = i_mo + 1

                For i_station = 0 To (numstations - 1)
                    outline = ""

                    ' The year is right-aligned in 4 columns, followed by two spaces, the month
                    ' right-aligned in 2 and one space. The id is then cut or padded to exactly 12
                    ' characters. For example, 2001, month 3 and id "ABC" give "2001   3 ABC"
                    ' followed by nine spaces.
                    outline = (Space(4 - VB.Len(i_year_actual.ToString)) & i_year_actual.ToString) & Space(2) & _
                    (Space(2 - VB.Len(n_mo.ToString)) & n_mo.ToString) & Space(1) & Left(station(i_station), 12) & (Space(12 - VB.Len(Left(station(i_station), 12))))

                    ' total starts at 0 and becomes -999 at the first missing summed day. After
                    ' that, the second check skips every addition, so later values cannot change
                    ' the flag.
                    total = 0
                    icount = 0
                    ' Days 1 to 28 exist in every month, so they are always written and summed.
                    For i_day = 0 To 27
                        ' Each value takes 8 columns. "####.00" drops the leading zero, so 0.25
                        ' prints as ".25" and -999 as "-999.00". Values must format to at most 8
                        ' characters, because a longer string gives Space a negative count, which
                        ' raises an error.
                        outline = outline & Space(8 - VB.Len(pdydata(i_station, n_year, i_mo, i_day).ToString("####.00"))) & pdydata(i_station, n_year, i_mo, i_day).ToString("####.00")
                        If pdydata(i_station, n_year, i_mo, i_day) = -999.0 Then
                            total = -999
                            GoTo end_total
                        End If
                        If total = -999.0 Then
                            GoTo end_total
                        End If
                        total = (total + pdydata(i_station, n_year, i_mo, i_day))
                        icount = icount + 1
end_total:
                    Next i_day

                    Select Case n_mo
                        Case 2
                            ' February's days 29 to 31 are written but not summed, so a leap day
                            ' never enters the total. The -999 fill in those slots also cannot
                            ' mark the month as missing.
                            For i_day = 28 To 30
                                outline = outline & Space(8 - VB.Len(pdydata(i_station, n_year, i_mo, i_day).ToString("####.00"))) & pdydata(i_station, n_year, i_mo, i_day).ToString("####.00")
                            Next i_day
                        Case 4, 6, 9, 11
                            ' For 30-day months, days 29 and 30 are summed. Day 31 is written
                            ' after this loop but left out of the total.
                            For i_day = 28 To 29
                                outline = outline & Space(8 - VB.Len(pdydata(i_station, n_year, i_mo, i_day).ToString("####.00"))) & pdydata(i_station, n_year, i_mo, i_day).ToString("####.00")

                                If pdydata(i_station, n_year, i_mo, i_day) = -999.0 Then
                                    total = -999
                                    GoTo end_total2
                                End If
                                If total = -999.0 Then
                                    GoTo end_total2
                                End If
                                total = (total + pdydata(i_station, n_year, i_mo, i_day))
                                icount = icount + 1
end_total2:

                            Next i_day
                            For i_day = 30 To 30
                                outline = outline & Space(8 - VB.Len(pdydata(i_station, n_year, i_mo, i_day).ToString("####.00"))) & pdydata(i_station, n_year, i_mo, i_day).ToString("####.00")
                            Next i_day
                        Case Else
                            ' The remaining months sum all 31 days.
                            For i_day = 28 To 30
                                outline = outline & Space(8 - VB.Len(pdydata(i_station, n_year, i_mo, i_day).ToString("####.00"))) & pdydata(i_station, n_year, i_mo, i_day).ToString("####.00")
                                If pdydata(i_station, n_year, i_mo, i_day) = -999.0 Then
                                    total = -999
                                    GoTo end_total4
                                End If
                                If total = -999.0 Then
                                    GoTo end_total4
                                End If
                                total = (total + pdydata(i_station, n_year, i_mo, i_day))
                                icount = icount + 1
end_total4:
                            Next i_day
                    End Select

                    If total = -999.0 Then
                        GoTo End_average
                    End If

End_average:
                    ' The pdy summary is the sum itself. A January of 31 values at 0.10 writes
                    ' 3.10, right-aligned in 10 columns.
                    outline = outline & Space(10 - VB.Len(total.ToString("####.00"))) & total.ToString("####.00")
                    statement.WriteLine(outline)

                Next i_station

            Next i_mo
        Next n_year

        Finally
            ' Closing flushes the buffered lines to the file.
            statement.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same layout as the pdy writer, but with wndminyr and wndmaxyr, one decimal place
    ''' and an averaged summary.
    ''' </summary>
    Public Sub CreateWNDFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        Call CompleteStateCUFileName(myFileName)

        Dim statement As System.IO.StreamWriter
        statement = New System.IO.StreamWriter(myFileName)
        Try

        'first: write the comment records

        statement.WriteLine(myCommentRecord)

        Dim i As Integer
        Dim myRows() As DataRow
        ' Only notes registered under the stations_daily_wnd name become header lines here.
        myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_wnd'")

        For i = 1 To UBound(myRows) + 1
            statement.WriteLine("# " & myRows(i - 1).Item("note").ToString())
        Next i

        Dim myrow As DataRow
        For Each myrow In StateCUTargetDataSet.Tables("wnd_copied_records").Rows
            statement.WriteLine(myrow.Item("record_text"))
        Next
        'Third: fill the data array

        Dim numstations As Integer
        Dim j As Integer
        numstations = 0
        Dim stationRow As DataRow
        Dim station() As String
        Dim match As Boolean

        ' The station list is fixed by January 1 of wndminyr. Rows of any station first seen later
        ' are ignored when filling wnddata.
        For Each stationRow In StateCUTargetDataSet.Tables("stations_daily_wnd").Select("year = " & wndminyr.ToString & " and month = 1 and day = 1")
            match = False
            For j = 0 To numstations - 1
                If station(j) = stationRow.Item("id") Then
                    match = True
                End If
            Next j
            If match = False Then
                ReDim Preserve station(numstations + 1)
                station(numstations) = stationRow.Item("id").ToString()
                numstations = numstations + 1
            End If
        Next stationRow

        ' Unset slots, including nonexistent days, stay -999 and print as "-999.0".
        Dim wnddata(numstations - 1, wndmaxyr - wndminyr, 11, 30) As Single
        Dim i_station, i_year, i_month, i_day As Short
        For i_station = 0 To numstations - 1
            For i_year = 0 To wndmaxyr - wndminyr
                For i_month = 0 To 11
                    For i_day = 0 To 30
                        wnddata(i_station, i_year, i_month, i_day) = -999
                    Next i_day
                Next i_month
            Next i_year
        Next i_station

        Dim numrow, rec_stano, rec_year, rec_mo, rec_day As Short
        Dim thisRow As DataRow
        For Each thisRow In StateCUTargetDataSet.Tables("stations_daily_wnd").Rows

            numrow = -1
            For i_station = 0 To numstations - 1
                If station(i_station) = thisRow.Item(0).ToString() Then
                    numrow = i_station
                End If
            Next i_station
            rec_stano = thisRow.Item(1)

            rec_mo = thisRow.Item(2)
            rec_day = thisRow.Item(3)
            ' The year, month and day from the row must fall inside the array, as in the pdy
            ' writer.
            If numrow >= 0 Then wnddata(numrow, rec_stano - wndminyr, rec_mo - 1, rec_day - 1) = thisRow.Item(4)
        Next

        Dim n_year, n_mo, icount As Short
        Dim i_mo As Short
        Dim outline As String
        Dim total As Single

        'Originally from Undimensioned version of SMFiles (in PublicFunctionsModule, old)
        For n_year = 0 To wndmaxyr - wndminyr
            Dim i_year_actual As Short
            i_year_actual = (wndminyr + n_year)
            For i_mo = 0 To 11
                n_mo = i_mo + 1

                For i_station = 0 To (numstations - 1)
                    outline = ""

                    outline = (Space(4 - VB.Len(i_year_actual.ToString)) & i_year_actual.ToString) & Space(2) & _
                    (Space(2 - VB.Len(n_mo.ToString)) & n_mo.ToString) & Space(1) & Left(station(i_station), 12) & (Space(12 - VB.Len(Left(station(i_station), 12))))

                    total = 0
                    icount = 0
                    For i_day = 0 To 27
                        ' "####.0" keeps one decimal and no leading zero, so 0.4 prints as ".4" in
                        ' its 8-column field.
                        outline = outline & Space(8 - VB.Len(wnddata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & wnddata(i_station, n_year, i_mo, i_day).ToString("####.0")
                        If wnddata(i_station, n_year, i_mo, i_day) = -999.0 Then
                            total = -999
                            GoTo end_total
                        End If
                        If total = -999.0 Then
                            GoTo end_total
                        End If
                        total = (total + wnddata(i_station, n_year, i_mo, i_day))
                        icount = icount + 1
end_total:
                    Next i_day

                    Select Case n_mo
                        Case 2
                            For i_day = 28 To 30
                                outline = outline & Space(8 - VB.Len(wnddata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & wnddata(i_station, n_year, i_mo, i_day).ToString("####.0")
                            Next i_day
                        ' In 30-day months only days 29 and 30 are summed, which keeps icount at
                        ' 30 when nothing is missing.
                        Case 4, 6, 9, 11
                            For i_day = 28 To 29
                                outline = outline & Space(8 - VB.Len(wnddata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & wnddata(i_station, n_year, i_mo, i_day).ToString("####.0")

                                If wnddata(i_station, n_year, i_mo, i_day) = -999.0 Then
                                    total = -999
                                    GoTo end_total2
                                End If
                                If total = -999.0 Then
                                    GoTo end_total2
                                End If
                                total = (total + wnddata(i_station, n_year, i_mo, i_day))
                                icount = icount + 1
end_total2:

                            Next i_day
                            For i_day = 30 To 30
                                outline = outline & Space(8 - VB.Len(wnddata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & wnddata(i_station, n_year, i_mo, i_day).ToString("####.0")
                            Next i_day
                        Case Else
                            For i_day = 28 To 30
                                outline = outline & Space(8 - VB.Len(wnddata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & wnddata(i_station, n_year, i_mo, i_day).ToString("####.0")
                                If wnddata(i_station, n_year, i_mo, i_day) = -999.0 Then
                                    total = -999
                                    GoTo end_total4
                                End If
                                If total = -999.0 Then
                                    GoTo end_total4
                                End If
                                total = (total + wnddata(i_station, n_year, i_mo, i_day))
                                icount = icount + 1
end_total4:
                            Next i_day
                    End Select

                    If total = -999.0 Then
                        GoTo End_average
                    End If

                    ' This is reached only when no summed day was missing, so icount is 28, 30 or
                    ' 31 and never zero. For example, an April of 30 values at 2.0 gives 60 / 30 =
                    ' 2.0, and February always divides by 28.
                    total = total / icount

End_average:
                    ' A -999 total skips the division and prints "-999.0", marking the month as
                    ' incomplete.
                    outline = outline & Space(10 - VB.Len(total.ToString("####.0"))) & total.ToString("####.0")
                    statement.WriteLine(outline)

                Next i_station

            Next i_mo
        Next n_year

        Finally
            statement.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same layout as the wnd writer, with the vap tables and vapminyr and vapmaxyr
    ''' bounds.
    ''' </summary>
    Public Sub CreateVAPFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        Call CompleteStateCUFileName(myFileName)

        Dim statement As System.IO.StreamWriter
        statement = New System.IO.StreamWriter(myFileName)
        Try

        'first: write the comment records

        statement.WriteLine(myCommentRecord)

        Dim i As Integer
        Dim myRows() As DataRow
        ' The header notes come from table_list rows named stations_daily_vap, and the copied
        ' records come from vap_copied_records.
        myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_vap'")

        For i = 1 To UBound(myRows) + 1
            statement.WriteLine("# " & myRows(i - 1).Item("note").ToString())
        Next i

        Dim myrow As DataRow
        For Each myrow In StateCUTargetDataSet.Tables("vap_copied_records").Rows
            statement.WriteLine(myrow.Item("record_text"))
        Next
        'Third: fill the data array

        Dim numstations As Integer
        Dim j As Integer
        numstations = 0
        Dim stationRow As DataRow
        Dim station() As String
        Dim match As Boolean

        ' Stations without a January 1 row in vapminyr are left out entirely, even if they have
        ' later data.
        For Each stationRow In StateCUTargetDataSet.Tables("stations_daily_vap").Select("year = " & vapminyr.ToString & " and month = 1 and day = 1")
            match = False
            For j = 0 To numstations - 1
                If station(j) = stationRow.Item("id") Then
                    match = True
                End If
            Next j
            If match = False Then
                ReDim Preserve station(numstations + 1)
                station(numstations) = stationRow.Item("id").ToString()
                numstations = numstations + 1
            End If
        Next stationRow

        ' The year dimension spans vapmaxyr - vapminyr + 1 slots, one per output year.
        Dim vapdata(numstations - 1, vapmaxyr - vapminyr, 11, 30) As Single
        Dim i_station, i_year, i_month, i_day As Short
        For i_station = 0 To numstations - 1
            For i_year = 0 To vapmaxyr - vapminyr
                For i_month = 0 To 11
                    For i_day = 0 To 30
                        vapdata(i_station, i_year, i_month, i_day) = -999
                    Next i_day
                Next i_month
            Next i_year
        Next i_station

        Dim numrow, rec_stano, rec_year, rec_mo, rec_day As Short
        Dim thisRow As DataRow
        For Each thisRow In StateCUTargetDataSet.Tables("stations_daily_vap").Rows

            numrow = -1
            For i_station = 0 To numstations - 1
                If station(i_station) = thisRow.Item(0).ToString() Then
                    numrow = i_station
                End If
            Next i_station
            rec_stano = thisRow.Item(1)

            rec_mo = thisRow.Item(2)
            rec_day = thisRow.Item(3)
            ' Later rows for the same station and date overwrite earlier ones, so the last row in
            ' table order wins.
            If numrow >= 0 Then vapdata(numrow, rec_stano - vapminyr, rec_mo - 1, rec_day - 1) = thisRow.Item(4)
        Next

        Dim n_year, n_mo, icount As Short
        Dim i_mo As Short
        Dim outline As String
        Dim total As Single

        'Originally from Undimensioned version of SMFiles (in PublicFunctionsModule, old)
        For n_year = 0 To vapmaxyr - vapminyr
            Dim i_year_actual As Short
            i_year_actual = (vapminyr + n_year)
            For i_mo = 0 To 11
                n_mo = i_mo + 1

                For i_station = 0 To (numstations - 1)
                    outline = ""

                    outline = (Space(4 - VB.Len(i_year_actual.ToString)) & i_year_actual.ToString) & Space(2) & _
                    (Space(2 - VB.Len(n_mo.ToString)) & n_mo.ToString) & Space(1) & Left(station(i_station), 12) & (Space(12 - VB.Len(Left(station(i_station), 12))))

                    total = 0
                    icount = 0
                    For i_day = 0 To 27
                        ' The value text is right-aligned in 8 columns with one decimal, matching
                        ' the wnd layout.
                        outline = outline & Space(8 - VB.Len(vapdata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & vapdata(i_station, n_year, i_mo, i_day).ToString("####.0")
                        If vapdata(i_station, n_year, i_mo, i_day) = -999.0 Then
                            total = -999
                            GoTo end_total
                        End If
                        If total = -999.0 Then
                            GoTo end_total
                        End If
                        total = (total + vapdata(i_station, n_year, i_mo, i_day))
                        icount = icount + 1
end_total:
                    Next i_day

                    Select Case n_mo
                        Case 2
                            For i_day = 28 To 30
                                outline = outline & Space(8 - VB.Len(vapdata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & vapdata(i_station, n_year, i_mo, i_day).ToString("####.0")
                            Next i_day
                        ' Day 31 of these months is written by the loop after this one but is
                        ' never counted.
                        Case 4, 6, 9, 11
                            For i_day = 28 To 29
                                outline = outline & Space(8 - VB.Len(vapdata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & vapdata(i_station, n_year, i_mo, i_day).ToString("####.0")

                                If vapdata(i_station, n_year, i_mo, i_day) = -999.0 Then
                                    total = -999
                                    GoTo end_total2
                                End If
                                If total = -999.0 Then
                                    GoTo end_total2
                                End If
                                total = (total + vapdata(i_station, n_year, i_mo, i_day))
                                icount = icount + 1
end_total2:

                            Next i_day
                            For i_day = 30 To 30
                                outline = outline & Space(8 - VB.Len(vapdata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & vapdata(i_station, n_year, i_mo, i_day).ToString("####.0")
                            Next i_day
                        Case Else
                            For i_day = 28 To 30
                                outline = outline & Space(8 - VB.Len(vapdata(i_station, n_year, i_mo, i_day).ToString("####.0"))) & vapdata(i_station, n_year, i_mo, i_day).ToString("####.0")
                                If vapdata(i_station, n_year, i_mo, i_day) = -999.0 Then
                                    total = -999
                                    GoTo end_total4
                                End If
                                If total = -999.0 Then
                                    GoTo end_total4
                                End If
                                total = (total + vapdata(i_station, n_year, i_mo, i_day))
                                icount = icount + 1
end_total4:
                            Next i_day
                    End Select

                    If total = -999.0 Then
                        GoTo End_average
                    End If

                    ' Divides by the number of summed days: 31 values at 1.5 give 46.5 / 31 = 1.5.
                    total = total / icount

End_average:
                    outline = outline & Space(10 - VB.Len(total.ToString("####.0"))) & total.ToString("####.0")
                    statement.WriteLine(outline)

                Next i_station

            Next i_mo
        Next n_year

        Finally
            ' Close runs whether the loops finish or throw, releasing the file.
            statement.Close()
        End Try

    End Sub

End Module
