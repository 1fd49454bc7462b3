' Builds a plain-text monthly report for every displayed time series, writes it to a fixed
' temporary file beside the application, then opens that file in an editor. The data comes from
' form-level state: varTSDataToDisplay is indexed by grid row, month offset and series, and the
' grid, series-name arrays and year lists supply the headers. Per grid row,
' cDetermineAnnualStatisticFromUnitString picks the yearly statistic from the units. Each series
' gets a header, one line per year with 12 months plus that statistic, and Min, Max and Mean rows
' over all years.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form

	Public Sub DisplayOutputArrayInSummaryForm()
		'
		' This subroutine displays the given information in the
		'  output summary form.
		'

		Dim i, j, k As Integer
		Dim jstr As Integer
		Dim jfld As Integer
		Dim jyear, jyearmax As Short
		Dim irow2 As Short
		Dim ValueMAX As Single
		Dim NumberDigitsFormat As String
		Dim NumberDigitsFormatForTotalColumn As String
		Dim TheArray(1) As Single
		Dim TextToPrint As String
		Dim cAnnualStatMethod As String
		Dim rAnnualStat As Single
		Dim rAnnualStatDataArray(1, 1) As Single
		Dim rAnnualStatMissingValueToUse As Single
		Dim cStatisticText As String
		Dim iFilenumSumTimeSeriesDisplayFile As Short

		Dim SumTimeSeriesDisplayFileName As String

		'   Return if there are no time series to display
		If NumStrFldFileTuplesToDisplayTotal = 0 Then
			Exit Sub
		End If

		'    Return if trying to display more than 100 time series...
		If NumStrFldFileTuplesToDisplayTotal > 100.0# Then
			Exit Sub
		End If

		' The name is fixed and sits in the application's directory, so each run replaces the
		' previous report.
		SumTimeSeriesDisplayFileName = My.Application.Info.DirectoryPath & "\TMPSUM.TXT"
		With My.Computer.FileSystem
			If .FileExists(SumTimeSeriesDisplayFileName) Then
				.DeleteFile(SumTimeSeriesDisplayFileName)
			End If
		End With

		'       Open file for current time series data display.
		iFilenumSumTimeSeriesDisplayFile = FreeFile()
		FileOpen(iFilenumSumTimeSeriesDisplayFile, SumTimeSeriesDisplayFileName, OpenMode.Output)
		' The Finally block closes the file even when a write fails; the editor call after End Try
		' runs only if no exception escaped.
		Try
		'       Find the maximum value so we know how to format the numbers
		ValueMAX = 0.0#
		' Every element in all three dimensions is scanned, including slots beyond
		' NumStrToDisplay; Abs makes large negative values count as well.
		For i = LBound(varTSDataToDisplay, 1) To UBound(varTSDataToDisplay, 1)
			For j = LBound(varTSDataToDisplay, 2) To UBound(varTSDataToDisplay, 2)
				For k = LBound(varTSDataToDisplay, 3) To UBound(varTSDataToDisplay, 3)
					If System.Math.Abs(varTSDataToDisplay(i, j, k)) > ValueMAX Then
						ValueMAX = System.Math.Abs(varTSDataToDisplay(i, j, k))
					End If
				Next
			Next
		Next
		' The value that digits_on_left gives for ValueMAX picks one shared format: 0 to 3 keep
		' three decimals, each step above that drops one decimal so a column stays nine characters
		' wide, and anything beyond 6 switches to scientific notation.
		Select Case digits_on_left(ValueMAX)
			Case 0
				NumberDigitsFormat = "####0.000"
				NumberDigitsFormatForTotalColumn = "####0.000"
			Case 1
				NumberDigitsFormat = "####0.000"
				NumberDigitsFormatForTotalColumn = "####0.000"
			Case 2
				NumberDigitsFormat = "####0.000"
				NumberDigitsFormatForTotalColumn = "####0.000"
			Case 3
				NumberDigitsFormat = "####0.000"
				NumberDigitsFormatForTotalColumn = "####0.000"
			Case 4
				NumberDigitsFormat = "#####0.00"
				NumberDigitsFormatForTotalColumn = "#####0.00"
			Case 5
				NumberDigitsFormat = "######0.0"
				NumberDigitsFormatForTotalColumn = "######0.0"
			Case 6
				NumberDigitsFormat = "#######0."
				NumberDigitsFormatForTotalColumn = "#######0."
			Case Else
				NumberDigitsFormat = "0.000E+00"
				NumberDigitsFormatForTotalColumn = "0.000E+00"
		End Select
		'       Determine the number of years
		jyearmax = Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1
		' Rows 1 to 12 hold monthly values and row 13 the annual statistic, one column per year;
		' index 0 is unused.
		ReDim rAnnualStatDataArray(13, jyearmax)
		' irow2 is both a grid row and the first index of varTSDataToDisplay, so the two must stay
		' aligned.
		For irow2 = 1 To Dimensions.NumDataViewRecords
			cAnnualStatMethod = cDetermineAnnualStatisticFromUnitString(DataViewOptionsFlexGrid.get_TextMatrix(irow2, 5))
			'         Use no missing value for percent units
			If Trim(LCase(DataViewOptionsFlexGrid.get_TextMatrix(irow2, 5))) = "percent" Then
				rAnnualStatMissingValueToUse = 0.0#
			Else
				rAnnualStatMissingValueToUse = -999.0#
			End If

			For jstr = 1 To NumStrToDisplay(irow2)
				PrintLine(iFilenumSumTimeSeriesDisplayFile)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Time Series Identifier", TAB(25), "= " & Trim(cStrIDToDisplay(irow2, jstr)))
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Description", TAB(25), "= " & Trim(cStrNameToDisplay(irow2, jstr)))
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Data Source", TAB(25), "= " & DataViewOptionsFlexGrid.get_TextMatrix(irow2, 7))
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Data Type", TAB(25), "= " & Trim(cFieldNameToDisplay(irow2, jstr)))
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Data Interval", TAB(25), "= Month")
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Data Units", TAB(25), "= " & DataViewOptionsFlexGrid.get_TextMatrix(irow2, 5))
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Period", TAB(25), "= " & VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex) & "-01 to " & VB6.GetItemString(EndYearList, EndYearList.SelectedIndex) & "-12")
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Orig./Avail. Period", TAB(25), "= " & VB6.GetItemString(BeginYearList, 0) & "-01 to " & VB6.GetItemString(BeginYearList, BeginYearList.Items.Count - 1) & "-12")
				PrintLine(iFilenumSumTimeSeriesDisplayFile)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Comments:")
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "No comments available.")
				PrintLine(iFilenumSumTimeSeriesDisplayFile)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Time Series Creation History:")
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "N/A")
				PrintLine(iFilenumSumTimeSeriesDisplayFile)
				' Print leaves the line open so the statistic label below finishes this header
				' line.
				Print(iFilenumSumTimeSeriesDisplayFile, "Year    Jan       Feb       Mar       Apr       May       Jun       Jul       Aug       Sep       Oct       Nov       Dec    ")
				' The label is right-aligned in a nine-character column, e.g. "Average" gets two
				' leading spaces.
				PrintLine(iFilenumSumTimeSeriesDisplayFile, Space(9 - Len(cAnnualStatMethod)) & cAnnualStatMethod)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
				TextToPrint = ""
				' ReDim without Preserve gives a fresh array indexed 0 to 12; slot 0 is never
				' filled.
				ReDim TheArray(12)
				For jyear = 1 To jyearmax
					' Months run on from the selected begin year, e.g. jyear 2 gives k = 12 and
					' reads month indices 13 to 24.
					k = (jyear - 1) * 12
					' Prints the calendar year, e.g. begin 1990 and jyear 3 give 1992.
					Print(iFilenumSumTimeSeriesDisplayFile, VB6.Format(jyear + CDbl(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) - 1, "####") & " ")
					For jfld = 1 To 12
						'             Filling 1D array for call to rCalculateAnnualStatistic routine for order statistics.
						Print(iFilenumSumTimeSeriesDisplayFile, Space(9 - Len(VB6.Format(varTSDataToDisplay(irow2, k + jfld, jstr), NumberDigitsFormat))) & VB6.Format(varTSDataToDisplay(irow2, k + jfld, jstr), NumberDigitsFormat) & " ")
						TheArray(jfld) = varTSDataToDisplay(irow2, k + jfld, jstr)
						rAnnualStatDataArray(jfld, jyear) = varTSDataToDisplay(irow2, k + jfld, jstr)
					Next
					' The twelve months go in with False as the fourth argument, whereas the
					' summary rows below pass True.
					rAnnualStat = rCalculateAnnualStatistic(cAnnualStatMethod, TheArray, 12, False, rAnnualStatMissingValueToUse)
					' The annual value is stored as row 13 so the summary rows treat it like a
					' thirteenth month.
					rAnnualStatDataArray(13, jyear) = rAnnualStat
					PrintLine(iFilenumSumTimeSeriesDisplayFile, VB6.Format(rAnnualStat, NumberDigitsFormatForTotalColumn).PadLeft(9))
				Next
				'         Print summary statistics
				ReDim TheArray(jyearmax)
				' TextToPrint is still empty here, so this writes a blank line.
				PrintLine(iFilenumSumTimeSeriesDisplayFile, TextToPrint)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
				TextToPrint = "Min  "
				' Each of the 13 columns is reduced across years, and the results are joined into
				' one row using the monthly format.
				For jfld = 1 To 13
					For jyear = 1 To jyearmax
						TheArray(jyear) = rAnnualStatDataArray(jfld, jyear)
					Next
					cStatisticText = VB6.Format(rCalculateAnnualStatistic("minimum", TheArray, jyearmax, True, rAnnualStatMissingValueToUse), NumberDigitsFormat)
					cStatisticText = cStatisticText.PadLeft(9) & " "
					TextToPrint = TextToPrint & cStatisticText
				Next
				PrintLine(iFilenumSumTimeSeriesDisplayFile, TextToPrint)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
				TextToPrint = "Max  "
				For jfld = 1 To 13
					For jyear = 1 To jyearmax
						TheArray(jyear) = rAnnualStatDataArray(jfld, jyear)
					Next
					cStatisticText = VB6.Format(rCalculateAnnualStatistic("maximum", TheArray, jyearmax, True, rAnnualStatMissingValueToUse), NumberDigitsFormat)
					cStatisticText = cStatisticText.PadLeft(9) & " "
					TextToPrint = TextToPrint & cStatisticText
				Next
				PrintLine(iFilenumSumTimeSeriesDisplayFile, TextToPrint)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
				TextToPrint = "Mean "
				For jfld = 1 To 13
					For jyear = 1 To jyearmax
						TheArray(jyear) = rAnnualStatDataArray(jfld, jyear)
					Next
					cStatisticText = VB6.Format(rCalculateAnnualStatistic("mean", TheArray, jyearmax, True, rAnnualStatMissingValueToUse), NumberDigitsFormat)
					cStatisticText = cStatisticText.PadLeft(9) & " "
					TextToPrint = TextToPrint & cStatisticText
				Next
				PrintLine(iFilenumSumTimeSeriesDisplayFile, TextToPrint)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
				PrintLine(iFilenumSumTimeSeriesDisplayFile)
				PrintLine(iFilenumSumTimeSeriesDisplayFile)
				PrintLine(iFilenumSumTimeSeriesDisplayFile, "Notes:")
				PrintLine(iFilenumSumTimeSeriesDisplayFile, TAB(3), "Calendar year.")
				PrintLine(iFilenumSumTimeSeriesDisplayFile, TAB(3), "")
				PrintLine(iFilenumSumTimeSeriesDisplayFile, TAB(3), "")
			Next
		Next
		Finally
			' The file must be closed before the editor opens it so that all printed lines are
			' written out.
			FileClose(iFilenumSumTimeSeriesDisplayFile)
		End Try
		Call DisplayTextFileInEditor(SumTimeSeriesDisplayFileName)

	End Sub

	''' <summary>
	''' Maps a unit string to the label "Total" or "Average"; the main routine prints that label as
	''' a header and also passes it to rCalculateAnnualStatistic as the method. Matching ignores
	''' case and surrounding spaces. Volume and depth units give Total; flow, area, percent and any
	''' unknown text give Average.
	''' </summary>
	Public Function cDetermineAnnualStatisticFromUnitString(ByRef cUnitString As String) As String

		Dim cAnnualStatMethod As String

		Select Case Trim(LCase(cUnitString))
			' For example, " AcFt " becomes "acft" and yields Total.
			Case "af", "acft", "acrefeet", "acre feet", "acre-feet", "acrefoot", "acre foot", "acre-foot", "gallons", "gallon", "cf", "cubic feet"
				cAnnualStatMethod = "Total"
			Case "inch", "inches", "foot", "feet", "meter", "meters", "m", "centimeter", "centimeters", "cm", "millimeter", "millimeters", "mm"
				cAnnualStatMethod = "Total"
			Case "cfs", "second feet", "cubic feet per second", "sf", "gpm"
				cAnnualStatMethod = "Average"
			Case "acres", "acre", "sf", "sq feet", "square feet"
				cAnnualStatMethod = "Average"

			Case "%", "percent", "percentage", "fraction"
				cAnnualStatMethod = "Average"

				'    Leave any other possibilities to have their annual statistic used as the average
			Case Else
				' An empty or unrecognised unit also falls here, so the result is never empty.
				cAnnualStatMethod = "Average"
		End Select
		cDetermineAnnualStatisticFromUnitString = cAnnualStatMethod

	End Function
End Class
