' Fills the output-parameter lookup table, looks up short output tokens, and loads crop,
' climate-station, structure and monthly STM data from text files into the shared data sets, list
' controls and module-level arrays. The parameter table must be filled by bpopulatedatatables
' before get_short_parameter_string can find anything in it. StructureListLoad fills a ListView
' from the structures table, and StructureListLoadSelected then copies that view's selected items
' into a combo box. The CCH reader adds rows to StateCUSourceDataSet and records the crop count in
' iCCHCropCount. The fixed-width STM reader sets the STM year range, units and year type and sizes
' and fills the STM ID list and the monthly and annual arrays.
Option Strict Off
Option Explicit On

Partial Module PublicFunctions


    ''' <summary>
    ''' Each Rows.Add fills the table's first two columns in order, long name then short token;
    ''' get_short_parameter_string returns column 1, so the short token must stay second. The table
    ''' is not cleared first, and the function returns True in every case.
    ''' </summary>
    Function bpopulatedatatables() As Boolean
        With StateCUDataSet.Tables("output_parameter_tokens")
            .Rows.Add("Analysis Method", "METHOD")
            .Rows.Add("Calc SW Applic Effic", "SW APP EFF")
            .Rows.Add("Calc SW System Effic", "SW SYS EFF")
            .Rows.Add("Conveyance Efficiency", "CONV EFF")
            .Rows.Add("Conveyance Loss", "CONV LOSS")
            .Rows.Add("Crop CU from Soil", "SM CU")
            .Rows.Add("Crop CU from SW", "SM CU")
            .Rows.Add("CU Shortage", "CU SHORT")
            .Rows.Add("Effective Precip", "EFF PRC")
            .Rows.Add("Farm Headgate Delivery", "SW")
            .Rows.Add("Irrigation Water Reqt", "IWR")
            .Rows.Add("IWR After Winter Precip", "IWR W/WC")
            .Rows.Add("Max Application Effic", "MAX APP EFF")
            .Rows.Add("Modeled Irrig Acreage", "MOD ACRE")
            .Rows.Add("Potential Crop ET", "POT ET")
            .Rows.Add("Replacement Requirement", "RPL REQ")
            .Rows.Add("River Diversion", "RIV DIV")
            .Rows.Add("River Diversion_Senior", "RIV DIV SR")
            .Rows.Add("River Diversion_Junior", "RIV DIV JR")
            .Rows.Add("River Diversion_Other", "RIV DIV OTH")
            .Rows.Add("River Diversion_Total", "RIV DIV TOT")
            .Rows.Add("Supply_Tail Water_Drains", "DRAIN SUP")
            .Rows.Add("SW_Non_Consumed", "SW NONCON")
            .Rows.Add("SW_Non_Consumed_Senior", "NONCON SR")
            .Rows.Add("SW_Non_Consumed_Junior", "NONCON JR")
            .Rows.Add("SW_Non_Consumed_Other", "NONCON OTH")
            .Rows.Add("SW_Non_Consumed_Total", "NONCON TOT")
            .Rows.Add("SW Soil Content", "SM")
            .Rows.Add("SW Soil Content_Senior", "SM SR")
            .Rows.Add("SW Soil Content_Junior", "SM JR")
            .Rows.Add("SW Soil Content_Other", "SM OTH")
            .Rows.Add("SW Soil Content_Total", "SM TOT")
            .Rows.Add("SW to CU", "SW TO CU")
            .Rows.Add("SW to CU_Senior", "SW TO CU SR")
            .Rows.Add("SW to CU_Junior", "SW TO CU JR")
            .Rows.Add("SW to CU_Other", "SW TO CU OTH")
            .Rows.Add("SW to CU_Total", "DIV CU TOT")
            .Rows.Add("SW to CU & Soil", "SW TO CU/SM")
            .Rows.Add("SW to CU & Soil_Total", "TOT CU/SM")
            .Rows.Add("SW to Soil", "SW TO SM")
            .Rows.Add("SW to Soil_Junior", "DIV SM JR")
            .Rows.Add("SW to Soil_Other", "DIV SM OTH")
            .Rows.Add("SW to Soil_Senior", "DIV SM SR")
            .Rows.Add("SW to Soil_Total", "DIV SM TOT")
            .Rows.Add("Total Crop CU", "TOT CU")
            .Rows.Add("Total Crop CU_Junior", "TOT CU JR")
            .Rows.Add("Total Crop CU_Other", "TOT CU OTH")
            .Rows.Add("Total Crop CU_ Senior", "TOT CU SR")
            .Rows.Add("Total Irrigated Acreage", "TOT ACRE")
            .Rows.Add("Wint Prec Soil Content", "WINT CARRY")
            .Rows.Add("SW to Recharge", "SW RCH")
            .Rows.Add("GW Diversion", "GW DIV")
            .Rows.Add("Calc GW Application Eff", "GW APP EFF")
            .Rows.Add("GW CU", "GW CU")
            .Rows.Add("GW_Non_Consumed", "GW NONCON")
            .Rows.Add("Crop CU from SW and GW", "SW/GW CU")
            .Rows.Add("SW & GW Non_Consumed", "TOT NONCON")
            .Rows.Add("GW Applied by Sprinklers", "GW APP SPR")
            .Rows.Add("GW Applied by Flood Irr", "GW APP FLD")
            .Rows.Add("Subirrigated IWR", "SUB IWR")
            .Rows.Add("Subirrigated Acreage", "SUB ACRE")
        End With
        Return True
    End Function
    Function get_short_parameter_string(ByRef long_token As String) As String
        'Return corresponding short parameter string given long string
        Dim foundrows As DataRow()
        Dim nresults As Integer

        ' Single quotes in the token are doubled so the name can sit inside the quoted literal of
        ' the Select filter expression.
        foundrows = StateCUDataSet.Tables("output_parameter_tokens").Select("long_token = " & "'" & Replace(Trim(long_token), "'", "''") & "'")
        nresults = foundrows.Length
        If nresults = 0 Then
            ' With no table match, names ending in "IWR" (any case) still get a token. "Flood IWR"
            ' has 9 characters, so it becomes the first 5, "Flood", plus " IWR". "Sub IWR" has 7,
            ' so its last 4 characters are dropped, leaving "Sub IWR".
            If Right(Trim(long_token), 3).ToLower() = "iwr" Then
                If Len(Trim(long_token)) > 8 Then
                    get_short_parameter_string = Left(Trim(long_token), 5) & " IWR"
                Else
                    get_short_parameter_string = Left(Trim(long_token), Len(Trim(long_token)) - 4) & " IWR"
                End If
            ElseIf Right(Trim(long_token), 7).ToLower() = "acreage" Then
                ' The same scheme applies to names ending in "acreage". "Sprinkler Acreage" has 17
                ' characters and becomes "Sprin ACRE". "Mod Acreage" has 11, so 8 characters are
                ' dropped from the end, giving "Mod ACRE".
                If Len(Trim(long_token)) > 12 Then
                    get_short_parameter_string = Left(Trim(long_token), 5) & " ACRE"
                Else
                    get_short_parameter_string = Left(Trim(long_token), Len(Trim(long_token)) - 8) & " ACRE"
                End If
            Else
                ' An empty string tells the caller that no short token is known for this name.
                get_short_parameter_string = ""
            End If
        Else
            ' Only the first match is used. With Option Strict Off, the Object cell converts to
            ' String implicitly.
            get_short_parameter_string = foundrows(0).Item(1)
        End If

    End Function
    ''' <summary>
    ''' Only the filter "tr21" (trimmed, any case) is passed on. Because the argument is ByRef, any
    ''' other value is cleared to "" in the caller's variable. The result is the number of crops the
    ''' CCH reader kept.
    ''' </summary>
    Function LoadLocalCropList(ByRef strFilter As String) As Integer

        Select Case LCase(Trim(strFilter))
            Case "tr21"
            Case Else
                strFilter = ""
        End Select
        LoadLocalCropList = intReadCCHFileDelimited(CDSSBINFolder & "\" & officialCCHFileName, strFilter)
    End Function
    ''' <summary>
    ''' Any filter other than an empty one is blanked in the caller's variable, and the climate
    ''' reader is given only the file path.
    ''' </summary>
    Function LoadLocalClimateStationList(ByRef strFilter As String) As Integer

        Select Case LCase(Trim(strFilter))
            Case ""
            Case Else
                strFilter = ""
        End Select
        LoadLocalClimateStationList = intReadCLIFileFixedWidth(CDSSBINFolder & "\" & officialCLIFileName)
    End Function

    ''' <summary>
    ''' The ListView is rebuilt only when the structure file yields at least one record. Row i-1 of
    ''' the structures table becomes list item i-1, so item indexes match table row positions.
    ''' </summary>
    Public Function StructureListLoad(ByRef MyListView As ListView, ByRef strStructureFileName As String) As Integer
        Dim i As Short
        If intReadSTRFileFixedWidth(strStructureFileName) > 0 Then

            With MyListView
                .Items.Clear()
                For i = 1 To iSTRStructureCount
                    ' Items.Add returns the new item, and SubItems.Add then puts the name in the
                    ' second column. The wdid therefore sits in SubItems(0) and the name in
                    ' SubItems(1), which StructureListLoadSelected reads back.
                    .Items.Add(StateCUSourceDataSet.Tables("structures").Rows(i - 1).Item("wdid")).SubItems.Add(StateCUSourceDataSet.Tables("structures").Rows(i - 1).Item("name"))
                Next i
                ' The first structure starts selected, so a following StructureListLoadSelected
                ' call has at least one item to copy.
                .Items(0).Selected = True
            End With
        End If
    End Function
    ''' <summary>
    ''' Builds a new table with one row per selected ListView item and binds it to the combo box.
    ''' The value member is the item's index in the ListView, so SelectedValue points back to the
    ''' source item and, after StructureListLoad, to the matching row of the structures table.
    ''' </summary>
    Public Function StructureListLoadSelected(ByRef MyComboBoxTarget As ComboBox, ByRef MyListViewSource As ListView) As Integer
        Dim myThing As New Object
        Dim AddRow As DataRow
        Dim dt As New DataTable()


        'columns to hold the StructureID and DisplayString values
        dt.Columns.Add("StructureID", GetType(String))
        ' Each of these four fields is assigned in the loop below, so new rows do not depend on
        ' these defaults.
        dt.Columns("StructureID").AllowDBNull = True
        dt.Columns("StructureID").DefaultValue = "Default_ID"
        dt.Columns.Add("StructureName", GetType(String))
        dt.Columns("StructureName").AllowDBNull = True
        dt.Columns("StructureName").DefaultValue = "Default_Name"
        dt.Columns.Add("DisplayString", GetType(String))
        dt.Columns("DisplayString").AllowDBNull = True
        dt.Columns("DisplayString").DefaultValue = "Default_String"
        dt.Columns.Add("StructureIndex", GetType(Integer))
        dt.Columns("StructureIndex").AllowDBNull = True
        dt.Columns("StructureIndex").DefaultValue = 0
        Dim i As Short
        For i = 1 To MyListViewSource.SelectedItems.Count
            AddRow = dt.NewRow
            With AddRow
                .Item("StructureID") = MyListViewSource.SelectedItems(i - 1).SubItems(0).Text
                .Item("StructureName") = MyListViewSource.SelectedItems(i - 1).SubItems(1).Text
                ' A structure named "Ditch A" with ID "123" is shown as "Ditch A (123)".
                .Item("DisplayString") = MyListViewSource.SelectedItems(i - 1).SubItems(1).Text & " (" & MyListViewSource.SelectedItems(i - 1).SubItems(0).Text & ")"
                .Item("StructureIndex") = MyListViewSource.SelectedItems(i - 1).Index
            End With
            dt.Rows.Add(AddRow)
        Next i

        With MyComboBoxTarget
            ' A combo box bound by an earlier call lets its items be cleared only once unbound.
            .DataSource = Nothing
            .Items.Clear()
            .DataSource = dt
            .DisplayMember = "DisplayString"
            .ValueMember = "StructureIndex"
            ' With no structure selected in the source the box is left empty.
            If dt.Rows.Count > 0 Then .SelectedIndex = 0
        End With
        ' The count of selected source items equals the number of rows bound to the combo box.
        Return MyListViewSource.SelectedItems.Count

    End Function

    ''' <summary>
    ''' Reads a CCH crop file split on spaces and tabs into crop_characteristics and returns the
    ''' number of crops kept, or 0 when the file does not exist. Existing rows are not removed, so
    ''' repeated calls add to them.
    ''' </summary>
    Public Function intReadCCHFileDelimited(ByRef strFileName As String, ByRef CropNameExtension As String) As Integer
        Dim MyFileInfo As New System.IO.FileInfo(strFileName), i As Integer, j As Short, NewRow As DataRow, m As Integer, bIncludeCrop As Boolean, iTotalLines As Integer
        intReadCCHFileDelimited = 0
        iTotalLines = 0
        If MyFileInfo.Exists = True Then   'file exists, ok to process
            i = 0
            Using parsedFile As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)
                parsedFile.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                ' Runs of spaces create empty fields, so the loop below counts only non-empty
                ' fields (j) to find each value's position.
                parsedFile.SetDelimiters(" ", vbTab)
                Dim currentRow As String()
                'Loop through all fields in the file. 
                'If any lines are corrupt, report an error and continue parsing. 
                While Not parsedFile.EndOfData
                    Try
                        currentRow = parsedFile.ReadFields()
                        iTotalLines = iTotalLines + 1
                        ' Only a "#" in the first column marks a comment. An indented line has an
                        ' empty first field and is parsed as data.
                        If Left(currentRow(0), 1) = "#" Then
                            'comment line in CCH file, do nothing
                        Else
                            ' i counts kept crops only; it is decremented when a row is rejected,
                            ' so RecordIndex stays 1-based and has no gaps.
                            i = i + 1
                            j = 0
                            bIncludeCrop = False
                            NewRow = StateCUSourceDataSet.Tables("crop_characteristics").NewRow
                            With NewRow
                                .Item("RecordIndex") = i
                                For m = 0 To currentRow.Length - 1
                                    If Len(currentRow(m)) > 0 Then
                                        j += 1
                                        Select Case j
                                            Case 1
                                                .Item("crop_name") = currentRow(m)
                                            Case 2
                                                ' A non-numeric value throws InvalidCastException
                                                ' from CShort or CSng. This exception is not caught
                                                ' by the MalformedLineException handler and leaves
                                                ' the function.
                                                .Item("crop_index") = CShort(currentRow(m))
                                            Case 3
                                                .Item("PlantingMonth") = CShort(currentRow(m))
                                            Case 4
                                                .Item("PlantingDay") = CShort(currentRow(m))
                                            Case 5
                                                .Item("HarvestMonth") = CShort(currentRow(m))
                                            Case 6
                                                .Item("HarvestDay") = CShort(currentRow(m))
                                            Case 7
                                                .Item("DaysToFullCover") = CShort(currentRow(m))
                                            Case 8
                                                .Item("SeasonLength") = CShort(currentRow(m))
                                            Case 9
                                                .Item("EarlyMoistureTempF") = CSng(currentRow(m))
                                            Case 10
                                                .Item("LateMoistureTempF") = CSng(currentRow(m))
                                            Case 11
                                                .Item("MADLevel") = CSng(currentRow(m))
                                            Case 12
                                                .Item("RootZoneInit") = CSng(currentRow(m))
                                            Case 13
                                                .Item("RootZoneMax") = CSng(currentRow(m))
                                            Case 14
                                                .Item("AWHCapacity") = CSng(currentRow(m))
                                            Case 15
                                                .Item("MaxApplDepth") = CSng(currentRow(m))
                                            Case 16
                                                .Item("SpringFrostDateFlag") = CShort(currentRow(m))
                                            Case 17
                                                .Item("FallFrostDateFlag") = CShort(currentRow(m))
                                                ' A line that reaches 17 values is kept unless its
                                                ' first field starts with "alfa" (any case). Those
                                                ' crops need all 19 values, including both cutting
                                                ' intervals.
                                                If LCase(Mid(currentRow(0), 1, 4)) <> "alfa" Then bIncludeCrop = True
                                            Case 18
                                                .Item("AlfalfaCut2Days") = CShort(currentRow(m))
                                                'corresponds to AlfalfaCutDays in STM/CCH file
                                            Case 19
                                                .Item("AlfalfaCut3Days") = CShort(currentRow(m))
                                                ' Any line with a 19th value is kept, alfalfa or
                                                ' not. Lines with fewer than 17 values are never
                                                ' kept.
                                                bIncludeCrop = True
                                        End Select
                                    End If
                                Next m
                                ' With a filter such as "tr21", only crops whose names end with
                                ' that text (any case) are kept. The name must end with the filter
                                ' even when the line has all 19 values.
                                If Len(Trim(CropNameExtension)) > 0 Then
                                    'be sure the end of the crop name string matches the extension or
                                    'just skip this record even if it has an alfalfa cut day
                                    If LCase(Right(NewRow("crop_name"), Len(Trim(CropNameExtension)))) <> LCase(Trim(CropNameExtension)) Then bIncludeCrop = False
                                End If
                            End With
                            If bIncludeCrop = True Then
                                StateCUSourceDataSet.Tables("crop_characteristics").Rows.Add(NewRow)
                            Else
                                i = i - 1
                                ' The row was never added to the table, so it is simply discarded
                                ' along with its number.
                                NewRow.Delete()
                            End If

                        End If
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    End Try
                End While
            End Using

            intReadCCHFileDelimited = i
            ' The shared crop count is set only when the file exists. A missing file leaves the
            ' earlier value in place.
            iCCHCropCount = i

        End If

    End Function

    ''' <summary>
    ''' Counts the lines of an STM file split on spaces and tabs, returning 0 when the file does not
    ''' exist.
    ''' </summary>
    Public Function intReadMonthlySTMFileDelimited(ByRef strFileName As String) As Integer
        Dim MyFileInfo As New System.IO.FileInfo(strFileName), iFieldCount As Short, bFirstLine As Boolean, m As Integer, iTotalLines As Integer
        intReadMonthlySTMFileDelimited = 0
        iTotalLines = 0
        If MyFileInfo.Exists = True Then   'file exists, ok to process
            ' Shows the file size in bytes in a message box before parsing begins.
            MsgBox(MyFileInfo.Length)
            Using parsedFile As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)
                parsedFile.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                bFirstLine = True
                parsedFile.SetDelimiters(" ", vbTab)
                Dim currentRow As String()
                'Loop through all fields in the file. 
                'If any lines are corrupt, report an error and continue parsing. 
                While Not parsedFile.EndOfData
                    Try
                        currentRow = parsedFile.ReadFields()
                        ' The counter goes up before the comment test, so comment lines are
                        ' counted too. A malformed line throws before this point and is not
                        ' counted.
                        iTotalLines = iTotalLines + 1
                        If Mid(currentRow(0), 1, 1) = "#" Then
                            'comment line in STM file, do nothing
                        ElseIf bFirstLine = True Then
                            ' The number of non-empty fields is taken from the first non-comment
                            ' line only.
                            iFieldCount = 0
                            For m = 0 To currentRow.Length - 1
                                If Len(currentRow(m)) > 0 Then iFieldCount = iFieldCount + 1
                            Next m
                            bFirstLine = False
                        End If
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    End Try
                End While
            End Using

            ' The result is the total of parsed lines, comment lines included.
            intReadMonthlySTMFileDelimited = iTotalLines
        End If
    End Function

    ''' <summary>
    ''' Reads a fixed-width STM file: one header line, then one line per ID per year. It returns the
    ''' number of non-comment lines, header included, or 0 when the file does not exist.
    ''' </summary>
    Public Function intReadMonthlySTMFileFixedWidth(ByRef strFileName As String) As Integer
        Dim MyFileInfo As New System.IO.FileInfo(strFileName)
        Dim iTotalNum As Short, iRecordCount As Integer = 0
        Dim iLineYear As Short, iYearLineIndex As Integer, iIDIndex As Short, bFirstLine As Boolean, k As Short
        intReadMonthlySTMFileFixedWidth = 0
        iYearLineIndex = 0
        If MyFileInfo.Exists = True Then 'file exists, ok to continue processing
            Using parsedFile As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)
                parsedFile.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.FixedWidth
                bFirstLine = True
                ' The header layout is 6 and 4 characters, then the begin year, 11, then the end
                ' year, 4, then the units and the year type, 5 characters each.
                parsedFile.SetFieldWidths(6, 4, 11, 4, 5, 5)
                Dim currentRow As String()
                'Loop through all fields in the file. 
                'If any lines are corrupt, report an error and continue parsing. 
                While Not parsedFile.EndOfData
                    Try
                        currentRow = parsedFile.ReadFields()
                        If Left(currentRow(0), 1) = "#" Then
                            'comment line in STM file, do nothing
                        Else
                            iRecordCount = iRecordCount + 1
                            If bFirstLine = True Then
                                iSTMBeginYear = Val(currentRow(1))
                                iSTMEndYear = Val(currentRow(3))
                                strSTMUnits = currentRow(4)
                                strSTMYearType = currentRow(5)
                                ' 123 is the width of a data line: 4 for the year, 1 space, 12 for
                                ' the ID, twelve 8-character months and a 10-character annual
                                ' total.
                                iTotalNum = 123
                                'setup 2 Single array - annual and monthly with year index and ID index
                                iIDIndex = MyFileInfo.Length / iTotalNum / (iSTMEndYear - iSTMBeginYear + 1)
                                ReDim strSTMIDList(iIDIndex)
                                ' ReDim bounds are inclusive, so each dimension has one slot more
                                ' than the count. IDs are stored from index 1 on, and the data
                                ' uses columns from 0.
                                ReDim sngSTMMonthlyData((iSTMEndYear - iSTMBeginYear + 1) * 12, iIDIndex)
                                ReDim sngSTMAnnualData(iSTMEndYear - iSTMBeginYear + 1, iIDIndex)
                                ' Widths switch to the data-line layout once the header is read,
                                ' and they apply from the next line on.
                                parsedFile.SetFieldWidths(4, 1, 12, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 10)
                                bFirstLine = False
                                iIDIndex = 0
                                ' iLineYear starts at the begin year and iYearLineIndex at 0, so
                                ' the first data line gets column 0.
                                iLineYear = iSTMBeginYear
                            Else
                                ' IDs are taken only from lines for the begin year. Later years
                                ' must list IDs in the same order, because their values are placed
                                ' by line position within the year, not by ID.
                                If Val(currentRow(0)) = iSTMBeginYear Then
                                    iIDIndex = iIDIndex + 1
                                    strSTMIDList(iIDIndex) = Trim(currentRow(2))
                                End If
                                If Val(currentRow(0)) = iLineYear Then
                                    iYearLineIndex = iYearLineIndex + 1
                                Else
                                    ' A new year restarts the position at 1, and the new year
                                    ' becomes the current one.
                                    iYearLineIndex = 1
                                    iLineYear = Val(currentRow(0))
                                End If
                                For k = 1 To 12
                                    ' Month k of a year is stored in row (year - begin) * 12 + k -
                                    ' 1. With a begin year of 1950, April 1952 on the third line
                                    ' of its year goes to row 27, column 2.
                                    sngSTMMonthlyData(((iLineYear - iSTMBeginYear) * 12) + k - 1, iYearLineIndex - 1) = CSng(currentRow(k + 2))
                                Next k
                                ' A blank or non-numeric value makes CSng throw
                                ' InvalidCastException, which is not caught here.
                                sngSTMAnnualData(iLineYear - iSTMBeginYear, iYearLineIndex - 1) = CSng(currentRow(15))
                            End If
                        End If
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' A malformed header line is skipped silently, while a malformed data line
                        ' is reported. bFirstLine then stays True, so the next non-comment line is
                        ' read as the header.
                        If bFirstLine = False Then MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
            End Using

            ' The count covers every non-comment line that parsed, header included.
            intReadMonthlySTMFileFixedWidth = iRecordCount
        End If
    End Function

End Module
