' Copies a table of yearly values from a flex grid into a new Excel workbook built from a template
' in the application folder, then points the template's existing charts at the copied cells. The
' grid's header row supplies the labels, column 0 supplies the years, and columns 2 to 7 supply
' the numbers, all written to the template's Data sheet. An Excel instance that is already running
' is reused, otherwise one is started. Excel is made visible only at the end or after a charting
' error.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop
Partial Module ExcelCharting
	
	''' <summary>
	''' The template must hold a Data sheet and charts named IrrigatedAcreageChart and
	''' MaximumPumpingRateChart, with at least four and one existing series respectively, because
	''' series are reassigned by index rather than added.
	''' </summary>
	Public Sub CreateExcelChartFromAnnualIrrigatedAcreageFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef iGWGraphType As Short, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
		
		Dim datDataDates(0, 0) As Date
		Dim iRow As Short
		Dim iCol As Short
		Dim sngDataValues(0, 0) As Single
        ' While Resume Next is active, startup errors are checked by hand through Err. GetObject
        ' raises an error when no Excel instance is running, which sends control to the
        ' CreateObject branch.
        On Error Resume Next
		
		'creates a new object for excel
		Dim oApp As Excel.Application = GetObject(, "Excel.Application")
		Dim oWorkbook As Excel.Workbook
		If Err.Number Then
			Err.Clear()
			oApp = CreateObject("Excel.Application")
			If Err.Number Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = vbCritical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
			Else
				' If Workbooks.Add fails under Resume Next, oWorkbook stays Nothing and Err keeps
				' the error, which the message below reports.
				Err.Clear()
                oWorkbook = oApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
					
                If oWorkbook Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = vbCritical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ' Quit is called only here, on the instance this method just started; in the
                    ' other branch an Excel the user already had running is left open.
                    oApp.Quit()
                    Exit Sub
                End If

			End If
		Else
            oWorkbook = oApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)

            If oWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = vbCritical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If

		End If
		
		' From here on any failure, such as a missing sheet or chart name or a grid cell that
		' cannot be converted, jumps to ChartError.
		On Error GoTo ChartError
		Dim oSheet As Excel.Worksheet = oWorkbook.Worksheets("Data")
        Dim oChart As Excel.Chart = oWorkbook.Charts("IrrigatedAcreageChart")
        Dim oGWChart As Excel.Chart = oWorkbook.Charts("MaximumPumpingRateChart")

		' There is one array row per grid data row, excluding header row 0. With Rows = 11 the
		' upper bound is 9, giving ten rows; sngDataValues gets six columns for grid columns 2 to
		' 7.
		ReDim datDataDates(MSFlexGridtoChart.Rows - 1 - 1, 0)
		ReDim sngDataValues(MSFlexGridtoChart.Rows - 1 - 1, 5)
		
		'---get the simulation timestep dates
		For iRow = 1 To MSFlexGridtoChart.Rows - 1
			' Each year in column 0 becomes January 1 of that year, for example 1995 gives
			' 1/1/1995. Text that CInt cannot convert raises an error.
			datDataDates(iRow - 1, 0) = DateSerial(CInt(MSFlexGridtoChart.TextMatrix(iRow, 0)), 1, 1)
		Next iRow
		
		' Row 1 holds the title and row 2 the column headers, and data starts at row 3. The fixed
		' clears down to row 20000 remove template values lying beyond the new data.
		oSheet.Cells(1,1).Value = strChartTitle
		oSheet.Cells(2,1).Value = MSFlexGridtoChart.TextMatrix(0, 0)
		
		'---Clear the contents of the cells before we put data there
		oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(20000, 1)).ClearContents()
		'---Copy the dates to the excel sheet
		oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1)).Value = VB6.CopyArray(datDataDates)
		
		'---Now get the other data series' from the flexgrid and add to the array
		oSheet.Range(oSheet.Cells(2, 2), oSheet.Cells(20000, 7)).ClearContents()
        For iCol = 2 To 7
            For iRow = 1 To MSFlexGridtoChart.Rows - 1
                ' iCol - 2 maps grid columns 2..7 onto array columns 0..5, so sheet columns B..G
                ' match grid columns 2..7.
                sngDataValues(iRow - 1, iCol - 1 - 1) = CSng(MSFlexGridtoChart.TextMatrix(iRow, iCol))
            Next iRow
        Next
        oSheet.Cells(2, 2).Value = MSFlexGridtoChart.TextMatrix(0, 2)
        oSheet.Cells(2, 3).Value = MSFlexGridtoChart.TextMatrix(0, 3)
        oSheet.Cells(2, 4).Value = MSFlexGridtoChart.TextMatrix(0, 4)
        oSheet.Cells(2, 5).Value = MSFlexGridtoChart.TextMatrix(0, 5)
        oSheet.Cells(2, 6).Value = MSFlexGridtoChart.TextMatrix(0, 6)
        oSheet.Cells(2, 7).Value = MSFlexGridtoChart.TextMatrix(0, 7)
        ' The block is written in one assignment. The end row Rows - 1 + 2 is the sheet row of the
        ' last grid row, so Rows = 11 fills rows 3 to 12.
        oSheet.Range(oSheet.Cells(3, 2), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 7)).Value = VB6.CopyArray(sngDataValues)

        '---Modify the chart
        oChart.Activate()
        ' Each acreage series takes date column A as its X values and one of columns B to E as its
        ' values, named by that column's row-2 header.
        oChart.SeriesCollection(1).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
        oChart.SeriesCollection(1).Values = oSheet.Range(oSheet.Cells(3, 2), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 2))
        oChart.SeriesCollection(1).Name = oSheet.Cells(2, 2)

        oChart.SeriesCollection(2).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
        oChart.SeriesCollection(2).Values = oSheet.Range(oSheet.Cells(3, 3), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 3))
        oChart.SeriesCollection(2).Name = oSheet.Cells(2, 3)

        oChart.SeriesCollection(3).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
        oChart.SeriesCollection(3).Values = oSheet.Range(oSheet.Cells(3, 4), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 4))
        oChart.SeriesCollection(3).Name = oSheet.Cells(2, 4)

        oChart.SeriesCollection(4).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
        oChart.SeriesCollection(4).Values = oSheet.Range(oSheet.Cells(3, 5), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 5))
        oChart.SeriesCollection(4).Name = oSheet.Cells(2, 5)

        oChart.Refresh()

        oGWChart.Activate()
        ' The second chart plots column F against the same dates.
        oGWChart.SeriesCollection(1).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
        oGWChart.SeriesCollection(1).Values = oSheet.Range(oSheet.Cells(3, 6), oSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 6))
        oGWChart.SeriesCollection(1).Name = oSheet.Cells(2, 6)

        oGWChart.Refresh()
		
        ' Reactivating the acreage chart leaves it as the sheet in front when Excel is shown.
        oChart.Activate()
		
        ' On success, Excel is made visible only after all data and charts are filled.
        oApp.Visible = True
        Exit Sub

' This handler is reached for any error after the workbook opened; Excel is still made visible,
' showing the partly filled workbook.
ChartError:
        MyMsgBoxPrompt = "Error filling the Excel data sheet or charts from the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
        MyMsgBoxStyle = vbCritical
        MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        oApp.Visible = True

    End Sub
End Module
