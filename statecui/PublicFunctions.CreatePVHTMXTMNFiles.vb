' Writes three fixed-width text files from tables in StateCUTargetDataSet: one with monthly
' pumping values and two with daily temperatures. Each routine passes the file name to
' CompleteStateCUFileName, opens a StreamWriter, and writes the comment record, the notes from
' table_list and the stored copied records. It then builds a station list, fills an array with
' -999, copies the table values in, and writes one data line per year and station, or per year,
' month and station. Year ranges come from the Dimensions min and max fields, and each writer is
' closed in Finally even when a step throws.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Module PublicFunctions
	
#Region "create_pvh_file_from_target_dataset"
	
	'
	' calls in the target dataset which contains PVH data, creates a PVH file
	'
	Public Sub CreatePVHFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)
		
		CompleteStateCUFileName(myFileName)
		
		Dim a As Short
		Dim myStationCounter As Integer
		Dim myTotal(,,) As Single
		Dim myWDIDCode() As String
		Dim z As Integer
		Dim y As Integer
		Dim myDataRows() As System.Data.DataRow
		Dim myDataRow As System.Data.DataRow
		Dim x As Integer
		Dim PVHStreamWriter As System.IO.StreamWriter
		PVHStreamWriter = New System.IO.StreamWriter(myFileName)
		Try
		PVHStreamWriter.WriteLine(myCommentRecord)
		
		'Write note strings from table_list
		myDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_pumping'")
		' Counting from 1 to Length with an index of x - 1 visits every matching row, and writes
		' nothing when table_list has no entry for the table.
		For x = 1 To myDataRows.Length
			PVHStreamWriter.WriteLine("# " & myDataRows(x - 1).Item("note").ToString)
		Next x
		
		'Write copied records to file
		For Each myDataRow In StateCUTargetDataSet.Tables("pvh_copied_records").Rows
			PVHStreamWriter.WriteLine(myDataRow.Item("record_text"))
		Next myDataRow
		
		myStationCounter = 0
		' Only rows for January of pvhMinYr build the station list. A station with no row in that
		' month gets no slot, and all its other rows are skipped further down. The order of this
		' Select sets the order of stations within each year's lines.
		For Each myDataRow In StateCUTargetDataSet.Tables("structures_pumping").Select("year = " & Dimensions.pvhMinYr.ToString & " and month = 1")
			Dim myWDIDExists As Boolean
			myWDIDExists = False
			' On the first row myStationCounter is 0, so this loop does not run and the
			' still-empty myWDIDCode is never read.
			For y = 0 To myStationCounter - 1
				If (myWDIDCode(y) = myDataRow.Item("wdid")) Then
					myWDIDExists = True
				End If
			Next y
			If Not myWDIDExists Then
				' The array is sized one slot past the new entry. Only indexes below
				' myStationCounter are read, so the spare slot is never used.
				ReDim Preserve myWDIDCode(myStationCounter + 1)
				myWDIDCode(myStationCounter) = myDataRow.Item("wdid").ToString
				myStationCounter = myStationCounter + 1
			End If
		Next myDataRow
		
		' With no stations the first bound is -1, which gives an empty array, and only the header
		' lines are written.
		ReDim myTotal(myStationCounter - 1, Dimensions.pvhMaxYr - Dimensions.pvhMinYr, 11)
		For z = 0 To myStationCounter - 1
			For y = 0 To Dimensions.pvhMaxYr - Dimensions.pvhMinYr
				For x = 0 To 11
					' A value of -999 marks a month with no data, and any station-month without a
					' table row keeps it.
					myTotal(z, y, x) = -999
				Next x
			Next y
		Next z
		
		For Each myDataRow In StateCUTargetDataSet.Tables("structures_pumping").Rows
			
			Dim myYear, myMonth As Short
			Dim myStation As Short
			myStation = -1
			For z = 0 To myStationCounter - 1
				' Columns are read by position: 0 is the id, 1 the year, 2 the month and 3 the
				' value.
				If (myWDIDCode(z) = myDataRow.Item(0).ToString) Then
					myStation = z
				End If
			Next z
			
			' Rows must lie within pvhMinYr..pvhMaxYr and have months 1 to 12. Any other row
			' raises an index error and stops the write; the file is closed.
			myYear = myDataRow.Item(1) - Dimensions.pvhMinYr
			myMonth = myDataRow.Item(2) - 1
			
			If myStation >= 0 Then
				' If two rows hold the same station, year and month, the later row overwrites the
				' earlier one.
				myTotal(myStation, myYear, myMonth) = myDataRow.Item(3)
			End If
		Next myDataRow
		
		Dim myAcre As Single
		Dim iDataLine As String
		For y = 0 To Dimensions.pvhMaxYr - Dimensions.pvhMinYr
			Dim myYear As Short
			myYear = Dimensions.pvhMinYr + y
			
			For z = 0 To myStationCounter - 1
				iDataLine = ""
				'Write the line's metadata
				iDataLine = myYear.ToString("0000") & Space(1) & Left(myWDIDCode(z), 12) & Space(12 - Len(Left(myWDIDCode(z), 12)))
				myAcre = 0
				
				'Loop through 12 month of data
				For a = 0 To 11
					' Each month is right-aligned in 8 characters, so -999 becomes four spaces and
					' "-999".
					iDataLine = iDataLine & Space(8 - Len(myTotal(z, y, a).ToString)) & myTotal(z, y, a).ToString
					' Once any month is -999, the yearly total becomes -999 and stays there. For
					' example, 100, then -999, then 50 ends at -999, not 150.
					If (myTotal(z, y, a) = -999) Then
						myAcre = -999
					Else
						If (myAcre = -999) Then
						Else
							myAcre = myAcre + myTotal(z, y, a)
						End If
					End If
				Next a
				
				'Write the total acre for the year
				iDataLine = iDataLine & Space(10 - Len(myAcre.ToString)) & myAcre.ToString
				' The yearly total follows, right-aligned in 10 characters.
				PVHStreamWriter.WriteLine(iDataLine)
			Next z
		Next y
		Finally
			' Closing in Finally releases the file even when a bad row throws an index error
			' partway through.
			PVHStreamWriter.Close()
		End Try
	End Sub
#End Region
	
#Region "create_tmx_file_from_target_dataset"
	
	'
	' calls in the target dataset which contains TMX data, creates a TMX file
	'
	Public Sub CreateTMXFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)
		CompleteStateCUFileName(myFileName)
		
		Dim myDataRow As System.Data.DataRow
		Dim myStationCounter As Integer
		Dim myTMax(,,,) As Single
		Dim myWDIDCode() As String
		Dim a As Short
		Dim z As Integer
		Dim y As Integer
		Dim myDay As Short
		Dim myMonth As Short
		Dim myStation As Short
		Dim myYear As Short
		Dim myWDIDExists As Boolean
		Dim myDataRows() As System.Data.DataRow
		Dim myDataRow2 As System.Data.DataRow
		Dim x As Integer
		Dim TMXStreamWriter As System.IO.StreamWriter
		TMXStreamWriter = New System.IO.StreamWriter(myFileName)
		Try
		TMXStreamWriter.WriteLine(myCommentRecord)
		
		'Write note strings from table_list
		myDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_tmx'")
		For x = 1 To myDataRows.Length
			TMXStreamWriter.WriteLine("# " & myDataRows(x - 1).Item("note").ToString)
		Next x
		
		'Write copied records to file
		For Each myDataRow In StateCUTargetDataSet.Tables("tmx_copied_records").Rows
			TMXStreamWriter.WriteLine(myDataRow.Item("record_text"))
		Next myDataRow
		
		'Count the number of stations in the table
		myStationCounter = 0
		' Only rows for January 1 of tmxMinYr build the station list. A station missing that day
		' gets no slot, and all its rows are skipped later.
		For Each myDataRow2 In StateCUTargetDataSet.Tables("stations_daily_tmx").Select("year = " & Dimensions.tmxMinYr.ToString & " and month = 1 and day = 1")
			myWDIDExists = False
			
			For y = 0 To myStationCounter - 1
				If (myWDIDCode(y) = myDataRow2.Item("id")) Then
					myWDIDExists = True
				End If
			Next y
			If Not myWDIDExists Then
				ReDim Preserve myWDIDCode(myStationCounter + 1)
				myWDIDCode(myStationCounter) = myDataRow2.Item("id").ToString
				myStationCounter = myStationCounter + 1
			End If
		Next myDataRow2
		
		'Create an array to hold data
		ReDim myTMax(myStationCounter - 1, Dimensions.tmxMaxYr - Dimensions.tmxMinYr, 11, 30)
		' Every month gets 31 day slots, indexes 0 to 30. Days a month does not have keep -999.
		For z = 0 To myStationCounter - 1
			For y = 0 To Dimensions.tmxMaxYr - Dimensions.tmxMinYr
				For a = 0 To 11
					For x = 0 To 30
						myTMax(z, y, a, x) = -999
					Next x
				Next a
			Next y
		Next z
		
		'Extract data from the target-dataset and put it into the array
		For Each myDataRow2 In StateCUTargetDataSet.Tables("stations_daily_tmx").Rows
			myStation = -1
			For z = 0 To myStationCounter - 1
				If (myWDIDCode(z) = myDataRow2.Item(0).ToString) Then
					myStation = z
				End If
			Next z
			
			' Under Option Strict Off, these Short assignments convert the column values
			' implicitly.
			myYear = myDataRow2.Item(1)
			myMonth = myDataRow2.Item(2)
			myDay = myDataRow2.Item(3)
			
			If myStation >= 0 Then
				' Day d of month m goes to index (m - 1, d - 1). A year, month or day outside the
				' array raises an index error, and that ends the file.
				myTMax(myStation, myYear - Dimensions.tmxMinYr, myMonth - 1, myDay - 1) = myDataRow2.Item(4)
			End If
		Next myDataRow2
		
		'Create iDataLines
		Dim myAcre As Single
		Dim myDayCount As Short
		Dim iDataLine As String
		For y = 0 To Dimensions.tmxMaxYr - Dimensions.tmxMinYr
			myYear = Dimensions.tmxMinYr + y
			
			'Loop through the 12 months
			For a = 0 To 11
				' Lines are grouped by year, then by month, with every station listed for each
				' month.
				myMonth = a + 1
				
				For z = 0 To myStationCounter - 1
					' The line begins with the year right-aligned in 4 characters, two spaces, the
					' month right-aligned in 2, a space and the id padded to 12. Year 1950, month
					' 3 and id "ABC" give "1950   3 ABC" followed by 9 spaces.
					iDataLine = ""
					'Write the line's metadata
					iDataLine = Space(4 - Len(myYear.ToString)) & myYear.ToString & Space(2) & Space(2 - Len(myMonth.ToString)) & myMonth.ToString & Space(1) & Left(myWDIDCode(z), 12) & Space(12 - Len(Left(myWDIDCode(z), 12)))
					myAcre = 0
					myDayCount = 0
					
					'Loop through the first 28 days of data
					For x = 0 To 27
						' The "####.0" format rounds to one decimal and drops a leading zero. So
						' 72.35 becomes "72.4", 0.5 becomes ".5" and -999 becomes "-999.0", each
						' right-aligned in 8 characters.
						iDataLine = iDataLine & Space(8 - Len(myTMax(z, y, a, x).ToString("####.0"))) & myTMax(z, y, a, x).ToString("####.0")
						' myDayCount counts only the days added to the sum. The division below
						' therefore averages over summed days, and any -999 day makes the whole
						' month -999.
						If (myTMax(z, y, a, x) = -999) Then
							myAcre = -999
						Else
							If (myAcre = -999) Then
							Else
								myAcre = myAcre + myTMax(z, y, a, x)
								myDayCount = myDayCount + 1
							End If
						End If
					Next x
					
					'Write the rest of the month; days past the month's end are left out of the average
					Select Case myMonth
						' February always writes days 29 to 31 without adding them, so its average
						' covers 28 days even in a leap year.
						Case 2
							For x = 28 To 30
								iDataLine = iDataLine & Space(8 - Len(myTMax(z, y, a, x).ToString("####.0"))) & myTMax(z, y, a, x).ToString("####.0")
							Next x
						' Thirty-day months add days 29 and 30, and write day 31 only for the
						' fixed width.
						Case 4, 6, 9, 11
							For x = 28 To 29
								iDataLine = iDataLine & Space(8 - Len(myTMax(z, y, a, x).ToString("####.0"))) & myTMax(z, y, a, x).ToString("####.0")
								If (myTMax(z, y, a, x) = -999) Then
									myAcre = -999
								Else
									If (myAcre = -999) Then
									Else
										myAcre = myAcre + myTMax(z, y, a, x)
										myDayCount = myDayCount + 1
									End If
								End If
							Next x
							For x = 30 To 30
								iDataLine = iDataLine & Space(8 - Len(myTMax(z, y, a, x).ToString("####.0"))) & myTMax(z, y, a, x).ToString("####.0")
							Next x
						' All other months add all 31 days.
						Case Else
							For x = 28 To 30
								iDataLine = iDataLine & Space(8 - Len(myTMax(z, y, a, x).ToString("####.0"))) & myTMax(z, y, a, x).ToString("####.0")
								If (myTMax(z, y, a, x) = -999) Then
									myAcre = -999
								Else
									If (myAcre = -999) Then
									Else
										myAcre = myAcre + myTMax(z, y, a, x)
										myDayCount = myDayCount + 1
									End If
								End If
							Next x
					End Select
					
					'Calculate the average temp for the month and write it to the line:
					If myAcre = -999 Then
					Else
						' The sum is divided by the days summed, at least 28 here, so the count is
						' never zero. For example, 31 days of 50.0 give 1550 / 31 = 50.0.
						myAcre /= myDayCount
					End If
					' The average, or -999.0 when any counted day is missing, is right-aligned in
					' 10 characters.
					iDataLine = iDataLine & Space(10 - Len(myAcre.ToString("####.0"))) & myAcre.ToString("####.0")
					'Write the iDataLine to the output file
					TMXStreamWriter.WriteLine(iDataLine)
				Next z
			Next a
		Next y
		
		Finally
			' Closing in Finally releases the file when an out-of-range row stops the write.
			TMXStreamWriter.Close()
		End Try
	End Sub
#End Region
	
#Region "create_tmn_file_from_target_dataset"
	
	'
	' calls in the target dataset which contains TMN data, creates a TMN file
	'
	Public Sub CreateTMNFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)
		CompleteStateCUFileName(myFileName)
		
		Dim myDataRow As System.Data.DataRow
		Dim myStationCounter As Integer
		Dim myTMin(,,,) As Single
		Dim myWDIDCode() As String
		Dim a As Short
		Dim z As Integer
		Dim y As Integer
		Dim myDay As Short
		Dim myMonth As Short
		Dim myStation As Short
		Dim myYear As Short
		Dim myWDIDExists As Boolean
		Dim myDataRows() As System.Data.DataRow
		Dim myDataRow2 As System.Data.DataRow
		Dim x As Integer
		Dim TMNStreamWriter As System.IO.StreamWriter
		TMNStreamWriter = New System.IO.StreamWriter(myFileName)
		Try
		TMNStreamWriter.WriteLine(myCommentRecord)
		
		'Write note strings from table_list
		myDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_tmn'")
		For x = 1 To myDataRows.Length
			TMNStreamWriter.WriteLine("# " & myDataRows(x - 1).Item("note").ToString)
		Next x
		
		'Write copied records to file
		For Each myDataRow In StateCUTargetDataSet.Tables("tmn_copied_records").Rows
			TMNStreamWriter.WriteLine(myDataRow.Item("record_text"))
		Next myDataRow
		
		'Count the number of stations in the table
		myStationCounter = 0
		' As with the maximum file, only rows for January 1 of tmnMinYr define stations. Stations
		' absent that day are left out of the output.
		For Each myDataRow2 In StateCUTargetDataSet.Tables("stations_daily_tmn").Select("year = " & Dimensions.tmnMinYr.ToString & " and month = 1 and day = 1")
			myWDIDExists = False
			
			For y = 0 To myStationCounter - 1
				If (myWDIDCode(y) = myDataRow2.Item("id")) Then
					myWDIDExists = True
				End If
			Next y
			If Not myWDIDExists Then
				ReDim Preserve myWDIDCode(myStationCounter + 1)
				myWDIDCode(myStationCounter) = myDataRow2.Item("id").ToString
				myStationCounter = myStationCounter + 1
			End If
		Next myDataRow2
		
		'Create an array to hold data
		ReDim myTMin(myStationCounter - 1, Dimensions.tmnMaxYr - Dimensions.tmnMinYr, 11, 30)
		' Every station, year, month and day slot starts at -999, including days past the end of a
		' month.
		For z = 0 To myStationCounter - 1
			For y = 0 To Dimensions.tmnMaxYr - Dimensions.tmnMinYr
				For a = 0 To 11
					For x = 0 To 30
						myTMin(z, y, a, x) = -999
					Next x
				Next a
			Next y
		Next z
		
		'Extract data from the target-dataset and put it into the array
		For Each myDataRow2 In StateCUTargetDataSet.Tables("stations_daily_tmn").Rows
			myStation = -1
			For z = 0 To myStationCounter - 1
				If (myWDIDCode(z) = myDataRow2.Item(0).ToString) Then
					myStation = z
				End If
			Next z
			
			myYear = myDataRow2.Item(1)
			myMonth = myDataRow2.Item(2)
			myDay = myDataRow2.Item(3)
			
			If myStation >= 0 Then
				' Columns are read by position: 0 id, 1 year, 2 month, 3 day, 4 value. A later
				' duplicate row overwrites an earlier one.
				myTMin(myStation, myYear - Dimensions.tmnMinYr, myMonth - 1, myDay - 1) = myDataRow2.Item(4)
			End If
		Next myDataRow2
		
		'Create iDataLines
		Dim myAcre As Single
		Dim myDayCount As Short
		Dim iDataLine As String
		For y = 0 To Dimensions.tmnMaxYr - Dimensions.tmnMinYr
			myYear = Dimensions.tmnMinYr + y
			
			'Loop through the 12 months
			For a = 0 To 11
				myMonth = a + 1
				
				For z = 0 To myStationCounter - 1
					iDataLine = ""
					'Write the line's metadata
					iDataLine = Space(4 - Len(myYear.ToString)) & myYear.ToString & Space(2) & Space(2 - Len(myMonth.ToString)) & myMonth.ToString & Space(1) & Left(myWDIDCode(z), 12) & Space(12 - Len(Left(myWDIDCode(z), 12)))
					myAcre = 0
					myDayCount = 0
					
					'Loop through the first 28 days of data
					For x = 0 To 27
						' Each day value is right-aligned in 8 characters using "####.0". A single
						' -999 among the summed days makes the month -999.
						iDataLine = iDataLine & Space(8 - Len(myTMin(z, y, a, x).ToString("####.0"))) & myTMin(z, y, a, x).ToString("####.0")
						If (myTMin(z, y, a, x) = -999) Then
							myAcre = -999
						Else
							If (myAcre = -999) Then
							Else
								myAcre = myAcre + myTMin(z, y, a, x)
								myDayCount = myDayCount + 1
							End If
						End If
					Next x
					
					'Write the rest of the month; days past the month's end are left out of the average
					Select Case myMonth
						' February writes days 29 to 31 but leaves them out of the average, so the
						' divisor is 28.
						Case 2
							For x = 28 To 30
								iDataLine = iDataLine & Space(8 - Len(myTMin(z, y, a, x).ToString("####.0"))) & myTMin(z, y, a, x).ToString("####.0")
							Next x
						' April, June, September and November sum 30 days. Day 31 is written for
						' width only.
						Case 4, 6, 9, 11
							For x = 28 To 29
								iDataLine = iDataLine & Space(8 - Len(myTMin(z, y, a, x).ToString("####.0"))) & myTMin(z, y, a, x).ToString("####.0")
								If (myTMin(z, y, a, x) = -999) Then
									myAcre = -999
								Else
									If (myAcre = -999) Then
									Else
										myAcre = myAcre + myTMin(z, y, a, x)
										myDayCount = myDayCount + 1
									End If
								End If
							Next x
							For x = 30 To 30
								iDataLine = iDataLine & Space(8 - Len(myTMin(z, y, a, x).ToString("####.0"))) & myTMin(z, y, a, x).ToString("####.0")
							Next x
						' The remaining months sum all 31 days.
						Case Else
							For x = 28 To 30
								iDataLine = iDataLine & Space(8 - Len(myTMin(z, y, a, x).ToString("####.0"))) & myTMin(z, y, a, x).ToString("####.0")
								If (myTMin(z, y, a, x) = -999) Then
									myAcre = -999
								Else
									If (myAcre = -999) Then
									Else
										myAcre = myAcre + myTMin(z, y, a, x)
										myDayCount = myDayCount + 1
									End If
								End If
							Next x
					End Select
					
					'Calculate the average temp for the month and write it to the line:
					If myAcre = -999 Then
					Else
						' With no missing day, dividing by myDayCount gives the mean. The count is
						' at least 28, so it cannot be zero.
						myAcre /= myDayCount
					End If
					iDataLine = iDataLine & Space(10 - Len(myAcre.ToString("####.0"))) & myAcre.ToString("####.0")
					'Write the iDataLine to the output file
					TMNStreamWriter.WriteLine(iDataLine)
				Next z
			Next a
		Next y
		Finally
			' The writer is closed here whether the loops finish or throw.
			TMNStreamWriter.Close()
		End Try
	End Sub
#End Region
End Module
