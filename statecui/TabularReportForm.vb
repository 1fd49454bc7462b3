' Shows a tabular time-series report in a grid and lets the user close it, export it to a
' tab-delimited text file, chart it through ExcelCharting, or open a summary through frmWBSum_New.
' Export walks every grid row and writes one line per data row, skipping blank and "date" header
' rows.
Imports Microsoft.VisualBasic.Compatibility

Friend Class TabularReportForm
	
	Private Sub CloseFormButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseFormButton.Click
		Me.Close()
	End Sub
	
	Private Sub ExportButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExportButton.Click
		On Error GoTo ErrorHandler
		
		Dim FileNum As Short
		Dim OutputLine As String
		Dim i As Integer
		Dim j As Short
		Dim s As String

		CommonDialog1Save.OverwritePrompt = True
		CommonDialog1Save.Filter = "All Files (*.*)|*.*|Tab Delimited Text File (*.txt)|*.txt"
		CommonDialog1Save.FilterIndex = 2
		
		Dim result As DialogResult = CommonDialog1Save.ShowDialog()
		
		If result = Windows.Forms.DialogResult.Cancel Then
			Exit Sub
		End If
		
		
		' FileNum stays 0 until FreeFile runs, so the error handler only closes a file once a
		' handle has been taken.
		FileNum = FreeFile
		If Dir(CommonDialog1Save.FileName) <> "" Then
			Kill(CommonDialog1Save.FileName)
		End If
		FileOpen(FileNum, CommonDialog1Save.FileName, OpenMode.Output)
		
		With Me.TabularReportGrid
			
			For i = 0 To .Rows - 1
                ' The first column is lower-cased and trimmed only for this test, so "Date" or "
                ' DATE " header rows are also skipped, while the written line keeps the original
                ' text.
                s = Trim(LCase(.TextMatrix(i, 0)))
                If s = "" Then GoTo NextMonth
                If s = "date" Then GoTo NextMonth
                OutputLine = .TextMatrix(i, 0) & vbTab
                For j = 1 To .Cols - 1
                    ' Each cell is parsed with Val, so non-numeric text becomes 0, and is then
                    ' right-aligned to 9 characters with two decimals. For example, "3.5" becomes
                    ' "3.50", which is 4 characters, so 5 spaces are added before it.
                    OutputLine = OutputLine & Space(9 - Len(VB6.Format(Val(.TextMatrix(i, j)), "######0.00"))) & VB6.Format(Val(.TextMatrix(i, j)), "######0.00") & vbTab
                Next j
                PrintLine(FileNum, OutputLine)
NextMonth: 
            Next i
		End With
		FileClose(FileNum)
		Exit Sub
ErrorHandler: 
		If FileNum <> 0 Then FileClose(FileNum)
		MsgBox("Error exporting file: " & Err.Description, MsgBoxStyle.Exclamation)
	End Sub
	
	Private Sub TabularReportForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
	End Sub
	
	Private Sub GraphButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GraphButton.Click
        Call ExcelCharting.CreateExcelChartFromMonthlyTabularTimeSeriesFlexGrid(Me.TabularReportGrid, "StateCUMonthlyTimeSeriesChart.xlt", "Date", "Time Series Data", "StateCU Time Series Data")
	End Sub
	
	
	Private Sub SummaryButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SummaryButton.Click
		frmWBSum_New.DisplayOutputArrayInSummaryForm()
	End Sub
	
End Class
