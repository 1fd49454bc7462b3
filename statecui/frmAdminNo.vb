Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmAdminNo
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These counters are form fields shared by every method. A method looping on I, J or K must
    ''' not call another method that uses the same counter.
    ''' </summary>
    Dim I As Short
    Dim i1 As Short
    Dim J As Short
    Dim K As Short
    Dim iloop As Short
    Dim sum As Double
    Dim X As String
    Dim x11 As New VB6.FixedLengthString(11)
    Dim x12 As New VB6.FixedLengthString(12)
    Dim numyrs As Short
    Dim origmo As Short
    Dim origopt As Short
    Dim origday As Short
    Dim imon As Short
    Dim pstr As String
    Dim pstr1 As String
    Dim MonthAvg As Double
    Dim dgv_ready As Boolean = False

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, mnuCopy.Click
        copyToClipboard(dgv1)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, mnuPaste.Click
        pasteFromClipboardCSV(dgv1)
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        dgv1.SelectAll()
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

	Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = admfile
		frmInputFileInfo.Show()

	End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        'Save data in memory to the Administration Numbers file.
        On Error GoTo Save_Error

        If frmDailyProcessing.Option1.Checked = True Then
            ExistingFile = addfile
        Else
            ExistingFile = admfile
        End If
        ' Order matters: SaveADMfile needs file numbers 1 and 2 open when it runs.
        Save(ExistingFile) 'Save other parameter changes to file
        SaveADMfile()
        ' "temporar" is looked up relative to the current working directory.
        If My.Computer.FileSystem.FileExists("temporar") Then
            My.Computer.FileSystem.DeleteFile("temporar")
        End If

        ' After a save, this form and the two processing forms close. On an error they stay open.
        Me.Close()
        frmStrucControl.Close()
        frmDailyProcessing.Close()

        Exit Sub

Save_Error:

        If Err.Number = 32755 Then 'Dialog was canceled. There was no error.
            Exit Sub 'Don't send back a message
        End If

        If Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        'Save data in memory to the Administration Numbers file with a new file name.
        On Error GoTo SaveAs_Error

        If frmDailyProcessing.Option1.Checked = True Then

            'Get new filename from user
PickDailyFilename:
            CommonDialog1Save.Filter = "Daily Administration Numbers File (*.add)|*.add|All Files (*.*)|*.*"
            CommonDialog1Save.FilterIndex = 1
            CommonDialog1Save.FileName = ""
            CommonDialog1Save.InitialDirectory = datapath
            CommonDialog1Save.Title = "Save Daily Administration Numbers File"
            ' Cancel jumps to the error handler with Err.Number 0, so the method ends with no
            ' message and nothing written.
            If CommonDialog1Save.ShowDialog() = Windows.Forms.DialogResult.Cancel Then GoTo SaveAs_Error


            ReserveCheck(CommonDialog1Save.FileName)
            ' A reserved name sends the user back to the file picker. The loop ends only with an
            ' allowed name or Cancel.
            If flgFN = 1 Then
                MsgBox("Reserved Filename - Select a different filename.")
                GoTo PickDailyFilename
            End If

            'SaveAs old file to new file
            ExistingFile = addfile
            NewFileName = CommonDialog1Save.FileName
            SaveAs(ExistingFile, NewFileName)

            ' When flgReplace is 0 the user picks again. The stored file name changes only when it
            ' is non-zero.
            If flgReplace = 0 Then
                GoTo PickDailyFilename
            End If

            'Replace old file name with new file name
            addfile = NewFileName

        Else 'Option4.Checked is equivalent 

PickMonthlyFilename:
            CommonDialog1Save.Filter = "Monthly Administration Numbers File (*.adm)|*.adm|All Files (*.*)|*.*"
            CommonDialog1Save.FilterIndex = 1
            CommonDialog1Save.FileName = ""
            CommonDialog1Save.InitialDirectory = datapath
            CommonDialog1Save.Title = "Save Monthly Administration Numbers File"
            If CommonDialog1Save.ShowDialog() = Windows.Forms.DialogResult.Cancel Then GoTo SaveAs_Error


            ReserveCheck(CommonDialog1Save.FileName)
            If flgFN = 1 Then
                MsgBox("Reserved Filename - Select a different filename.")
                GoTo PickMonthlyFilename
            End If

            'SaveAs old file to new file
            ExistingFile = admfile
            NewFileName = CommonDialog1Save.FileName
            SaveAs(ExistingFile, NewFileName)

            If flgReplace = 0 Then
                GoTo PickMonthlyFilename
            End If

            'Replace old file name with new file name
            admfile = NewFileName
        End If

        SaveADMfile()

        If My.Computer.FileSystem.FileExists("temporar") Then
            My.Computer.FileSystem.DeleteFile("temporar")
        End If

        Me.Close()
        frmStrucControl.Close()
        frmDailyProcessing.Close()

        Exit Sub

SaveAs_Error:

        If Err.Number = 32755 Then 'Dialog was canceled. There was no error.
            Exit Sub 'Don't send back a message
        End If

        If Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
	''' <summary>
	''' Expects file number 2 open for reading the existing scenario file and file number 1 open for
	''' writing the new one. Both are closed at the end, so a second call fails unless they are
	''' reopened first.
	''' </summary>
	Public Sub SaveADMfile()
        Dim MonthHeader As String

        'Write out each value of the grid to the fixed-width scenario file (.add or .adm).
        'Empty entries are saved as zeroes.

        '**   Time Series (Daily Data)
        'Copy the comment lines of the input file to the output file.
        Do
            ' Copies the leading "#" comment lines unchanged. The first non-"#" line is read and
            ' dropped, and a header line is written in its place below.
            X = LineInput(2) 'read stars.
            If Mid(X, 1, 1) <> "#" Then Exit Do
            PrintLine(1, X)
        Loop

        If frmDailyProcessing.Option1.Checked = True Then


            'Time Series (daily data)
            For I = 1 To numyrs 'go through array of numyrs - also ending year
                For J = 1 To 12 'go through array of 12 months.
                    For K = 1 To 31 '31 days
                        pstr = dgv1(K + 1, (I - 1) * 12 + J - 1).Value
                        Call PADadmin(pstr, pstr1, 14)
                        dailydata(I, J, K) = pstr1
                    Next K 'next day.
                Next J 'next month.
            Next I 'next year of array.


            'The Val() function returns a value of 0 if a value is not numeric or empty.
            admmb = Val(dgv1(1, 0).Value)

            admyb = Val(dgv1(0, 0).Value)

            ' The last row of a daily grid is numyrs*12-1; with 3 years that is row 35.
            admme = Val(dgv1(1, numyrs * 12 - 1).Value)

            admye = Val(dgv1(0, 12 * numyrs - 1).Value)


            ' admYrFlg is set here only when the first grid month is 1; otherwise it keeps its
            ' earlier value. The loop below takes imon from each row's month column.
            If admmb = 1 Then
                admYrFlg = 0 'we're doing calendar year
                PrintLine(1, "    " & Format$(admmb, "##") & "/" & Format$(admyb, "####") & "  -     " & Format$(admme, "##") & "/" & Format$(admye, "####") & " " & "ACFT  CYR")
            Else
                PrintLine(1, X) 'keep the period header read from the input file
            End If


            For I = 1 To numyrs
                For J = 1 To 12
                    imon = CShort(Val(dgv1(1, (I - 1) * 12 + J - 1).Value))
                    ' The year takes four characters and the month is right-aligned in four more,
                    ' as in "2005   4" or "2005  11". This gives an 8-character prefix before the
                    ' day fields.
                    Print(1, VB6.Format(intInpBegYr + I - 1, "####"))
                    If imon > 9 Then Print(1, VB6.Format(imon, "  ##"))
                    If imon < 10 Then Print(1, VB6.Format(imon, "   #"))
                    ' Every month line always holds 31 fields of 14 characters. Short months write
                    ' "        0     " fillers for missing days. February always writes fillers
                    ' for days 29 to 31, so a day-29 value in the grid is not saved.
                    For K = 1 To 31
                        Select Case imon
                            Case 4, 6, 9, 11
                                If K = 31 Then
                                    'add this data to produce the desired format.
                                    PrintLine(1, "        0     ")
                                End If
                                If K < 31 Then
                                    Print(1, Microsoft.VisualBasic.Right(dailydata(I, J, K), 14))
                                End If
                            Case 2
                                If K = 29 Or K = 30 Then
                                    'add this data to produce the desired format.
                                    Print(1, "        0     ")
                                End If
                                If K = 31 Then
                                    'add this data to produce the desired format.
                                    PrintLine(1, "        0     ")
                                End If
                                If K < 29 Then
                                    Print(1, Microsoft.VisualBasic.Right(dailydata(I, J, K), 14))
                                End If
                            Case Else
                                If K < 31 Then
                                    Print(1, Microsoft.VisualBasic.Right(dailydata(I, J, K), 14))
                                End If
                                If K = 31 Then
                                    PrintLine(1, Microsoft.VisualBasic.Right(dailydata(I, J, K), 14))
                                End If
                        End Select
                    Next K
                Next J

            Next I
            scenfl = addfile 'save ADD file
        Else 'this section for Option2.Checked and Option4.Checked is equivalent 

            'Time Series (monthly data)

            For I = 1 To numyrs 'go through array of numyrs - also ending year
                For J = 1 To 12 'go through array of 12 months.
                    pstr = dgv1(J, I - 1).Value
                    Call PADadmin(pstr, pstr1, 14)
                    MonthlyData(I, J) = pstr1
                Next J 'next month.
            Next I 'next year of array.

            ' Load always names column 1 "Jan", so for a grid built here the calendar-year header
            ' is always written.
            MonthHeader = dgv1.Columns(1).HeaderText


            'The Val() function returns a value of 0 if a value is not numeric or empty.
            admyb = Val(dgv1(0, 0).Value)

            admye = Val(dgv1(0, numyrs - 1).Value)

            If Trim$(MonthHeader) = "Jan" Then
                admYrFlg = 0 'we're doing calendar year
                PrintLine(1, "    1/" & Format$(admyb, "####") & "  -     12/" & Format$(admye, "####") & " " & "ACFT  CYR")
            End If

            For I = 1 To numyrs 'by years
                ' The "####    " format gives the year plus four blanks, an 8-character prefix
                ' before twelve 14-character month fields.
                Print(1, VB6.Format(intInpBegYr + I - 1, "####    "))
                For J = 1 To 12 'by month
                    If J < 12 Then Print(1, Microsoft.VisualBasic.Right(MonthlyData(I, J), 14))
                    If J = 12 Then
                        PrintLine(1, Microsoft.VisualBasic.Right(MonthlyData(I, J), 14))
                    End If
                Next J
            Next I
            scenfl = admfile  'save adm file.
        End If

        ' Both files are closed before frmScenSave is shown, so nothing is left open on file
        ' numbers 1 or 2.
        FileClose(1)
        FileClose(2)

        frmScenSave.ShowDialog()

	End Sub
	Private Sub frmAdminNo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim TempYear As Short
        Dim CellValue As Double
        Dim rowIndx As Integer
        Dim CellValue2 As Double

        ' Keeps CellValidating from checking cells while the grid is rebuilt. It is set to True
        ' only after all rows are filled.
        dgv_ready = False


        ' The count includes both the begin and end year, so 1990 to 1999 gives 10. Daily mode
        ' builds numyrs*12 rows and monthly mode builds numyrs rows.
        numyrs = intInpEndYr - intInpBegYr + 1

        dgv1.Rows.Clear()
        dgv1.Columns.Clear()

        If frmDailyProcessing.Option1.Checked = True Then
            Label1.Text = "Daily Administration Data:"
            'if we have a .add file, read .add file into datagridview and fill it up.
            ReserveCheck(addfile)
            If flgFN = 1 Then
                mnuSave.Enabled = False
            End If

            With dgv1
                .Enabled = True

                'column 1 Year, column 2 Month, columns 3-33 display days
                With .Columns
                    .Add("year", "Year")
                    .Add("month", "Month")
                    For I = 1 To 31
                        .Add("day" & I, "Day " & I)
                    Next I
                End With

                With .Columns("year")
                    .ValueType = GetType(System.Int16)
                    .ReadOnly = True
                    .Width = 45
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                With .Columns("month")
                    .ValueType = GetType(System.Int16)
                    .ReadOnly = True
                    .Width = 45
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                ' Columns 2 to 32 are the 31 editable day columns. The "####0.00000" display
                ' matches the five decimals written to the file.
                For I = 2 To (.Columns.Count - 1)
                    With .Columns.Item(I)
                        .ValueType = GetType(System.Double)
                        .ReadOnly = False
                        .Width = 100
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .DefaultCellStyle.Format = "####0.00000"
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                Next I

                rowIndx = 0

                For I = 1 To numyrs
                    ' Daily years are counted from addyb, while the save writes years counted from
                    ' intInpBegYr.
                    TempYear = addyb + (I - 1)
                    For J = 1 To 12 'get 12 months of data into datagridview
                        rowIndx = rowIndx + 1
                        ' With a non-zero addYrFlg, rows start in month 10. J 1 to 3 give months
                        ' 10 to 12, and J 4 to 12 give months 1 to 9.
                        If addYrFlg = 0 Then
                            imon = J
                        Else
                            If J < 4 Then
                                imon = J + 9 'Jan starts spring.
                            End If
                            If J >= 4 Then
                                imon = J - 3
                            End If
                        End If

                        dgv1.Rows.Add()

                        dgv1(0, rowIndx - 1).Value = TempYear
                        dgv1(1, rowIndx - 1).Value = imon

                        For K = 2 To 32 'Get 31 days of data into datagridview.
                            'Negative or unreadable administration numbers are set to a default value of 99999.

                            CellValue = 0

                            ' The range 0 to 99999 is inclusive at both ends, the same bounds
                            ' CellValidating enforces on edits.
                            If Double.TryParse(dailydata(I, J, K - 1), CellValue) Then
                                Select Case CellValue
                                    Case 0 To 99999
                                        dgv1(K, rowIndx - 1).Value = CellValue
                                    Case Else
                                        dgv1(K, rowIndx - 1).Value = 99999.0
                                End Select
                            Else
                                dgv1(K, rowIndx - 1).Value = 99999.0
                            End If
                        Next K
                    Next J
                Next I

            End With

        ' Options 2 and 4 are enabled exactly when the monthly administration file is named (see
        ' frmDailyProcessing_Load); their Enabled reads False here while that dialog waits on this one.
        ElseIf admfile <> "" Then

            Label1.Text = "Monthly Administration Data:"

            ReserveCheck(admfile)
            If flgFN = 1 Then
                mnuSave.Enabled = False
            End If

            With dgv1
                .Enabled = True

                With .Columns
                    .Add("year", "Year")
                    .Add("jan", "Jan")
                    .Add("feb", "Feb")
                    .Add("mar", "Mar")
                    .Add("apr", "Apr")
                    .Add("may", "May")
                    .Add("jun", "Jun")
                    .Add("jul", "Jul")
                    .Add("aug", "Aug")
                    .Add("sep", "Sep")
                    .Add("oct", "Oct")
                    .Add("nov", "Nov")
                    .Add("dec", "Dec")
                End With

                With .Columns("year")
                    .ValueType = GetType(System.Int16)
                    .ReadOnly = True
                    .Width = 45
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                'Typically, you need to bypass the "year" column, so start with column 2 (.Columns.Item(2)),
                'but in this case, there are no columns between "year" and "jan", 
                'so start with the "jan" column (.Columns.Item(1)).

                For I = 1 To (.Columns.Count - 1)
                    With .Columns.Item(I)
                        .ValueType = GetType(System.Double)
                        .ReadOnly = False
                        .Width = 100
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .DefaultCellStyle.Format = "####0.00000"
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                Next I
            End With

            rowIndx = 0

            For I = 1 To numyrs
                rowIndx = rowIndx + 1
                dgv1.Rows.Add()
                TempYear = intInpBegYr + (I - 1)
                dgv1(0, rowIndx - 1).Value = TempYear
                sum = 0
                For J = 1 To 12
                    'Negative or unreadable administration numbers are set to a default value of 99999.

                    CellValue2 = 0

                    If Double.TryParse(MonthlyData(I, J), CellValue2) Then
                        Select Case CellValue2
                            Case 0 To 99999
                                dgv1(J, rowIndx - 1).Value = CellValue2
                            Case Else
                                dgv1(J, rowIndx - 1).Value = 99999.0
                        End Select
                    Else
                        dgv1(J, rowIndx - 1).Value = 99999.0
                    End If


                Next J

            Next I
        End If

        dgv_ready = True

    End Sub
	''' <summary>
	''' Turns a cell value into a right-aligned field ilr wide with at least five decimals. For
	''' example, "12.5" becomes "12.50000", then gets six leading blanks to reach 14. Text with more
	''' than five decimals is kept as is. Text longer than ilr gets no padding, and Right(..., 14)
	''' in the writer then keeps only its last 14 characters.
	''' </summary>
	Public Sub PADadmin(ByRef pstr As String, ByRef pstr1 As String, ByRef ilr As Short)

        pstr1 = Trim$(Mid(pstr, 1, Len(pstr)))

        'Modify the string to the format #####.XXXXX.
        Do
            Select Case InStr(1, pstr1, ".")
                Case 0
                    pstr1 = pstr1 & ".00000"
                    Exit Do
                Case Else
                    If Len(pstr1) >= InStr(1, pstr1, ".") + 5 Then Exit Do
                    pstr1 = pstr1 & "0"
            End Select
        Loop

        'Pad the string on the left with blanks to the field width.
        If Len(pstr1) = ilr Then Exit Sub
        For ipad As Short = 1 To ilr - Len(pstr1)
            pstr1 = " " & pstr1
        Next ipad
    End Sub

    Private Sub dgv1_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv1.CellValidating

        '0 represents the index for the first (year) column.  It is not validated.

        If dgv_ready = True Then
            ' In the daily grid, column 1 is the read-only month. It still goes through
            ' CheckAdminNo, and its values 1 to 12 are within range.
            Select Case e.ColumnIndex
                Case 0
                    'Do nothing - bypass data validation for the first column.
                Case Else
                    CheckAdminNo(e)
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Empty, non-numeric and out-of-range text is rejected. This check parses as Single, while
    ''' loading and saving use Double.
    ''' </summary>
    Private Shared Sub CheckAdminNo(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim CellValue01 As Single
        CellValue01 = 0

        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then

            NotifyUserAndForceRedo("Please enter an administration number (0 to 99999)", newValue)

        Else
            If Single.TryParse(newValue.FormattedValue.ToString(), CellValue01) Then

                Select Case CellValue01
                    Case 0 To 99999 'Valid.
                    Case Else
                        NotifyUserAndForceRedo("An administration number must be a number between 0 and 99999", newValue)
                End Select
            Else
                NotifyUserAndForceRedo("An administration number must be a number between 0 and 99999", newValue)
            End If
        End If

    End Sub
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancel keeps the focus in the cell until a value in range is entered.
        newValue.Cancel = True
    End Sub

End Class
