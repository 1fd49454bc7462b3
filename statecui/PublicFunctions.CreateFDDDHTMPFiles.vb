' Writes three fixed-width text files. One holds frost dates taken from the target dataset, one
' holds monthly diversions for one structure, and one holds monthly mean temperatures for each
' climate station; the last two get their values from a web service. The frost-date writer only
' reads the tables it has been given. The diversion and temperature writers first add placeholder
' rows for every year and month to a target-dataset table. They then overwrite those rows with the
' fetched values and write the file from that table. All three methods rely on module-level
' datasets, year bounds and service credentials being set before they are called.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Partial Module PublicFunctions

    '----------------------------------------------------------------------------------------------------
    ' This module contains any reusable code used across the StateCU
    ' Basin Modeling Decision Support System.
    '----------------------------------------------------------------------------------------------------

    Public Sub CreateFDFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        CompleteStateCUFileName(myFileName)
        ' The writer is created before the Try, so if the file can't be opened there is nothing to
        ' close. Once it is open, the Finally closes it even if a row lookup or format step
        ' throws.
        Dim mySW As New StreamWriter(myFileName)
        Try

        Dim iYear As Short
        Dim i, numrecs, nStations As Integer
        Dim id() As String
        Dim sFD1, sFD2, sFD1176, sFD25, oneLine, sYear As String
        Dim a1() As DataRow

        ' The caller's comment record is always the first line of the file.
        mySW.WriteLine(myCommentRecord)

        ' Each table_list row named stations_frostdate adds one "# " note line; if there are no
        ' such rows, no note lines are written.
        a1 = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_frostdate'")
        numrecs = a1.Length
        For i = 1 To numrecs
            mySW.WriteLine("# " + a1(i - 1).Item("note").ToString)
        Next

        Dim dr As DataRow
        ' Rows in fd_copied_records are written verbatim, after the notes and before any data
        ' lines.
        With StateCUTargetDataSet.Tables("fd_copied_records")
            For Each dr In .Rows
                mySW.WriteLine(dr.Item("record_text"))
            Next
        End With

        ' Years run from fdminyr to fdmaxyr inclusive; if the minimum is greater than the maximum,
        ' only the header lines are written.
        For iYear = fdminyr To fdmaxyr
            ' The id list is rebuilt for each year, so a station appears in a year only if it has
            ' a row for that year.
            nStations = 0
            For Each dr In StateCUTargetDataSet.Tables("stations_frostdate").Select("year = " + Format(iYear, ""))
                Dim foundDup As Boolean = False
                ' A linear scan over the ids gathered so far drops repeated ids, keeping them in
                ' order of first appearance. On the very first row nStations is 0, so the
                ' still-empty array is never read.
                For i = 0 To nStations - 1
                    If id(i) = dr.Item("id") Then
                        foundDup = True
                    End If
                Next i
                If Not foundDup Then
                    ' The array is grown one slot past what is needed; the loops only ever read
                    ' indexes 0 to nStations - 1.
                    ReDim Preserve id(nStations + 1)
                    id(nStations) = dr.Item("id").ToString
                    nStations = nStations + 1
                End If
            Next dr

            For i = 0 To nStations - 1

                ' get all the data for the ith station

                Dim b1() As DataRow
                ' Only b1(0) is used, so if a station has several rows in one year, only the first
                ' row's dates are written.
                b1 = StateCUTargetDataSet.Tables("stations_frostdate").Select("year = " + Format(iYear, "") + " and id = '" + id(i) + "'")

                sFD25 = "" : sFD1176 = "" : sFD1 = "" : sFD2 = ""

                Dim m, d As Integer
                m = 0 : d = 0
                ' Each date comes from a month/day column pair. If either part is -999, the field
                ' becomes "-999.0"; otherwise it becomes two-digit "MM/DD", e.g. m=4, d=7 gives
                ' "04/07". Fields are written in the order l28, l32, f32, f28.
                m = b1(0).Item("l28m") : d = b1(0).Item("l28d")
                If m = -999 Or d = -999 Then
                    sFD25 = "-999.0"
                Else
                    sFD25 = m.ToString("00") + "/" + d.ToString("00")
                End If
                m = b1(0).Item("l32m") : d = b1(0).Item("l32d")
                If m = -999 Or d = -999 Then
                    sFD1176 = "-999.0"
                Else
                    sFD1176 = m.ToString("00") + "/" + d.ToString("00")
                End If
                m = b1(0).Item("f32m") : d = b1(0).Item("f32d")
                If m = -999 Or d = -999 Then
                    sFD1 = "-999.0"
                Else
                    sFD1 = m.ToString("00") + "/" + d.ToString("00")
                End If
                m = b1(0).Item("f28m") : d = b1(0).Item("f28d")
                If m = -999 Or d = -999 Then
                    sFD2 = "-999.0"
                Else
                    sFD2 = m.ToString("00") + "/" + d.ToString("00")
                End If

                sYear = ""
                ' The year is right-aligned in 4 characters and followed by one space, e.g. 950
                ' becomes " 950 ".
                sYear = Space(4 - Len(Format(iYear, "###0"))) + Format(iYear, "###0") + Space(1)
                oneLine = sYear
                ' The id is cut or padded to exactly 12 characters, so the date columns always
                ' start at the same position.
                oneLine = oneLine + Left(id(i), 12) + Space(12 - Len(Left(id(i), 12)))
                ' Each date is right-justified in 8 columns: "04/07" gets three leading spaces and
                ' "-999.0" gets two.
                oneLine = oneLine + Space(8 - Len(sFD25)) + sFD25
                oneLine = oneLine + Space(8 - Len(sFD1176)) + sFD1176
                oneLine = oneLine + Space(8 - Len(sFD1)) + sFD1
                oneLine = oneLine + Space(8 - Len(sFD2)) + sFD2

                mySW.WriteLine(oneLine)

            Next i
        Next iYear

        Finally
            mySW.Close()
        End Try

    End Sub

    Public Sub CreateDDHFileFromHydroBase(ByVal myFileName As String)

        Dim sp_format, sp_format2, oneLine As String
        Dim struct_index As Integer
        Dim number1 As Single
        Dim y, i, j As Short
        Dim k As Integer
        Dim a() As DataRow
        Dim bh As us.co.state.zalmenex.www.HbAuthenticationHeader
        Dim hbws As New us.co.state.zalmenex.www.StateCU
        Dim sess As New us.co.state.zalmenex.www.Login

        ' The service is logged into first. Its user number and session id go into the
        ' authentication header, which later calls on hbws send with them.
        bh = New us.co.state.zalmenex.www.HbAuthenticationHeader
        sess = hbws.StateCuLogin(hbws_username, hbws_password)

        bh.UserNum = sess.userNum
        bh.SessionID = sess.sessionId.ToString
        hbws.HbAuthenticationHeaderValue = bh

        Dim a2() As DataRow
        Dim struct_diversion() As us.co.state.zalmenex.www.StructureDiversionsTS
        Dim sStructure_id As String
        ' Only the first row of the structures table is used, so every output line describes this
        ' single structure.
        sStructure_id = StateCUTargetDataSet.Tables("structures").Rows(0).Item("wdid")

        a = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'begin_year'")
        a2 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'end_year'")
        Dim a3() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'use_data_source_diversion_data'")

        ' The begin and end years are stored in the module fields ddhminyr and ddhmaxyr. The
        ' seeding, the array size and the output loops all depend on them.
        ddhmaxyr = a2(0).Item("value_int16")
        ddhminyr = a(0).Item("value_int16")
        Dim wizard_structures As DataTable
        ' When data-source diversions are chosen, months start as missing (-999) and are filled
        ' from the service. Otherwise they start at 0 and no service call is made, so every month
        ' and total is written as 0.
        If a3(0).Item("value_boolean") Then
            number1 = -999
        Else
            number1 = 0
        End If

        ' Twelve placeholder rows are added per year, e.g. 2000 to 2002 gives 36 rows. The table
        ' is not cleared first.
        For y = ddhminyr To ddhmaxyr
            For j = 1 To 12
                Dim odr As DataRow
                odr = StateCUTargetDataSet.Tables("structures_diversions").NewRow
                odr.Item("wdid") = sStructure_id
                odr.Item("year") = y
                odr.Item("month") = j
                odr.Item("diversion") = number1
                StateCUTargetDataSet.Tables("structures_diversions").Rows.Add(odr)
            Next
        Next

        If a3(0).Item("value_boolean") Then
            If StateCUDataSet.Tables("wizard_structure_diversion_list").Rows.Count > 0 Then
                wizard_structures = StateCUDataSet.Tables("wizard_structure_diversion_list")
                ' Only list entries flagged select_div are fetched. For each returned month, the
                ' first amount replaces -999 and later amounts add to it. For example, two
                ' selected entries of 5 for the same month give 5, then 10.
                For struct_index = 0 To wizard_structures.Rows.Count - 1
                    If CType(wizard_structures.Rows(struct_index).Item("select_div"), Boolean) Then
                        struct_diversion = hbws.GetStructureMeasTypeDiversions(CType(wizard_structures.Rows(struct_index).Item("measurementNum"), Integer), CType(wizard_structures.Rows(struct_index).Item("measurementType"), String))
                        For k = 0 To struct_diversion.Length - 1
                            y = struct_diversion(k).calYear
                            j = struct_diversion(k).calMonth

                            a = StateCUTargetDataSet.Tables("structures_diversions").Select("year = " + CStr(y) + " AND month = " + CStr(j))
                            ' Amounts for years outside the chosen range find no placeholder row
                            ' and are dropped.
                            If a.Length > 0 Then
                                If a(0).Item("diversion") = -999.0 Then
                                    a(0).Item("diversion") = struct_diversion(k).amount
                                Else
                                    a(0).Item("diversion") = a(0).Item("diversion") + struct_diversion(k).amount
                                End If
                            End If
                        Next
                    End If
                Next
                wizard_structures = Nothing
            Else
                Dim j2 As Short
                ' With no diversion list, the structure's own diversions are fetched. Each amount
                ' overwrites the month, so if a month is repeated the last value wins.
                struct_diversion = hbws.GetStructureDiversions(sStructure_id)
                For k = 0 To struct_diversion.Length - 1
                    y = struct_diversion(k).calYear
                    j2 = struct_diversion(k).calMonth
                    a2 = StateCUTargetDataSet.Tables("structures_diversions").Select("year = " + CStr(y) + " AND month = " + CStr(j2))
                    If a2.Length > 0 Then
                        a2(0).Item("diversion") = struct_diversion(k).amount
                    End If
                Next k
            End If
        End If

        Dim DirectionArray(,,) As Single
        ' The array is 1 × years × 12 and starts with every cell at -999, so any month without a
        ' row stays missing.
        ReDim DirectionArray(0, ddhmaxyr - ddhminyr, 11)
        For i = 0 To 0
            For y = 0 To ddhmaxyr - ddhminyr
                For k = 0 To 11
                    DirectionArray(i, y, k) = -999
                Next
            Next
        Next

        ' Year, month and value are read by column position (1, 2, 3), so the table's column order
        ' must match. A year or month outside the range would index past the array bounds.
        For Each dr As DataRow In StateCUTargetDataSet.Tables("structures_diversions").Rows
            i = 0
            y = dr(1) - ddhminyr
            j = dr(2) - 1
            DirectionArray(i, y, j) = dr(3)
        Next

        ' maxvalue becomes the largest absolute non-missing value; it decides how many decimals
        ' will fit.
        Dim maxvalue As Single = 0
        For i = 0 To 0
            For y = 0 To ddhmaxyr - ddhminyr
                For k = 0 To 11
                    If DirectionArray(i, y, k) = -999 Then
                        'do nothing
                    ElseIf Math.Abs(DirectionArray(i, y, k)) > maxvalue Then
                        maxvalue = Math.Abs(DirectionArray(i, y, k))
                    End If
                Next k
            Next
        Next

        sp_format = "0.##"
        sp_format2 = "0.##"
        ' The formats are chosen from digits_on_left(maxvalue). Up to 3 keeps three decimals; 4, 5
        ' and 6 drop one decimal each so values still fit the 8-column field, e.g. 12345.6 with
        ' "####0.0". Anything larger switches to exponent form. sp_format2 allows two more integer
        ' places for the 10-column total.
        Select Case digits_on_left(maxvalue)
            Case 0
                sp_format = "##0.000"
                sp_format2 = "####0.000"
            Case 1
                sp_format = "##0.000"
                sp_format2 = "####0.000"
            Case 2
                sp_format = "##0.000"
                sp_format2 = "####0.000"
            Case 3
                sp_format = "##0.000"
                sp_format2 = "####0.000"
            Case 4
                sp_format = "###0.00"
                sp_format2 = "#####0.00"
            Case 5
                sp_format = "####0.0"
                sp_format2 = "######0.0"
            Case 6
                sp_format = "#####0."
                sp_format2 = "#######0."
            Case Else
                sp_format = "0.0E+00"
                sp_format2 = "0.00E+00"
        End Select

        ' The file is opened only after all service calls have finished, so a failed fetch leaves
        ' any existing file untouched.
        Dim mySW As New StreamWriter(myFileName)
        Try
        mySW.WriteLine("#HeaderRevision 0")
        mySW.WriteLine("#")
        mySW.WriteLine("# File generated by...")
        With My.Application.Info
            mySW.WriteLine("# program:   " & .ProductName + " " + .Version.ToString)
        End With
        mySW.WriteLine("# user:      " & My.User.Name)
        mySW.WriteLine("# date:      " & Date.Now)
        mySW.WriteLine("# host:      " & My.Computer.Name)
        mySW.WriteLine("# directory: " & myFileName)
        mySW.WriteLine("# command:   User interaction with HydroBase web services")
        mySW.WriteLine("#")
        mySW.WriteLine("#>EndHeader")
        mySW.WriteLine("#>")
        mySW.WriteLine("#> Yr ID            Jan     Feb     Mar     Apr     May     Jun     Jul     Aug     Sep     Oct     Nov     Dec     Total")
        ' The ruler line marks where each fixed-width column begins (b) and ends (e).
        mySW.WriteLine("#>-e-b----------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb--------e")
        ' The period line gives the first and last month, e.g. "    1/2000  -     12/2002 ACFT
        ' CYR".
        mySW.WriteLine("    1/" + Format(ddhminyr, "####") + "  -     12/" + Format(ddhmaxyr, "####") + " ACFT  CYR")

        Dim iYear As Short
        For y = 0 To ddhmaxyr - ddhminyr
            iYear = ddhminyr + y

            For i = 0 To 0
                oneLine = ""
                ' Each line starts with the 4-digit year, a space and the structure id padded to
                ' 12 characters.
                oneLine = iYear.ToString("0000") + Space(1) + Left(sStructure_id, 12) + Space(12 - Left(sStructure_id, 12).Length)

                number1 = 0

                For j = 0 To 11
                    If DirectionArray(i, y, j) = -999 Then
                        ' Missing months are written unformatted as "-999", right-aligned in 8
                        ' columns; other values use sp_format.
                        oneLine = oneLine + Space(8 - DirectionArray(i, y, j).ToString.Length) + DirectionArray(i, y, j).ToString
                    Else
                        oneLine = oneLine + Space(8 - DirectionArray(i, y, j).ToString(sp_format).Length) + DirectionArray(i, y, j).ToString(sp_format)
                    End If

                    ' Once any month is missing, the total stays -999 for the rest of the year;
                    ' the empty branch keeps it from being added to.
                    If DirectionArray(i, y, j) = -999 Then
                        number1 = -999
                    ElseIf number1 = -999 Then

                    Else
                        number1 = number1 + DirectionArray(i, y, j)
                    End If
                Next j
                If number1 = -999 Then
                    ' The total takes a 10-column field, e.g. twelve months of 1.5 give "
                    ' 18.000".
                    oneLine = oneLine + Space(10 - number1.ToString.Length) + number1.ToString
                Else
                    oneLine = oneLine + Space(10 - number1.ToString(sp_format2).Length) + number1.ToString(sp_format2)
                End If

                mySW.WriteLine(oneLine)
            Next i
        Next y

        Finally
            mySW.Close()
        End Try

    End Sub

    Public Sub CreateTMPFileFromHydroBase(ByVal myFileName As String)

        Dim oneLine As String
        Dim y, j As Short
        Dim k As Integer
        Dim value As Single
        Dim d, a() As DataRow
        Dim bh As us.co.state.zalmenex.www.HbAuthenticationHeader
        Dim hbws As New us.co.state.zalmenex.www.StateCU
        Dim sess As New us.co.state.zalmenex.www.Login

        bh = New us.co.state.zalmenex.www.HbAuthenticationHeader
        sess = hbws.StateCuLogin(hbws_username, hbws_password)

        bh.UserNum = sess.userNum
        bh.SessionID = sess.sessionId.ToString
        hbws.HbAuthenticationHeaderValue = bh

        Dim a2() As DataRow
        Dim a3() As DataRow
        Dim clim_stations() As us.co.state.zalmenex.www.ClimateStation
        Dim monthly_temp() As us.co.state.zalmenex.www.MonthlyTemp

        a = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'begin_year'")
        a2 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'end_year'")
        Dim odr As DataRow
        ' For each target climate station, the first station the service returns for that id
        ' supplies meanTempId, and temperatures are requested for the chosen year range.
        For Each d In StateCUTargetDataSet.Tables("climate_stations").Rows
            clim_stations = hbws.GetStation_ID(d.Item("id"))
            monthly_temp = hbws.GetStationTemp(clim_stations(0).meanTempId, a(0).Item("value_int16"), a2(0).Item("value_int16"))
            For y = a(0).Item("value_int16") To a2(0).Item("value_int16")
                For j = 1 To 12
                    ' Each station gets -999 rows for every month of the range before the fetched
                    ' values are applied. This way every later lookup in the output loop finds a
                    ' row.
                    odr = StateCUTargetDataSet.Tables("stations_meantemp").NewRow
                    odr.Item("id") = d.Item("id")
                    odr.Item("year") = y
                    odr.Item("month") = j
                    odr.Item("meantemp") = -999.0
                    StateCUTargetDataSet.Tables("stations_meantemp").Rows.Add(odr)
                Next
            Next
            For k = 0 To monthly_temp.Length - 1
                y = CShort(monthly_temp(k).calYear)
                j = CShort(monthly_temp(k).calMonth)
                a3 = StateCUTargetDataSet.Tables("stations_meantemp").Select("id = '" & d.Item("id") & "' AND year = " & y & " AND month = " & j)
                ' Fetched months outside the range have no seeded row and are ignored.
                If a3.Length > 0 Then
                    a3(0).Item("meantemp") = monthly_temp(k).meanTemp
                End If
            Next k
        Next

        Dim mySW As New StreamWriter(myFileName)
        Try
        mySW.WriteLine("#HeaderRevision 0")
        mySW.WriteLine("#")
        mySW.WriteLine("# File generated by...")
        With My.Application.Info
            mySW.WriteLine("# program:   " & .ProductName + " " + .Version.ToString)
        End With
        mySW.WriteLine("# user:      " & My.User.Name)
        mySW.WriteLine("# date:      " & Date.Now)
        mySW.WriteLine("# host:      " & My.Computer.Name)
        mySW.WriteLine("# directory: " & myFileName)
        mySW.WriteLine("# command:   User interaction with HydroBase web services")
        mySW.WriteLine("#")
        mySW.WriteLine("#>EndHeader")
        mySW.WriteLine("#>")
        mySW.WriteLine("#> Yr ID            Jan     Feb     Mar     Apr     May     Jun     Jul     Aug     Sep     Oct     Nov     Dec     Average")
        mySW.WriteLine("#>-e-b----------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb--------e")
        ' The period line uses F as the unit, with the same begin and end years as the data.
        mySW.WriteLine("    1/" + Format(a(0).Item("value_int16"), "####") + "  -     12/" + Format(a2(0).Item("value_int16"), "####") + "    F  CYR")

        ' Output is grouped by year: every station's line for one year comes before any line for
        ' the next year.
        For y = a(0).Item("value_int16") To a2(0).Item("value_int16")
            For Each d In StateCUTargetDataSet.Tables("climate_stations").Rows
                oneLine = Format(y, "####")
                oneLine += " "
                oneLine += Left(d.Item("id"), 12)
                oneLine += Space(12 - Len(Left(d.Item("id"), 12)))

                value = 0
                For j = 1 To 12
                    a3 = StateCUTargetDataSet.Tables("stations_meantemp").Select("id = '" & d.Item("id") & "' AND year = " & y & " AND month = " & j)
                    ' Each month is formatted "###0.00" and right-aligned in 8 columns, so a
                    ' missing month prints as "-999.00".
                    oneLine = oneLine + Space(8 - Len(Format(a3(0).Item("meantemp"), "###0.00"))) + Format(a3(0).Item("meantemp"), "###0.00")
                    ' One missing month turns the yearly value into -999 and keeps it there;
                    ' otherwise the twelve values are summed.
                    If a3(0).Item("meantemp") <> -999 And value <> -999 Then
                        value = value + a3(0).Item("meantemp")
                    Else
                        value = -999
                    End If
                Next j
                If value <> -999 Then
                    ' A complete year is averaged over 12, e.g. twelve months of 50.00 sum to 600
                    ' and give 50.00.
                    value = value / 12
                End If
                ' The average takes a 10-column field, matching the width of the Average header.
                oneLine = oneLine + Space(10 - Len(Format(value, "###0.00"))) + Format(value, "###0.00")
                mySW.WriteLine(oneLine)
            Next d
        Next y

        Finally
            mySW.Close()
        End Try

    End Sub

End Module
