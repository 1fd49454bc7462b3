' Exports the form's displayed time series as a StateMod-style monthly text file, with one row per
' year and identifier holding twelve monthly values and an annual statistic.
' WriteOutputArrayToSTMReportFile asks for an output path and scans varTSDataToDisplay for its
' largest absolute value to pick number formats. It then writes a header from the data view
' options grid and the year lists, and loops over years, data view records and identifiers. For
' each row it fills a twelve-element array and hands it to rCalculateAnnualStatistic, which
' reduces it according to a statistic keyword taken from the unit in the grid's first row. The
' file number is closed on both the normal and the error path, and the finished file is opened in
' an editor.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reduces rArray(1..iArraySize) to one value by keyword; element 0 is never read. With
	''' bMissingDataFlag True, entries equal to rMissingDataValue are skipped; with it False, any
	''' such entry forces the result to rMissingDataValue. For example, averaging {2, -999, 4} with
	''' missing value -999 gives (2+4)/2 = 3 when the flag is True and -999 when it is False.
	''' </summary>
	Function rCalculateAnnualStatistic(ByRef cAnnualStatistic As String, ByRef rArray() As Single, ByRef iArraySize As Short, ByRef bMissingDataFlag As Boolean, ByRef rMissingDataValue As Single) As Single
		'numeric variables
		Dim iCounter As Short
		Dim iNumDataPoints As Short
		Dim rAnnualStatistic As Single
		Dim rRunningTotal As Single
		'logical variables
		Dim isOK As Boolean

		' The keyword is lowercased and trimmed before matching, so " Mean " selects the average
		' branch.
		Select Case VB.Trim(VB.LCase(cAnnualStatistic))

			Case "average", "avg", "mean"

				iNumDataPoints = 0
				rRunningTotal = 0
				isOK = True

				' The array's upper bound must be at least iArraySize, since indexes 1 through
				' iArraySize are read.
				For iCounter = 1 To iArraySize
					If bMissingDataFlag Then
						'take into account the missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							'don't count this value
						Else
							iNumDataPoints = iNumDataPoints + 1
							rRunningTotal = rRunningTotal + rArray(iCounter)
						End If
					Else
						'ignore missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							' The loop keeps running after this, but the result is already fixed
							' to the missing value.
							isOK = False
						Else
							iNumDataPoints = iNumDataPoints + 1
							rRunningTotal = rRunningTotal + rArray(iCounter)
						End If
					End If
				Next iCounter

				'calculate the monthly mean
				If isOK = True Then
					If iNumDataPoints > 0 Then
						rAnnualStatistic = rRunningTotal / iNumDataPoints
					Else
						' If every entry was skipped, the missing value is returned instead of
						' dividing by zero.
						rAnnualStatistic = rMissingDataValue
					End If
				Else
					rAnnualStatistic = rMissingDataValue
				End If

			Case "total", "tot", "sum"

				iNumDataPoints = 0
				rRunningTotal = 0
				isOK = True

				For iCounter = 1 To iArraySize
					If bMissingDataFlag Then
						'take into account the missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							'don't count this value
						Else
							iNumDataPoints = iNumDataPoints + 1
							rRunningTotal = rRunningTotal + rArray(iCounter)
						End If
					Else
						'ignore missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							isOK = False
						Else
							iNumDataPoints = iNumDataPoints + 1
							rRunningTotal = rRunningTotal + rArray(iCounter)
						End If
					End If
				Next iCounter

				If isOK = True Then
					If iNumDataPoints > 0 Then
						' The sum contains only the entries that were not equal to the missing
						' value.
						rAnnualStatistic = rRunningTotal
					Else
						rAnnualStatistic = rMissingDataValue
					End If
				Else
					rAnnualStatistic = rMissingDataValue
				End If

			Case "minimum", "min"

				iNumDataPoints = 0
				' The start is a large sentinel that any ordinary value replaces; the point count
				' check below keeps the sentinel from being returned when nothing was counted.
				rRunningTotal = 9999000000000000000000.0#
				isOK = True

				For iCounter = 1 To iArraySize
					If bMissingDataFlag Then
						'take into account the missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							'don't count this value
						Else
							iNumDataPoints = iNumDataPoints + 1
							If rArray(iCounter) < rRunningTotal Then rRunningTotal = rArray(iCounter)
						End If
					Else
						'ignore missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							isOK = False
						Else
							iNumDataPoints = iNumDataPoints + 1
							If rArray(iCounter) < rRunningTotal Then rRunningTotal = rArray(iCounter)
						End If
					End If
				Next iCounter

				If isOK = True Then
					If iNumDataPoints > 0 Then
						rAnnualStatistic = rRunningTotal
					Else
						rAnnualStatistic = rMissingDataValue
					End If
				Else
					rAnnualStatistic = rMissingDataValue
				End If

			Case "maximum", "max"

				' This mirrors the minimum branch with a large negative start, so the first
				' counted value always replaces it.
				rRunningTotal = - 9999000000000000000000.0#
				iNumDataPoints = 0
				isOK = True

				For iCounter = 1 To iArraySize
					If bMissingDataFlag Then
						'take into account the missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							'don't count this value
						Else
							iNumDataPoints = iNumDataPoints + 1
							If rArray(iCounter) > rRunningTotal Then rRunningTotal = rArray(iCounter)
						End If
					Else
						'ignore missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							isOK = False
						Else
							iNumDataPoints = iNumDataPoints + 1
							If rArray(iCounter) > rRunningTotal Then rRunningTotal = rArray(iCounter)
						End If
					End If
				Next iCounter

				If isOK = True Then
					If iNumDataPoints > 0 Then
						rAnnualStatistic = rRunningTotal
					Else
						rAnnualStatistic = rMissingDataValue
					End If
				Else
					rAnnualStatistic = rMissingDataValue
				End If

			Case "count" 'is the number of nonmissing data values

				iNumDataPoints = 0
				isOK = True

				For iCounter = 1 To iArraySize
					If bMissingDataFlag Then
						'take into account the missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							'don't count this value
						Else
							iNumDataPoints = iNumDataPoints + 1
						End If
					Else
						'ignore missing data flag
						If rArray(iCounter) = rMissingDataValue Then
							isOK = False
						Else
							iNumDataPoints = iNumDataPoints + 1
						End If
					End If
				Next iCounter

				If isOK = True Then
					If iNumDataPoints > 0 Then
						' The integer count becomes a Single; twelve months with none missing
						' gives 12.0.
						rAnnualStatistic = iNumDataPoints
					Else
						rAnnualStatistic = rMissingDataValue
					End If
				Else
					rAnnualStatistic = rMissingDataValue
				End If

			Case Else
				' An unrecognised keyword yields the missing value, so the annual column then
				' shows that value for every row.
				rAnnualStatistic = rMissingDataValue

		End Select

		rCalculateAnnualStatistic = rAnnualStatistic

	End Function

    ''' <summary>
    ''' Writes the exported file; it depends on varTSDataToDisplay, cStrIDToDisplay,
    ''' NumStrToDisplay, the options grid and the begin and end year lists already being filled.
    ''' </summary>
    Sub WriteOutputArrayToSTMReportFile()
        'numeric variables
        Dim iYearCount As Integer
        Dim iPeriodCount As Integer
        Dim iVariableCount As Integer
        'string variables
        Dim cStmVariableID As String
        Dim cMonthlyNumFieldFormat As String
        Dim cAnnualNumFieldFormat As String
        Dim WBSumReportOutFileNumber As Short
        Dim rMissingDataValue As Single
        ' Indices 0 to 12 exist, but only 1 to 12 are filled, to match the one-based loop in
        ' rCalculateAnnualStatistic.
        Dim rArray(12) As Single
        Dim nMonthsToEval As Integer
        Dim nValue As Single
        Dim nEvalToDate As Single
        Dim nYear As Short
        Dim iYear_Index As Short
        Dim nYrIndex As Integer
        Dim iIndex As Integer

        ' Any runtime error below goes to the handler, which reports it and closes the file if it
        ' was opened.
        On Error GoTo ErrorHandler

        'Set the common dialog box flags and titles
        CommonDialog2Save.OverwritePrompt = True
        CommonDialog2Open.Filter = "All Files (*.*)|*.*|StateMod Time Series Files (*.stm)|*.stm"
        CommonDialog2Save.Filter = "All Files (*.*)|*.*|StateMod Time Series Files (*.stm)|*.stm"
        CommonDialog2Open.FileName = ""
        CommonDialog2Save.FileName = ""
        CommonDialog2Open.FilterIndex = 2
        CommonDialog2Save.FilterIndex = 2
        CommonDialog2Open.Title = "Create StateMod Time Series Output File"
        CommonDialog2Save.Title = "Create StateMod Time Series Output File"
        ' Cancelling returns before any file is deleted or created.
        If CommonDialog2Save.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' The Open dialog's FileName then serves as the output path for the rest of the routine.
        CommonDialog2Open.FileName = CommonDialog2Save.FileName

        'delete output files if they already exist
        With My.Computer.FileSystem
            ' Any existing file at the chosen path is removed before writing.
            If .FileExists(CommonDialog2Open.FileName) Then
                .DeleteFile(CommonDialog2Open.FileName)
            End If
        End With

        nValue = 0.0
        ' Finds the largest absolute value over all three dimensions so one set of field widths
        ' fits every number in the file.
        For iYearCount = LBound(varTSDataToDisplay, 1) To UBound(varTSDataToDisplay, 1)
            For iPeriodCount = LBound(varTSDataToDisplay, 2) To UBound(varTSDataToDisplay, 2)
                For iVariableCount = LBound(varTSDataToDisplay, 3) To UBound(varTSDataToDisplay, 3)
                    If Math.Abs(varTSDataToDisplay(iYearCount, iPeriodCount, iVariableCount)) > nValue Then
                        nValue = Math.Abs(varTSDataToDisplay(iYearCount, iPeriodCount, iVariableCount))
                    End If
                Next iVariableCount
            Next iPeriodCount
        Next iYearCount

        ' The digit count returned for that maximum selects the formats. Small magnitudes keep two
        ' decimals, such as 1234.57 in an 8-wide monthly field. Five digits drop to one decimal,
        ' six to none, and anything else switches to scientific notation.
        Select Case PublicFunctions.digits_on_left(nValue)
            Case 0
                cMonthlyNumFieldFormat = "###0.00"
                cAnnualNumFieldFormat = "#####0.00"
            Case 1
                cMonthlyNumFieldFormat = "###0.00"
                cAnnualNumFieldFormat = "#####0.00"
            Case 2
                cMonthlyNumFieldFormat = "###0.00"
                cAnnualNumFieldFormat = "#####0.00"
            Case 3
                cMonthlyNumFieldFormat = "###0.00"
                cAnnualNumFieldFormat = "#####0.00"
            Case 4
                cMonthlyNumFieldFormat = "###0.00"
                cAnnualNumFieldFormat = "#####0.00"
            Case 5
                cMonthlyNumFieldFormat = "####0.0"
                cAnnualNumFieldFormat = "######0.0"
            Case 6
                cMonthlyNumFieldFormat = "#####0."
                cAnnualNumFieldFormat = "#######0."
            Case Else
                cMonthlyNumFieldFormat = "0.0E+00"
                cAnnualNumFieldFormat = "0.00E+00"

        End Select

        'get annual stat
        cStmVariableID = cDetermineAnnualStatisticFromUnitString(DataViewOptionsFlexGrid.get_TextMatrix(1, 5))

        'if unit is percent set missing value to 0 for the sum routine
        If (VB.Trim(VB.LCase(DataViewOptionsFlexGrid.get_TextMatrix(1, 5))) = "percent") Then
            rMissingDataValue = 0.0
        Else
            rMissingDataValue = -999.0
        End If

        ' FreeFile supplies a file number not currently in use; the handler relies on it being
        ' above zero once assigned.
        WBSumReportOutFileNumber = FreeFile()
        FileOpen(WBSumReportOutFileNumber, CommonDialog2Open.FileName, OpenMode.Output)

        PrintLine(WBSumReportOutFileNumber, "#HeaderRevision 0")
        PrintLine(WBSumReportOutFileNumber, "#")
        PrintLine(WBSumReportOutFileNumber, "# File generated by...")
        PrintLine(WBSumReportOutFileNumber, "# program:   " & My.Application.Info.Title & " " & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor) & "." & CStr(My.Application.Info.Version.Revision))
        PrintLine(WBSumReportOutFileNumber, "# user:      " & UpgradeSupport.ExcelGlobal_definst.Application.UserName)
        PrintLine(WBSumReportOutFileNumber, "# date/time: " & CStr(Now)) '3.08
        PrintLine(WBSumReportOutFileNumber, "# host:      ") '3.08
        PrintLine(WBSumReportOutFileNumber, "# directory: " & My.Application.Info.DirectoryPath) '3.08
        PrintLine(WBSumReportOutFileNumber, "# command:   statecui") '3.08
        PrintLine(WBSumReportOutFileNumber, "#-----------------------------------------------------------------------")
        PrintLine(WBSumReportOutFileNumber, "#")
        PrintLine(WBSumReportOutFileNumber, "# StateCUI report options used to generate output:") '3.08
        PrintLine(WBSumReportOutFileNumber, "#")

        For iPeriodCount = 1 To Dimensions.NumDataViewRecords
            ' One header line per data view record echoes grid columns 2, 4 and 7, separated into
            ' print zones by the comma arguments.
            PrintLine(WBSumReportOutFileNumber, "# " & DataViewOptionsFlexGrid.get_TextMatrix(iPeriodCount, 2), DataViewOptionsFlexGrid.get_TextMatrix(iPeriodCount, 4), DataViewOptionsFlexGrid.get_TextMatrix(iPeriodCount, 7))
        Next iPeriodCount

        ' The period runs from January of the begin year to December of the end year, with the
        ' text placed at column 25.
        PrintLine(WBSumReportOutFileNumber, "# Period", TAB(25), "= " & VB.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex) & "-01 to " & VB.Compatibility.VB6.GetItemString(EndYearList, EndYearList.SelectedIndex) & "-12")

        PrintLine(WBSumReportOutFileNumber, "#")
        PrintLine(WBSumReportOutFileNumber, "# End Header")
        PrintLine(WBSumReportOutFileNumber, "#")
        ' Print leaves the line open so the statistic name is appended right-aligned in 10
        ' characters on the same header line.
        Print(WBSumReportOutFileNumber, "#> Yr ID            Jan     Feb     Mar     Apr     May     Jun     Jul     Aug     Sep     Oct     Nov     Dec  ")
        PrintLine(WBSumReportOutFileNumber, Space(10 - Len(cStmVariableID)) & cStmVariableID)
        PrintLine(WBSumReportOutFileNumber, "#>-e-b----------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb--------e")
        ' The unit is trimmed, cut to four characters and right-aligned in five, followed by CYR.
        PrintLine(WBSumReportOutFileNumber, "    1/" & VB.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex) & "  -     12/" & VB.Compatibility.VB6.GetItemString(EndYearList, EndYearList.SelectedIndex) & Space(5 - Len(VB.Left(VB.Trim(DataViewOptionsFlexGrid.get_TextMatrix(1, 5)), 4))) & VB.Left(VB.Trim(DataViewOptionsFlexGrid.get_TextMatrix(1, 5)), 4) & "  CYR")

        For nYear = Val(VB.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) To Val(VB.Compatibility.VB6.GetItemString(EndYearList, EndYearList.SelectedIndex))
            ' Month offset from the begin year; for a begin year of 1990 and nYear 1992 it is 24,
            ' so months 25 to 36 are read.
            nMonthsToEval = (nYear - Val(VB.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex))) * 12

            ' Here varTSDataToDisplay is indexed as (data view record, month from the begin year,
            ' identifier).
            For iYear_Index = 1 To Dimensions.NumDataViewRecords
                ' Each identifier is trimmed, cut to 12 characters and padded to 12 after the
                ' four-digit year.
                For nYrIndex = 1 To NumStrToDisplay(iYear_Index)
                    'print first couple of columns
                    Print(WBSumReportOutFileNumber, VB.Compatibility.VB6.Format(nYear, "####") & " " & VB.Left(VB.Trim(cStrIDToDisplay(iYear_Index, nYrIndex)), 12) & Space(12 - Len(VB.Left(VB.Trim(cStrIDToDisplay(iYear_Index, nYrIndex)), 12))))

                    For iIndex = 1 To 12
                        ' Each month is right-aligned in 8 characters with the monthly format, and
                        ' its value is kept in rArray for the annual statistic.
                        Print(WBSumReportOutFileNumber, Space(8 - Len(VB.Compatibility.VB6.Format(varTSDataToDisplay(iYear_Index, (nMonthsToEval + iIndex), nYrIndex), cMonthlyNumFieldFormat))) & VB.Compatibility.VB6.Format(varTSDataToDisplay(iYear_Index, (nMonthsToEval + iIndex), nYrIndex), cMonthlyNumFieldFormat))
                        rArray(iIndex) = CSng(varTSDataToDisplay(iYear_Index, (nMonthsToEval + iIndex), nYrIndex))
                    Next iIndex

                    nEvalToDate = rCalculateAnnualStatistic(cStmVariableID, rArray, 12, False, rMissingDataValue)
                    ' The annual statistic closes the row, right-aligned in 10 characters with the
                    ' annual format.
                    PrintLine(WBSumReportOutFileNumber, Space(10 - Len(VB.Compatibility.VB6.Format(nEvalToDate, cAnnualNumFieldFormat))) & VB.Compatibility.VB6.Format(nEvalToDate, cAnnualNumFieldFormat))
                Next nYrIndex
            Next iYear_Index
        Next nYear

        ' The file is closed before being handed to the editor, so all printed output is on disk
        ' first.
        FileClose(WBSumReportOutFileNumber)
        misc.DisplayTextFileInEditor(CommonDialog2Open.FileName)

        Exit Sub
' Any runtime error in the export ends the routine here with a message.
ErrorHandler:
        MsgBox("The StateMod time series output file could not be written: " & Err.Description, MsgBoxStyle.Exclamation)
        ' A zero number means the error came before FreeFile, so there is nothing to close.
        If WBSumReportOutFileNumber > 0 Then FileClose(WBSumReportOutFileNumber)
        Exit Sub
    End Sub

End Class
