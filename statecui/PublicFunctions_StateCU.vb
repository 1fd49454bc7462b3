' Writes StateCU text input files from the tables of two in-memory datasets: crop pattern (CDS)
' files built either from wizard crop selections or from the target dataset's structure-to-crop
' rows, and a diversion (DDH) file of monthly values per structure. Each writer first passes the
' caller's file name to CompleteStateCUFileName and opens a StreamWriter on it. It then writes the
' caller's comment line, followed by '# ' notes from table_list and, for the target dataset
' writers, any copied records. Fixed-width data records come last. Number formats are picked from
' the largest value written, via digits_on_left. Year ranges come from wizard option rows or from
' the Dimensions bounds, which must be set before these are called.
Imports System.IO

Partial Module PublicFunctions
#Region "----------- Output the StateCU ~Calendar Year Crop Definition File (CDS)- (.cds) ---------------"
   ''' <summary>
   ''' Needs wizard_options_selected rows named scenario_type, begin_year and end_year, and at least
   ''' one structures row in the target dataset. Every year from begin to end gets the same location
   ''' record and the same crop list, because one set of crop acres is repeated for each year.
   ''' </summary>
   Public Sub CreateCDSFileFromWizardDataTable(ByVal myFileName As String, ByVal myCommentRecord As String)
      ' Subroutine to create a CDS data file from a datatable for the wizard
      '   - Uses the dataset and builds from the wizard options
      '   - Uses proportioning of the crop acreage
      '   - Takes the wizard selections and builds the crop records
      '     before printing the file.
      CompleteStateCUFileName(myFileName)

      ' Holds the largest crop_acres value in the list; it only drives the choice of number format
      ' below.
      Dim max_crop_acreage As Single
      Dim myNumCrops As Short
      Dim dr As DataRow
      Dim srr(), srrOption(), srrBeginYear(), srrEndYear(), myTmpFormatDataName() As DataRow
      Dim myFormat As String
      Dim js As Integer
      Dim myWdid As String

      ' The Using block closes the writer even when a lookup or format step throws part way, which
      ' leaves the file partly written.
      Using sw As New StreamWriter(myFileName)

      ' Write out the initial comment header
      sw.WriteLine(myCommentRecord)
      ' Write out the comment records from the wizard.
      srr = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_to_crops'")

      Dim cr As Integer = 1
      Dim total_acres As Single ' used in area proportioning loop
      Dim year_counter As Short
      Dim crop_acre As Single
      ' The index runs from 1 to Length and reads element js - 1, so each note row is written once
      ' in table order; with no matching rows nothing is written.
      For js = cr To srr.Length
         sw.WriteLine("# " & (srr(js - 1))("note").ToString())
      Next

      sw.WriteLine("#------------------------------------------------")
      sw.WriteLine("#>")
      sw.WriteLine("#>  StateCU Crop Patterns (CDS) File")
      sw.WriteLine("#>")
      sw.WriteLine("#>  Header format (i5,1x,i4,5x,i5,1x,i4,a5,a5)")
      sw.WriteLine("#>")
      sw.WriteLine("#>  year1            :  Beginning year of data (calendar year).")
      sw.WriteLine("#>  year2            :  Ending year of data (calendar year).")
      sw.WriteLine("#>  yeartype         :  Year type (always CYR for calendar).")
      sw.WriteLine("#>")
      sw.WriteLine("#>  Record 1 format (i4,1x,a12,18x,f10.0,i10)- for each year/CULocation.")
      sw.WriteLine("#>")
      sw.WriteLine("#>  Yr            tyr:  Year for data (calendar year).")
      sw.WriteLine("#>  CULocation    tid:  CU Location ID (e.g., structure/station).")
      sw.WriteLine("#>  TotalAcres ttacre:  Total acreage for the CU Location.")
      sw.WriteLine("#>  NCrop            :  Number of crops at location/year.")
      sw.WriteLine("#>")
      sw.WriteLine("#>  Record 2 format (5x,a30,f10.3,f10.3) - for each crop for Record 1")
      sw.WriteLine("#>")
      sw.WriteLine("#>  CropName    cropn:  Crop name (e.g., ALFALFA).")
      sw.WriteLine("#>  Fraction     tpct:  Decimal fraction of total acreage")
      sw.WriteLine("#>                      for the crop (0.0 to 1.0) - INFO ONLY.")
      sw.WriteLine("#>                      Equal to total/crop acres.")
      sw.WriteLine("#>                      Fractions should add to 1.0.")
      sw.WriteLine("#>  Acres       acres:  Acreage for crop.")
      sw.WriteLine("#>                      Should sum to the total acres.")
      sw.WriteLine("#>")
      sw.WriteLine("#>Yr  CULocation                   TotalArea   NCrop")
      sw.WriteLine("#>-exb----------exxxxxxxxxxxxxxxxxxb--------eb--------e")
      sw.WriteLine("#>     CropName                    Fraction    Acres")
      sw.WriteLine("#>xxxb----------------------------eb--------eb--------e")

      ' Count the number of crops
      total_acres = 0
      myNumCrops = 0
      ' Select with the bare column name as its filter keeps the rows whose select_crop value is
      ' true. Their count becomes NCrop and their sum becomes TotalArea in each location record.
      For Each dr In StateCUDataSet.Tables("wizard_crop_list").Select("select_crop")
         ' Row was included in the "select_crop" result.
         myNumCrops = CShort(myNumCrops + 1)
         total_acres += dr("crop_acres")
      Next dr
      ' Get the options table from the wizard's options selected table.
      srrOption = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
      ' A value_int16 of 0 rewrites crop_acres in the dataset rows themselves to fractions; for
      ' example, 300 and 100 acres become 0.75 and 0.25. total_acres is then set to 1, so record 1
      ' shows 1 and each record 2 shows the same number as fraction and acres. The stored acreages
      ' stay replaced after this call.
      If srrOption(0)("value_int16") = 0 Then
         ' Percentage was selected instead of proportional.
         ' Turn the acres into fractions of the total.
         For Each dr In StateCUDataSet.Tables("wizard_crop_list").Select("select_crop")
            dr("crop_acres") = dr("crop_acres") / total_acres
         Next dr
         total_acres = 1
      End If
      ' Only the first structures row supplies the location ID; it is cut to 12 characters and
      ' padded to the a12 field in each year record.
      myWdid = CStr(StateCUTargetDataSet.Tables("structures").Rows(0)("wdid"))
      srrBeginYear = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'begin_year'")
      srrEndYear = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'end_year'")
      ' Write the header record with the beginning and ending years.
      sw.WriteLine(Space(5) & _
                   Space(1) & _
                   Space(4 - Len(Format(srrBeginYear(0)("value_int16"), "###0"))) & _
                   Format(srrBeginYear(0)("value_int16"), "###0") & _
                   Space(5) & _
                   Space(5) & _
                   Space(1) & _
                   Space(4 - Len(Format(srrBeginYear(0)("value_int16"), "###0"))) & _
                   Format(srrEndYear(0)("value_int16"), "###0") & _
                   "       CYR")

      max_crop_acreage = 0
      ' Sorting every wizard_crop_list row, selected or not, by crop_acres descending puts the
      ' largest value in row 0; the table must have at least one row.
      myTmpFormatDataName = StateCUDataSet.Tables("wizard_crop_list").Select("", "crop_acres DESC")
      If myTmpFormatDataName(0)("crop_acres") > max_crop_acreage Then
         max_crop_acreage = CSng(myTmpFormatDataName(0)("crop_acres"))
      End If
      myFormat = "0.##"
      ' Larger results from digits_on_left give formats with fewer decimals so values stay near
      ' the 10-character columns. For example, 12345.678 under '#####0.00' prints as 12345.68, 8
      ' characters padded with 2 blanks. Results above 8 fall back to scientific notation.
      Select Case digits_on_left(max_crop_acreage)
         Case 0
            myFormat = "####0.000"
         Case 1
            myFormat = "####0.000"
         Case 2
            myFormat = "####0.000"
         Case 3
            myFormat = "####0.000"
         Case 4
            myFormat = "####0.000"
         Case 5
            myFormat = "#####0.00"
         Case 6
            myFormat = "######0.0"
         Case 7
            myFormat = "#######0."
         Case 8
            myFormat = "########0"
         Case Else
            myFormat = "0.0E+00"
      End Select

      ' Both the begin and end years are included, and both are read as Short; each year gets one
      ' record 1 line followed by NCrop record 2 lines.
      For year_counter = CShort(srrBeginYear(0)("value_int16")) To CShort(srrEndYear(0)("value_int16"))
         ' Record 1 is the year right-aligned in 4, a blank, the ID in 12, 18 blanks, the total in
         ' 10 and the crop count in 10, matching the column ruler written in the header comments.
         sw.WriteLine(Space(4 - year_counter.ToString("###0").Length) & _
                        year_counter.ToString("###0") & _
                        Space(1) & _
                        Left(myWdid, 12) & _
                        Space(12 - (Left(myWdid, 12)).Length) & _
                        Space(18) & _
                        Space(10 - total_acres.ToString(myFormat).Length) & _
                        total_acres.ToString(myFormat) & _
                        Space(10 - myNumCrops.ToString.Length) & _
                        myNumCrops.ToString)
         ' The selected rows are read again for each year, so every year repeats the same crops in
         ' the table's order.
         For Each dr In StateCUDataSet.Tables("wizard_crop_list").Select("select_crop")
            crop_acre = CType(dr("crop_acres"), Single)
            ' The fraction is crop acres over total_acres shown to 3 decimals; for example, 250 of
            ' 1000 acres gives 0.250. After the percentage branch, total_acres is 1, so the
            ' fraction equals the stored value.
            sw.WriteLine(Space(5) & _
                           Left(CStr(dr("crop_name")), 30) & _
                           Space(30 - (Left(CStr(dr("crop_name")), 30)).Length) & _
                           Space(10 - (crop_acre / total_acres).ToString("0.000").Length) & _
                           (crop_acre / total_acres).ToString("0.000") & _
                           Space(10 - crop_acre.ToString(myFormat).Length) & _
                           crop_acre.ToString(myFormat))
         Next dr
      Next year_counter
      End Using
   End Sub

   ''' <summary>
   ''' Writes one record set per year, from Dimensions.cdsminyr to cdsmaxyr, out of
   ''' structures_to_crops rows with year, wdid, crop_name and acreage columns. Because stations are
   ''' collected per year from that year's rows, a structure with no rows in a year is not written
   ''' for that year.
   ''' </summary>
   Public Sub CreateCDSFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)
      ' Subroutine to create a CDS data file from a datatable
      CompleteStateCUFileName(myFileName)

      Dim max_the_acreage As Single
      Dim srr() As DataRow
      Dim srrData() As DataRow
      Dim sCultAcres As String ' Crop units width in file (determined by max_the_acreage)

      Using sw As New StreamWriter(myFileName)

      ' Write out the initial comment header
      sw.WriteLine(myCommentRecord)
      ' Write out the comment records from the table.
      srr = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_to_crops'")

      Dim cr As Integer = 1
      Dim year_counter As Short
      Dim js As Integer
      Dim cRow As DataRow
      Dim station_counter As Integer
      Dim stationIds() As String = Nothing
      Dim dr As DataRow
      Dim station_id_exists As Boolean
      Dim jd As Integer
      Dim crops_used_this_years As Integer
      Dim foundRows() As DataRow
      Dim j As Integer
      Dim acres_month() As Single
      Dim total_the_acreage As Single
      Dim crop_name() As String
      Dim ct As Integer
      For js = cr To srr.Length
         sw.WriteLine("# " & (srr(js - 1))("note").ToString())
      Next

      ' Write out any comment records from copying the file.
      For Each cRow In StateCUTargetDataSet.Tables("cds_copied_records").Rows
         sw.WriteLine(cRow("record_text"))
      Next

      ' max_the_acreage contains the most acreage, used to set the output format
      max_the_acreage = 0
      ' Row 0 of the acreage-descending sort is the largest single crop acreage in any year. The
      ' format picked from it is used for both crop acres and location totals, and the table must
      ' have at least one row.
      srrData = StateCUTargetDataSet.Tables("structures_to_crops").Select("", "acreage DESC")
      If srrData(0)("acreage") > max_the_acreage Then
         max_the_acreage = CSng(srrData(0)("acreage"))
      End If

      sCultAcres = "0.##"
      Select Case digits_on_left(max_the_acreage)
         Case 0 : sCultAcres = "####0.000"
         Case 1 : sCultAcres = "####0.000"
         Case 2 : sCultAcres = "####0.000"
         Case 3 : sCultAcres = "####0.000"
         Case 4 : sCultAcres = "####0.000"
         Case 5 : sCultAcres = "#####0.00"
         Case 6 : sCultAcres = "######0.0"
         Case 7 : sCultAcres = "#######0."
         Case 8 : sCultAcres = "########0"
         Case Else : sCultAcres = "0.0E+00"
      End Select

      ' Loop over the years.
      For year_counter = Dimensions.cdsminyr To Dimensions.cdsmaxyr
         ' station_counter restarts at 0 each year while stationIds keeps its old slots. Those
         ' slots are overwritten from index 0, so only the first station_counter entries are read
         ' for this year.
         station_counter = 0
         ' Format with no style turns the year into plain digits for the Select filter. IDs are
         ' collected in first-seen order through a linear search of those found so far, so the
         ' output order follows the year's row order.
         For Each dr In StateCUTargetDataSet.Tables("structures_to_crops").Select("year = " & Format(year_counter))
            ' Build a list of the distinct station IDs for the year.
            station_id_exists = False
            ' Search through the list of wdids to see if the current one exists.
            For jd = 0 To station_counter - 1
               If stationIds(jd) = dr("wdid") Then
                  ' We found a record with that id in our list.
                  station_id_exists = True
               End If
            Next jd
            ' If the id doesn't exist, add it to the list.
            If Not station_id_exists Then
               ' ReDim Preserve keeps the IDs already stored while growing the array to
               ' station_counter + 2 elements, one more than is filled.
               ReDim Preserve stationIds(station_counter + 1)
               stationIds(station_counter) = dr("wdid").ToString
               station_counter = station_counter + 1
            End If
         Next dr

         ' Write out the records for each station for the year.
         For j = 0 To station_counter - 1
            ' Get all rows from the target data set that match the year and station id.
            foundRows = StateCUTargetDataSet.Tables("structures_to_crops").Select("year = " & Format(year_counter) & " and wdid = '" & Replace(stationIds(j), "'", "''") & "'")
            crops_used_this_years = foundRows.Length
            If crops_used_this_years > 0 Then
               ' VB array sizes give the upper index, so these arrays hold crops_used_this_years +
               ' 1 slots; only slots 0 to count - 1 are filled and read.
               crop_name = New String(crops_used_this_years) {}
               acres_month = New Single(crops_used_this_years) {}

               ' Get the crop name and the total acreage.
               total_the_acreage = 0
               For ct = 0 To crops_used_this_years - 1
                  crop_name(ct) = CStr(foundRows(ct)("crop_name"))
                  acres_month(ct) = CSng(foundRows(ct)("acreage"))
                  total_the_acreage += acres_month(ct)
               Next ct

               ' Write out the record for the station.
               sw.WriteLine(Space(4 - year_counter.ToString("###0").Length) & _
                              year_counter.ToString("###0") & _
                              Space(1) & _
                              Left(stationIds(j), 12) & _
                              Space(12 - (Left(stationIds(j), 12)).Length) & _
                              Space(18) & _
                              Space(10 - total_the_acreage.ToString(sCultAcres).Length) & _
                              total_the_acreage.ToString(sCultAcres) & _
                              Space(10 - crops_used_this_years.ToString.Length) & _
                              crops_used_this_years.ToString)

               ' Write out the crop name, fraction and acres for each crop.
               For ct = 0 To crops_used_this_years - 1
                  ' Each crop's fraction is its acres over the station total; for example, 30 and
                  ' 70 acres under a total of 100 give 0.300 and 0.700.
                  sw.WriteLine(Space(5) & _
                                 Left(crop_name(ct), 30) & _
                                 Space(30 - (Left(crop_name(ct), 30)).Length) & _
                                 Space(10 - (acres_month(ct) / total_the_acreage).ToString("0.000").Length) & _
                                 (acres_month(ct) / total_the_acreage).ToString("0.000") & _
                                 Space(10 - acres_month(ct).ToString(sCultAcres).Length) & _
                                 acres_month(ct).ToString(sCultAcres))
               Next ct
            Else
               ' Write out the record for the station with no acreage.
               sw.WriteLine( _
                  Space(4 - year_counter.ToString("###0").Length) & _
                  year_counter.ToString("###0") & _
                  Space(1) & _
                  Left(stationIds(j), 12) & _
                  Space(12 - (Left(stationIds(j), 12)).Length) & _
                  Space(18) & _
                  Space(10 - 0.0.ToString(sCultAcres).Length) & _
                  0.0.ToString(sCultAcres) & _
                  Space(10 - 1.ToString.Length) & _
                  1.ToString)
               ' Write out a filler crop record.
               sw.WriteLine( _
                  Space(5) & _
                  Left("ALFALFA.TR21", 30) & _
                  Space(30 - (Left("ALFALFA.TR21", 30)).ToString.Length) & _
                  Space(10 - 1.0.ToString("0.000").Length) & _
                  1.0.ToString("0.000") & _
                  Space(10 - 0.0.ToString(sCultAcres).Length) & _
                  0.0.ToString(sCultAcres))
            End If
         Next j
      Next year_counter
      End Using  ' Close CDS file
   End Sub
#End Region
#Region "----------- Output the StateCU diversion (DDH) file ------------"
   ''' <summary>
   ''' Writes one line per year per structure, holding 12 monthly values and an annual total. The
   ''' source is structures_diversions rows, whose first four columns are read by position as wdid,
   ''' year, month and value. Months with no row are kept as -999 and carried into the total.
   ''' </summary>
   Public Sub CreateDDHFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)
      ' Subroutine to create a DDH data file from a datatable
      Dim stationIds() As String = Nothing

      CompleteStateCUFileName(myFileName)

      Dim total_the_acreage As Single
      Dim total_diversions(,,) As Single
      Dim myRows() As DataRow
      Dim Decimals, ffwidth As String

      Using sw As New StreamWriter(myFileName)

      ' Write out the initial comment header
      sw.WriteLine(myCommentRecord)
      ' Write out the comment records from the table.
      myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_diversions'")

      Dim cr As Integer = 1
      Dim stationCounter As Integer
      Dim ia As Integer
      Dim data_row As DataRow
      Dim new_id As Boolean
      Dim jd As Integer
      Dim i, j, j_month As Short
      Dim month_counter, id_counter, year_counter As Short
      Dim year_ct, jyr, j_stat As Short
      Dim totalMonth As Single
      Dim myRow As String
      Dim month_ct As Short

      For ia = cr To myRows.Length
         sw.WriteLine("# " & (myRows(ia - 1))("note").ToString())
      Next

      ' Write out any comment records from copying the file.
      For Each data_row In StateCUTargetDataSet.Tables("ddh_copied_records").Rows
         sw.WriteLine(data_row("record_text"))
      Next
      ' Get the distinct stations from the first month of the first year.
      stationCounter = 0

      ' Only structures with a row for month 1 of Dimensions.ddhminyr are listed. Rows for any
      ' other structure are dropped when the array is filled, because their ID is not found there.
      For Each data_row In StateCUTargetDataSet.Tables("structures_diversions").Select("year = " & Dimensions.ddhminyr.ToString() & " and month = 1")
         new_id = True
         For jd = 0 To stationCounter - 1
            If stationIds(jd) = data_row("wdid") Then
               new_id = False
            End If
         Next jd
         If new_id Then
            ReDim Preserve stationIds(stationCounter + 1)
            stationIds(stationCounter) = data_row("wdid").ToString
            stationCounter = stationCounter + 1
         End If
      Next data_row
      ' total_diversions(total_number_of_stations,number_of_years,12)
      ReDim total_diversions(stationCounter - 1, Dimensions.ddhmaxyr - Dimensions.ddhminyr, 11)

      For i = 0 To stationCounter - 1
         For j = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
            For j_month = 0 To 11
               ' -999 marks a month with no data row. It is skipped by the width scan and forces
               ' that line's annual total to -999.
               total_diversions(i, j, j_month) = -999
            Next j_month
         Next j
      Next i

      ' Copy the data from the dataset into the array.
      For Each data_row In StateCUTargetDataSet.Tables("structures_diversions").Rows
         ' Get the station counter
         id_counter = -1
         For i = 0 To stationCounter - 1
            ' Every listed ID is compared; with no match, id_counter stays -1 and the row is not
            ' stored.
            If stationIds(i) = data_row(0).ToString Then
               id_counter = i
            End If
         Next i
         ' Year and month become zero-based indexes, so a row for ddhminyr + 2, month 3, lands in
         ' (station, 2, 2). A later row for the same station, year and month overwrites an earlier
         ' one.
         year_counter = CShort(data_row(1) - Dimensions.ddhminyr)
         month_counter = CShort(data_row(2) - 1)

         If id_counter >= 0 Then total_diversions(id_counter, year_counter, month_counter) = CSng(data_row(3))
      Next data_row

      ' total_the_acreage contains the largest absolute diversion value
      total_the_acreage = 0
      For i = 0 To stationCounter - 1
         For j = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
            For j_month = 0 To 11
               ' The empty Then branch skips missing months so -999 is not taken as a value; the
               ' largest absolute stored value sets the formats below.
               If total_diversions(i, j, j_month) = -999.0 Then
               Else
                  If System.Math.Abs(total_diversions(i, j, j_month)) > total_the_acreage Then
                     total_the_acreage = System.Math.Abs(total_diversions(i, j, j_month))
                  End If
               End If
            Next j_month
         Next j
      Next i

      Decimals = "0.##"
      ffwidth = "0.##"
      ' Decimals formats the 8-character monthly columns and ffwidth formats the 10-character
      ' annual total, two characters wider. For example, under case 4, 1234.5 prints as 1234.50 in
      ' a monthly column.
      Select Case digits_on_left(total_the_acreage)
         Case 0
            Decimals = "##0.000"
            ffwidth = "####0.000"
         Case 1
            Decimals = "##0.000"
            ffwidth = "####0.000"
         Case 2
            Decimals = "##0.000"
            ffwidth = "####0.000"
         Case 3
            Decimals = "##0.000"
            ffwidth = "####0.000"
         Case 4
            Decimals = "###0.00"
            ffwidth = "#####0.00"
         Case 5
            Decimals = "####0.0"
            ffwidth = "######0.0"
         Case 6
            Decimals = "#####0."
            ffwidth = "#######0."
         Case Else
            Decimals = "0.0E+00"
            ffwidth = "0.00E+00"
      End Select

      ' Write out all the records in the data set.
      For year_ct = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
         jyr = Dimensions.ddhminyr + year_ct
         For j_stat = 0 To stationCounter - 1
            myRow = ""
            ' Each line starts with the year in four digits, a blank, and the ID cut and padded to
            ' 12 characters.
            myRow = jyr.ToString("0000") & Space(1) & Left(stationIds(j_stat), 12) & Space(12 - Len(Left(stationIds(j_stat), 12)))
            totalMonth = 0
            For month_ct = 0 To 11
               ' A missing month is written with plain ToString, giving -999 right-aligned in 8,
               ' rather than in the chosen decimal format.
               If total_diversions(j_stat, year_ct, month_ct) = -999.0 Then
                  myRow = myRow & Space(8 - total_diversions(j_stat, year_ct, month_ct).ToString.Length) & total_diversions(j_stat, year_ct, month_ct).ToString
               Else
                  myRow = myRow & Space(8 - total_diversions(j_stat, year_ct, month_ct).ToString(Decimals).Length) & total_diversions(j_stat, year_ct, month_ct).ToString(Decimals)
               End If
               ' Once any month is -999, totalMonth stays -999, because later months are added
               ' only while it differs from -999. For example, twelve months of 10 total 120, but
               ' a missing March makes the total -999.
               If total_diversions(j_stat, year_ct, month_ct) = -999.0 Then
                  totalMonth = -999
               Else
                  If (totalMonth <> -999.0) Then
                     totalMonth = totalMonth + total_diversions(j_stat, year_ct, month_ct)
                  End If
               End If
            Next
            ' A -999 total is written as plain text right-aligned in 10; any other total uses
            ' ffwidth in the same 10-character column.
            If totalMonth = -999.0 Then
               myRow = myRow & Space(10 - totalMonth.ToString.Length) & totalMonth.ToString
            Else
               myRow = myRow & Space(10 - totalMonth.ToString(ffwidth).Length) & totalMonth.ToString(ffwidth)
            End If
            sw.WriteLine(myRow)
         Next
      Next

      End Using  ' Close DDH file
   End Sub

#End Region

End Module
