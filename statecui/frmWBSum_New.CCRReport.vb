' Writes the form's time-series display arrays to a fixed-width columnar text report and opens it
' in a text editor, and separately decides which variable names may be shown. The report routine
' gets a path from the save dialog and picks a number format from the largest absolute value. It
' then writes a '#'-prefixed header built from DataViewOptionsFlexGrid rows and the year lists,
' followed by one row per month. Annual and monthly summaries come last, built from totals
' gathered during the monthly pass. It expects varTSDataToDisplay, cStrIDToDisplay,
' cStrNameToDisplay and NumDataViewRecords to be filled beforehand, with grid rows 1 to
' NumDataViewRecords matching the first dimension of varTSDataToDisplay.
Option Strict Off
Option Explicit On

Imports DAO

Imports System.IO
Imports Microsoft.Office.Interop.Excel
Imports Excel = Microsoft.Office.Interop.Excel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmWBSum_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps must run in order: choose file, choose format, write header, write monthly rows while
    ''' accumulating sums, then write the two summary blocks from those sums, close the file and
    ''' open it in the editor.
    ''' </summary>
    Public Sub WriteOutputArrayToCCRReportFile()
        'Write array of data to be graphed to text file and open in text editor:

        Dim MaxValue As Single
        Dim nn As Short

        Dim varTempArray(12) As Single

        On Error GoTo ErrorHandler

        '******************************************************************
        'Ask user for the name of the output file:
        CommonDialog2Save.OverwritePrompt = True

        ' Both dialogs get the same filter and title, but only the save dialog is shown; the open
        ' dialog's FileName then holds the output path for the rest of the method, including the
        ' error message.
        CommonDialog2Open.Filter = "All Files (*.*)|*.*|Custom Columnar Report Files (*.ccr)|*.ccr"
        CommonDialog2Save.Filter = "All Files (*.*)|*.*|Custom Columnar Report Files (*.ccr)|*.ccr"

        'Blank-out the file name so it does not come up with the last file selected:
        CommonDialog2Open.FileName = ""

        'Blank-out the file name so it does not come up with the last file selected:
        CommonDialog2Save.FileName = ""

        ' FilterIndex is 1-based, so 2 preselects the *.ccr entry.
        CommonDialog2Open.FilterIndex = 2

        CommonDialog2Save.FilterIndex = 2

        CommonDialog2Open.Title = "Create Custom Columnar Report File"
        CommonDialog2Save.Title = "Create Custom Columnar Report File"

        Dim dialogReturn As DialogResult = CommonDialog2Save.ShowDialog()

        ' Cancelling leaves before any file is deleted or created.
        If (dialogReturn = Windows.Forms.DialogResult.Cancel) Then
            'User has clicked cancel button:
            Exit Sub
        End If

        CommonDialog2Open.FileName = CommonDialog2Save.FileName

        'Delete file if it already exists:
        If My.Computer.FileSystem.FileExists(CommonDialog2Open.FileName) Then
            ' OverwritePrompt has already asked the user to confirm replacing this file before it
            ' is deleted here.
            My.Computer.FileSystem.DeleteFile(CommonDialog2Open.FileName)
        End If
        '******************************************************************

        '******************************************************************
        'Find Max time-step non-missing average value and digits on left and set output format accordingly:
        MaxValue = 0

        Dim ii As Integer
        Dim jj As Integer
        Dim kk As Integer

        ' Every element of the 3-D array is scanned whatever its value, so an entry equal to the
        ' -999 marker counts as 999 toward MaxValue.
        For ii = LBound(varTSDataToDisplay, 1) To UBound(varTSDataToDisplay, 1)
            For jj = LBound(varTSDataToDisplay, 2) To UBound(varTSDataToDisplay, 2)
                For kk = LBound(varTSDataToDisplay, 3) To UBound(varTSDataToDisplay, 3)
                    If Math.Abs(varTSDataToDisplay(ii, jj, kk)) > MaxValue Then
                        MaxValue = Math.Abs(varTSDataToDisplay(ii, jj, kk))
                    End If
                Next kk
            Next jj
        Next ii

        Dim cFormat As String
        Dim cFormat_ts As String

        ' Digit counts 0 to 4 all give two decimals, 5 gives one, 6 gives none, and anything else
        ' switches to scientific notation; only cFormat is used when values are written below.
        Select Case PublicFunctions.digits_on_left(MaxValue)
            Case 0
                cFormat = "###0.00"             '0.00 to 999.99 (6 chars incl dp)
                cFormat_ts = "#####0.00"
            Case 1
                cFormat = "###0.00"             '0.00 to 999.999 (6 chars incl dp)
                cFormat_ts = "#####0.00"
            Case 2
                cFormat = "###0.00"             '0.00 to 999.999 (6 chars incl dp)
                cFormat_ts = "#####0.00"
            Case 3
                cFormat = "###0.00"             '0.00 to 999.99 (6 chars incl dp)
                cFormat_ts = "#####0.00"
            Case 4
                cFormat = "###0.00"             '0.00 to 999.99 (6 chars incl dp)
                cFormat_ts = "#####0.00"
            Case 5
                cFormat = "####0.0"             '0.0 to 99999.9 (7 chars incl dp)
                cFormat_ts = "######0.0"
            Case 6
                cFormat = "#####0."             '0. to 999999. (7 chars incl dp)
                cFormat_ts = "#######0."
            Case Else
                cFormat = "0.0E+00"             '0.0E+00 to 0.0E+99 (8 chars incl dp)
                cFormat_ts = "0.00E+00"
        End Select
        '******************************************************************

        Dim cStatisticArray() As String

        ' Indexed from 1 like the grid rows, so element 0 stays empty; each entry is the statistic
        ' named by the unit string in grid column 5 and is later compared, lowercased, with
        ' "total" and "average".
        ReDim cStatisticArray(NumDataViewRecords)

        For nn = 1 To NumDataViewRecords
            cStatisticArray(nn) = cDetermineAnnualStatisticFromUnitString(DataViewOptionsFlexGrid.get_TextMatrix(nn, 5))
        Next nn

        '******************************************************************
        'Write to output file:

        Dim varMissing As Single

        ' This marker is left out of every sum and is also written wherever a summary has no
        ' samples.
        varMissing = -999

        Dim iFileNum As Short
        ' iFileNum stays 0 until FreeFile assigns it, which lets the error handler tell whether a
        ' file was opened.
        iFileNum = FreeFile()
        FileOpen(iFileNum, CommonDialog2Open.FileName, OpenMode.Output)
        PrintLine(iFileNum, "#HeaderRevision 0")
        PrintLine(iFileNum, "#")
        PrintLine(iFileNum, "# File generated by...")
        PrintLine(iFileNum, "# program:   " & My.Application.Info.Title & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision)
        PrintLine(iFileNum, "# user:      " & UpgradeSupport.ExcelGlobal_definst.Application.UserName)
        PrintLine(iFileNum, "# date/time: " & Now)
        PrintLine(iFileNum, "# host:      ")
        PrintLine(iFileNum, "# directory: " & My.Application.Info.DirectoryPath)
        PrintLine(iFileNum, "# command:   statecui")
        PrintLine(iFileNum, "#-----------------------------------------------------------------------")
        PrintLine(iFileNum, "#")
        PrintLine(iFileNum, "# StateCUI report options used to generate output:")
        PrintLine(iFileNum, "#")

        For nn = 1 To NumDataViewRecords
            ' Commas in PrintLine move each item to the next print zone, so grid columns 2, 4 and
            ' 7 of each record are spaced into zones rather than fixed widths.
            PrintLine(iFileNum, "# " & DataViewOptionsFlexGrid.get_TextMatrix(nn, 2), DataViewOptionsFlexGrid.get_TextMatrix(nn, 4), DataViewOptionsFlexGrid.get_TextMatrix(nn, 7))
        Next

        ' TAB(25) places the '=' in column 25; the period always runs from month 01 of the
        ' selected begin year to month 12 of the selected end year.
        PrintLine(iFileNum, "# Period", TAB(25), "= " & VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex) & "-01 to " & VB6.GetItemString(EndYearList, EndYearList.SelectedIndex) & "-12")

        PrintLine(iFileNum, "#")
        PrintLine(iFileNum, "# End Header")
        PrintLine(iFileNum, "#")

        ' These widths fix every column; the header, delimiter, data and summary rows all pad to
        ' the same widths so the columns line up.
        Dim iMaxWidthOfVariableName As Short = 24 'Maximum width of variable name (also used for time series name)
        Dim cVariableName As String = "Structure Name"

        'Set the width to display the year:
        Dim iMaxWidthOfYearVariableName As Short = 5
        Dim cYearVariableName As String = "Year"

        'Set the width to display the month:
        Dim iMaxWidthOfMonthVariableName As Short = 3
        Dim cMonthVariableName As String = "Mo"

        'Set the width to display TS identifiers:
        Dim iMaxWidthOfTimeSeriesID As Short = 12
        Dim cTimeSeriesID As String = "Output"

        ' The '#' takes the single leading column that each data row fills with a space.
        Print(iFileNum, "#")
        ' A name longer than width-1 is cut to width-4 characters plus "..." (width-1 characters),
        ' keeping at least one leading space; "Structure Name" has 14 characters, under 23, so it
        ' is right-justified with 10 spaces.
        If Len(cVariableName) > (iMaxWidthOfVariableName - 1) Then
            cVariableName = Strings.Left(cVariableName, (iMaxWidthOfVariableName - 4)) & "..."
        End If
        Print(iFileNum, Space(iMaxWidthOfVariableName - Len(cVariableName)) & cVariableName)
        If Len(cYearVariableName) > (iMaxWidthOfYearVariableName - 1) Then
            cYearVariableName = Strings.Left(cYearVariableName, (iMaxWidthOfYearVariableName - 4)) & "..."
        End If
        Print(iFileNum, Space(iMaxWidthOfYearVariableName - Len(cYearVariableName)) & cYearVariableName)
        If Len(cMonthVariableName) > (iMaxWidthOfMonthVariableName - 1) Then
            cMonthVariableName = Strings.Left(cMonthVariableName, (iMaxWidthOfMonthVariableName - 4)) & "..."
        End If
        Print(iFileNum, Space(iMaxWidthOfMonthVariableName - Len(cMonthVariableName)) & cMonthVariableName)

        Dim cTS_ID_Short As String

        For nn = 1 To NumDataViewRecords
            cTS_ID_Short = (DataViewOptionsFlexGrid.get_TextMatrix(nn, 4))
            ' The short parameter string comes from grid column 4; a 15-character result would
            ' become its first 8 characters plus "...", 11 characters, right-justified with one
            ' space in the 12-wide column.
            cTimeSeriesID = PublicFunctions.get_short_parameter_string(cTS_ID_Short)
            If Len(cTimeSeriesID) > (iMaxWidthOfTimeSeriesID - 1) Then
                cTimeSeriesID = Strings.Left(cTimeSeriesID, (iMaxWidthOfTimeSeriesID - 4)) & "..."
            End If
            Print(iFileNum, Space(iMaxWidthOfTimeSeriesID - Len(cTimeSeriesID)) & cTimeSeriesID)
        Next

        'End this line:
        PrintLine(iFileNum, "")

        Print(iFileNum, "#")
        ' Each b...e marker spans exactly its column width, e.g. the 12-wide value columns print
        ' "b", ten dashes and "e".
        Print(iFileNum, "b" & StrDup(iMaxWidthOfVariableName - 2, "-") & "e")
        Print(iFileNum, "b" & StrDup(iMaxWidthOfYearVariableName - 2, "-") & "e")
        Print(iFileNum, "b" & StrDup(iMaxWidthOfMonthVariableName - 2, "-") & "e")
        For nn = 1 To NumDataViewRecords
            Print(iFileNum, "b" & StrDup((iMaxWidthOfTimeSeriesID - 2), "-") & "e")
        Next

        'End this line:
        PrintLine(iFileNum, "")

        Dim iTS_Index As Integer
        Dim iTimeStep As Short

        Dim iBeginYear As Integer
        Dim iEndYear As Integer
        iTS_Index = 1
        ' Integer.Parse throws if the selected item is not a whole number, which sends control to
        ' the error handler.
        iBeginYear = Integer.Parse(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex))
        iEndYear = Integer.Parse(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex))
        Dim varTempAnnualTotals(,) As Single
        Dim varTempSampleCount(,) As Integer
        ' The second dimension holds one slot per year plus an unused slot 0, and the first
        ' dimension uses records 1 to NumDataViewRecords.
        ReDim varTempAnnualTotals(NumDataViewRecords, iEndYear - iBeginYear + 1)
        ReDim varTempSampleCount(NumDataViewRecords, iEndYear - iBeginYear + 1)

        ' Monthly arrays are indexed by month 1 to 12 and gather values across all years of the
        ' period.
        Dim varTempMonthlyTotals(NumDataViewRecords, 12) As Single
        Dim varTempMonthlySampleCount(NumDataViewRecords, 12) As Integer

        'Calculate monthly totals:
        Dim cMaxIndex As Integer   'Index to find max year index from max index of all array selected...
        Dim iYr As Short
        Dim iMo As Integer
        For iYr = iBeginYear To iEndYear
            ' Offset of the year's first month in the second dimension; with begin year 2000, year
            ' 2002 month 3 reads index 24 + 3 = 27, so that dimension must reach (iEndYear -
            ' iBeginYear + 1) * 12.
            cMaxIndex = (iYr - iBeginYear) * 12
            For iMo = 1 To 12
                ' iTimeStep indexes records (the first dimension); it is reset to 1 so the row
                ' label always uses record 1's ID and name, and iTS_Index stays 1 throughout.
                iTimeStep = 1

                Print(iFileNum, " ")

                'Print the indices and variable name between 2 tabs
                Print(iFileNum, Strings.Left(Trim(cStrIDToDisplay(iTimeStep, iTS_Index)) & "(" & Trim(cStrNameToDisplay(iTimeStep, iTS_Index)) & ")", iMaxWidthOfVariableName) & Space(iMaxWidthOfVariableName - Len(Strings.Left(Trim(cStrIDToDisplay(iTimeStep, iTS_Index)) & "(" & Trim(cStrNameToDisplay(iTimeStep, iTS_Index)) & ")", iMaxWidthOfVariableName))) & Space(iMaxWidthOfYearVariableName - Len(CStr(iYr.ToString("####")))) & CStr(iYr.ToString("####")) & Space(iMaxWidthOfMonthVariableName - Len(CStr(iMo.ToString("##")))) & CStr(iMo.ToString("##")))
                For iTimeStep = 1 To NumDataViewRecords
                    ' Each value is formatted with cFormat and right-justified in 12 characters; a
                    ' missing value is printed as formatted, e.g. "-999.00" with "###0.00".
                    Print(iFileNum, Space(iMaxWidthOfTimeSeriesID - Len(CStr(VB6.Format(varTSDataToDisplay(iTimeStep, cMaxIndex + iMo, iTS_Index), cFormat)))) & CStr(VB6.Format(varTSDataToDisplay(iTimeStep, cMaxIndex + iMo, iTS_Index), cFormat)))
                    ' Only values not exactly equal to -999 enter the sums and counts.
                    If varTSDataToDisplay(iTimeStep, cMaxIndex + iMo, iTS_Index) <> varMissing Then
                        ' The year slot runs in reverse: for 2000 to 2002, 2002 goes to slot 1 and
                        ' 2000 to slot 3; the annual summary uses the same expression, so the two
                        ' stay matched.
                        varTempAnnualTotals(iTimeStep, iEndYear - iYr + 1) += varTSDataToDisplay(iTimeStep, cMaxIndex + iMo, iTS_Index)
                        varTempSampleCount(iTimeStep, iEndYear - iYr + 1) += 1
                        varTempMonthlyTotals(iTimeStep, iMo) += varTSDataToDisplay(iTimeStep, cMaxIndex + iMo, iTS_Index)
                        varTempMonthlySampleCount(iTimeStep, iMo) += 1
                    End If
                Next

                'End this line:
                PrintLine(iFileNum, "")

            Next
        Next

        'Print Annual Summary ----------------------------------------------
        'End this line:
        PrintLine(iFileNum, "")
        PrintLine(iFileNum, "Annual Totals")
        PrintLine(iFileNum, "-------------")

        For iYr = iBeginYear To iEndYear
            iTimeStep = 1
            Print(iFileNum, " ") 'Print blanks for primary variable name
            ' The month column is blanked to its 3-character width so the annual values line up
            ' under the monthly ones.
            Print(iFileNum, Strings.Left(Trim(cStrIDToDisplay(iTimeStep, iTS_Index)) & "(" & Trim(cStrNameToDisplay(iTimeStep, iTS_Index)) & ")", iMaxWidthOfVariableName) & Space(iMaxWidthOfVariableName - Len(Strings.Left(Trim(cStrIDToDisplay(iTimeStep, iTS_Index)) & "(" & Trim(cStrNameToDisplay(iTimeStep, iTS_Index)) & ")", iMaxWidthOfVariableName))) & Space(iMaxWidthOfYearVariableName - Len(CStr(iYr.ToString("####")))) & CStr(iYr.ToString("####")) & Space(iMaxWidthOfMonthVariableName))
            For iTimeStep = 1 To NumDataViewRecords
                Dim cDetermineTotalOrAverage As String
                Dim iTempTotalOrAverage As Single

                ' Lowercasing makes "Total" or "AVERAGE" match the comparisons below.
                cDetermineTotalOrAverage = cStatisticArray(iTimeStep).ToLower

                ' "total" gives the sum, "average" the mean and any other statistic the sum; a
                ' year with no non-missing months gives -999. Example: monthly values 2, 4 and 6
                ' give 12 as a total and 4 as an average.
                If cDetermineTotalOrAverage = "total" Then
                    If varTempSampleCount(iTimeStep, iEndYear - iYr + 1) = 0 Then
                        iTempTotalOrAverage = varMissing
                    Else
                        iTempTotalOrAverage = varTempAnnualTotals(iTimeStep, iEndYear - iYr + 1)
                    End If
                ElseIf cDetermineTotalOrAverage = "average" Then
                    If varTempSampleCount(iTimeStep, iEndYear - iYr + 1) = 0 Then
                        iTempTotalOrAverage = varMissing
                    Else
                        iTempTotalOrAverage = varTempAnnualTotals(iTimeStep, iEndYear - iYr + 1) / varTempSampleCount(iTimeStep, iEndYear - iYr + 1)
                    End If
                Else
                    If varTempSampleCount(iTimeStep, iEndYear - iYr + 1) = 0 Then
                        iTempTotalOrAverage = varMissing
                    Else
                        iTempTotalOrAverage = varTempAnnualTotals(iTimeStep, iEndYear - iYr + 1)
                    End If
                End If

                Print(iFileNum, Space(iMaxWidthOfTimeSeriesID - Len(CStr(VB6.Format(iTempTotalOrAverage, cFormat)))) & CStr(VB6.Format(iTempTotalOrAverage, cFormat)))
            Next
            'End this line:

            PrintLine(iFileNum, "")
        Next

        '********************************************************************************************************************
        'Print Monthly Summary ----------------------------------------------
        'End this line:
        PrintLine(iFileNum, "")
        ' This block always averages, whatever statistic each record uses.
        PrintLine(iFileNum, "Monthly Averages")
        PrintLine(iFileNum, "----------------")

        For iMo = 1 To 12
            iTimeStep = 1
            Print(iFileNum, " ") 'Print blanks for primary variable name
            ' The year column is blanked to its 5-character width, since each row covers one month
            ' across all years.
            Print(iFileNum, Strings.Left(Trim(cStrIDToDisplay(iTimeStep, iTS_Index)) & "(" & Trim(cStrNameToDisplay(iTimeStep, iTS_Index)) & ")", iMaxWidthOfVariableName) & Space(iMaxWidthOfVariableName - Len(Strings.Left(Trim(cStrIDToDisplay(iTimeStep, iTS_Index)) & "(" & Trim(cStrNameToDisplay(iTimeStep, iTS_Index)) & ")", iMaxWidthOfVariableName))) & Space(iMaxWidthOfYearVariableName) & Space(iMaxWidthOfMonthVariableName - Len(CStr(iMo.ToString("##")))) & CStr(iMo.ToString("##")))
            For iTimeStep = 1 To NumDataViewRecords
                Dim iTempMonthAve As Single

                If varTempMonthlySampleCount(iTimeStep, iMo) = 0 Then
                    iTempMonthAve = varMissing
                Else
                    ' Example: month 3 over three years with values 1, 2 and -999 gives (1 + 2) /
                    ' 2 = 1.5; a month with no non-missing values prints -999.
                    iTempMonthAve = varTempMonthlyTotals(iTimeStep, iMo) / varTempMonthlySampleCount(iTimeStep, iMo)
                End If

                Print(iFileNum, Space(iMaxWidthOfTimeSeriesID - Len(CStr(VB6.Format(iTempMonthAve, cFormat)))) & CStr(VB6.Format(iTempMonthAve, cFormat)))
            Next
            'End this line:

            PrintLine(iFileNum, "")
        Next


        ' The file is closed before the editor opens it, so all written lines are on disk.
        FileClose(iFileNum)
        '******************************************************************


        'Display the file in windows notepad (or other default text editor):
        misc.DisplayTextFileInEditor((CommonDialog2Open.FileName))

        Exit Sub
ErrorHandler:
        ' Closes the file only if one was opened; the message gives the path but not the error
        ' detail.
        If iFileNum <> 0 Then FileClose(iFileNum)
        MsgBox("Error trying to write to file: " & CommonDialog2Open.FileName)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Trims the name and returns False for exactly the four listed names and True for any other;
    ''' the argument is not changed despite being ByRef.
    ''' </summary>
    Public Function OKToDisplay(ByRef StrVarName As String) As Boolean
        'Rules:
        'Don't display:  Year, Month Index, Month Name and Structure Index

        Select Case Trim(StrVarName)
            Case "Year", "Month Index", "Month Name", "Structure Index"
                OKToDisplay = False
            Case Else
                OKToDisplay = True
        End Select

    End Function

End Class
