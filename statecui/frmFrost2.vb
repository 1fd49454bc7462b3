' Lets the user view and edit the historical 28 and 32 deg F frost dates for the station selected
' in frmClimInfo_Alternative's list. On load it reads that station's rows from the shared
' stations_frostdate table and builds one grid row per year, with four nullable dates. On save it
' replaces those rows with month/day pairs and writes the frost date file through the module's
' copy and create routines. Save As also rewrites the RCU file after changing fdfile. The
' dgv_ready flag keeps validation off during setup, and dirty_flag, set by date edits, decides
' whether closing the form asks to save.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data
Imports System.IO
Friend Class frmFrost2

    '************************************************************************************************************

    'Description:  This form is used to view and/or edit last and first 28 and 32 degree frost date data

    '************************************************************************************************************

    '---------------------
    '   Global variables
    '---------------------
    'Variables to store information from the stations file and stations_directory database table
    Dim CurrentStructureIndex As Integer

    'Data table for DataGridView binding
    Dim dt As DataTable
    ''' <summary>
    ''' False throughout Load, so CellValidating skips its checks while the grid is being bound and
    ''' styled; it is set True only at the end of Load.
    ''' </summary>
    Dim dgv_ready As Boolean  'Flag indicating the table is ready
    ''' <summary>
    ''' Set only by CellChanged, cleared in Load, Save and Save As, and read only by FormClosing to
    ''' decide whether to prompt.
    ''' </summary>
    Dim dirty_flag As Boolean  ' flag that the dgv has been modified 


#Region "Cut/Copy/Paste Support"
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        copyToClipboard(dgv_monthly_values)
    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        pasteFromClipboardCSV(dgv_monthly_values)
    End Sub
    Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_monthly_values.SelectAll()
    End Sub

    ''' <summary>
    ''' Builds dt with one row for each year from fdminyr to fdmaxyr and fills the dates from the
    ''' selected station's stations_frostdate rows. It then binds dt to the grid and styles the
    ''' columns, while the loading window is shown. Both flags stay cleared until setup is done.
    ''' </summary>
    Private Sub frmFrost2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim cdata As DataTable
        Dim newrow As DataRow
        Dim datarows() As DataRow
        Dim name As String
        Dim iyr As Short
        Dim istruc As Short
        Dim TestFlag As Integer
        Dim DayNum As Integer

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        LoadingData.Show()
        LoadingData.Cursor = System.Windows.Forms.Cursors.WaitCursor
        LoadingData.Refresh()

        dgv_ready = False
        dirty_flag = False

        ' Reads the first selected item of frmClimInfo_Alternative.ListView1, which needs at least
        ' one selected item; with none, Item(0) throws. save() and the row lookup below rely on
        ' the same selection.
        Label1.Text = "Historical frost dates for station: " & frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).Text)
        Label2.Text = "Values are historical 28 deg F and 32 deg F frost dates for spring (last) and fall (first).  Blank fields represent missing data."

        LoadFDFileIntoSourceDataset(fdfile)

        cdata = StateCUSourceDataSet.Tables("stations_frostdate")    'Frost date table

        'Set up data table to store data coming from frost.out
        dt = New DataTable
        With dt
            With .Columns
                .Add("year", GetType(Short))
                .Add("last_spring_28", GetType(DateTime))
                .Add("last_spring_32", GetType(DateTime))
                .Add("first_fall_32", GetType(DateTime))
                .Add("first_fall_28", GetType(DateTime))
            End With
            ' Year is unique, so adding the same year twice to dt would throw; the loop below adds
            ' each year once.
            .Columns("year").Unique = True
            ' DBNull in a date column stands for a date stored as -999 in the source table.
            .Columns("last_spring_28").AllowDBNull = True
            .Columns("last_spring_32").AllowDBNull = True
            .Columns("first_fall_32").AllowDBNull = True
            .Columns("first_fall_28").AllowDBNull = True

            'Add years found in frost.out to dgv_monthly_values datagridview
            For iyr = fdminyr To fdmaxyr
                ' A row is added for every year in the range, even one with no source record; such
                ' a year shows four blank dates.
                newrow = .NewRow
                newrow("year") = iyr
                name = ""
                ' Single quotes in the station id are doubled so the Select filter stays well
                ' formed, e.g. AB'C becomes 'AB''C'.
                name = "id = '" & Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text), "'", "''") & "' and "
                name = name & "year = " & Trim(Format(iyr))
                datarows = cdata.Select(name)
                ' With several matching rows for one id and year, each overwrites the previous, so
                ' the last row's dates are kept. With no match, all four dates stay DBNull.
                For istruc = 0 To datarows.Length - 1
                    TestFlag = datarows(istruc)("l28m")
                    DayNum = datarows(istruc)("l28d")
                    ' -999 in either the month or the day field marks the date missing. Otherwise
                    ' DateSerial builds it in the row's year, e.g. month 4, day 15 in 1950 gives
                    ' April 15, 1950. DateSerial rolls out-of-range parts over, so month 13 would
                    ' land in January of the next year.
                    If TestFlag = -999 Or DayNum = -999 Then
                        newrow("last_spring_28") = DBNull.Value
                    Else
                        newrow("last_spring_28") = DateSerial(iyr, TestFlag, DayNum)
                    End If
                    TestFlag = datarows(istruc)("l32m")
                    DayNum = datarows(istruc)("l32d")
                    If TestFlag = -999 Or DayNum = -999 Then
                        newrow("last_spring_32") = DBNull.Value
                    Else
                        newrow("last_spring_32") = DateSerial(iyr, TestFlag, DayNum)
                    End If
                    TestFlag = datarows(istruc)("f32m")
                    DayNum = datarows(istruc)("f32d")
                    If TestFlag = -999 Or DayNum = -999 Then
                        newrow("first_fall_32") = DBNull.Value
                    Else
                        newrow("first_fall_32") = DateSerial(iyr, TestFlag, DayNum)
                    End If
                    TestFlag = datarows(istruc)("f28m")
                    DayNum = datarows(istruc)("f28d")
                    If TestFlag = -999 Or DayNum = -999 Then
                        newrow("first_fall_28") = DBNull.Value
                    Else
                        newrow("first_fall_28") = DateSerial(iyr, TestFlag, DayNum)
                    End If
                Next istruc
                .Rows.Add(newrow)
            Next iyr
        End With

        'Link the DataTable to the DataGridView
        With dgv_monthly_values
            .DataSource = dt

            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)

            ' Columns can't be reordered and every column is NotSortable, so grid rows stay in the
            ' year order in which dt was filled.
            .AllowUserToOrderColumns = False

            ' Set timeseries properties of standard "year" column This vastly simplifies appearence and sorting
            With .Columns.Item("year")
                .Visible = True
                ' Year cannot be edited; save() parses it back from column 0 as the record's year.
                .ReadOnly = True
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            ' Set frost date properties of standard columns 
            With .Columns.Item("last_spring_28")
                .Visible = True
                .ReadOnly = False
                .HeaderText = "Last spring 28 deg F day"
                .DisplayIndex = 1
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Standard format "m" is the month/day pattern, so a cell shows e.g. "April 15"
                ' without its year, which lives in the Year column.
                .DefaultCellStyle.Format = "m"
            End With

            ' Set frost date properties of standard columns 
            With .Columns.Item("last_spring_32")
                .Visible = True
                .ReadOnly = False
                .HeaderText = "Last spring 32 deg F day"
                .DisplayIndex = 2
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "m"
            End With

            ' Set frost date properties of standard columns 
            With .Columns.Item("first_fall_32")
                .Visible = True
                .ReadOnly = False
                .HeaderText = "First fall 32 deg F day"
                .DisplayIndex = 3
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "m"
            End With

            ' Set frost date properties of standard columns 
            With .Columns.Item("first_fall_28")
                .Visible = True
                .ReadOnly = False
                .HeaderText = "First fall 28 deg F day"
                .DisplayIndex = 4
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "m"
            End With
        End With

        LoadingData.Cursor = System.Windows.Forms.Cursors.Default
        LoadingData.Close()

        ' Validation turns on only now, so binding and styling don't trigger it. dirty_flag is
        ' cleared again in case setup raised CellValueChanged.
        dgv_ready = True
        dirty_flag = False

        BringToFront()
        Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Charting runs only if any cell being edited commits.
    ''' </summary>
    Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'Export selected rows to Excel for charting

        If dgv_monthly_values.EndEdit() Then
            Call CreateExcelChartFromMonthlyDataGridView(dgv_monthly_values, Not tmpcalyr, "MonthlyClimChart.xlt", "Date", "Monthly Total Precipitation (inches)", Label1.Text)
        End If

    End Sub

    Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' The current frost date file path is passed to the info dialog through the shared
        ' InpFile1 variable.
        InpFile1 = fdfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' EndEdit commits the cell being edited first. If that commit is cancelled by
        ' CheckFrostDate, nothing is saved and the dirty flag stays set.
        If dgv_monthly_values.EndEdit() Then
            Call save()
            dirty_flag = False
        End If
    End Sub
    ''' <summary>
    ''' Like Save, goes ahead only when the pending cell edit commits.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If dgv_monthly_values.EndEdit() Then
            Call save_as()
        End If
    End Sub

    ''' <summary>
    ''' Writes the frost dates to a file the user picks, then rewrites the RCU file. The RCU steps
    ''' run in this order: load into the source dataset, check, copy records and file into the
    ''' target dataset, then write rcufile with a header line noting the new frost date file name.
    ''' </summary>
    Private Sub save_as()
        Dim uptime As String
        Dim errtime As String
        Dim tmpsum As String


        'Call new file dialog
        SaveFileDialog1.Filter = "Historical frost dates (*.fd)|*.fd|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        ' The dialog opens on the current frost date file's name and folder.
        SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(fdfile).Name
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(fdfile).DirectoryName

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then

            '  Set file name
            fdfile = SaveFileDialog1.FileName
            Call save()
            dirty_flag = False
            Call LoadRCUDataIntoSourceDataSet()
            Call CheckRCUDataInSourceDataSet()
            Call CopyRCUCopiedRecordsFromSourceToTargetDataset()
            Call CopyRCUFileFromSourceToTargetDataset()
            ' The time and the user name go into the header comment line written at the top of the
            ' file.
            uptime = Date.Now
            errtime = My.User.Name
            tmpsum = "# Modified (updated FD file name) by the StateCU GUI on: " & uptime & " by user: " & errtime
            'Save the file
            Call CreateRCUFileFromTargetDataset(rcufile, tmpsum)

        End If
    End Sub
    ''' <summary>
    ''' Replaces all of the selected station's rows in stations_frostdate with one row per grid
    ''' year. It then copies the source data to the target dataset and writes fdfile with a header
    ''' line giving the time and user.
    ''' </summary>
    Private Sub save()

        Dim uptime As String
        Dim errtime As String
        Dim tmpsum As String
        Dim cdata As DataTable
        Dim newrow As DataRow
        Dim datarows() As DataRow
        Dim rowcnt As Integer

        cdata = StateCUSourceDataSet.Tables("stations_frostdate")

        ' The loop walks the array Select returned, so deleting rows doesn't disturb it. Rows
        ' loaded earlier are only marked Deleted, while rows added since the last AcceptChanges
        ' are removed outright.
        datarows = cdata.Select("id = '" + Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text), "'", "''") + "'")
        For Each newrow In datarows
            newrow.Delete()
        Next

        'Save data into rows of StateCUSourcedataset.Stations_Frostdate to prepare for writing to file
        For rowcnt = 0 To dt.Rows.Count - 1

            newrow = cdata.NewRow
            newrow("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text)
            ' The record's year comes from the Year column, not from the date cells, whose year
            ' part is dropped.
            newrow("year") = Int32.Parse(dt.Rows(rowcnt).Item(0).ToString)
            ' A blank cell's DBNull turns into an empty string and is stored as -999 for both
            ' month and day. Otherwise only the month and day are kept, e.g. April 15 becomes
            ' month 4, day 15.
            If String.IsNullOrEmpty(dt.Rows(rowcnt).Item(1).ToString) Then
                newrow("l28m") = -999
                newrow("l28d") = -999
            Else
                newrow("l28m") = Microsoft.VisualBasic.Month(DateTime.Parse(dt.Rows(rowcnt).Item(1).ToString))
                newrow("l28d") = Microsoft.VisualBasic.Day(DateTime.Parse(dt.Rows(rowcnt).Item(1).ToString))
            End If
            If String.IsNullOrEmpty(dt.Rows(rowcnt).Item(2).ToString) Then
                newrow("l32m") = -999
                newrow("l32d") = -999
            Else
                newrow("l32m") = Microsoft.VisualBasic.Month(DateTime.Parse(dt.Rows(rowcnt).Item(2).ToString))
                newrow("l32d") = Microsoft.VisualBasic.Day(DateTime.Parse(dt.Rows(rowcnt).Item(2).ToString))
            End If
            If String.IsNullOrEmpty(dt.Rows(rowcnt).Item(3).ToString) Then
                newrow("f32m") = -999
                newrow("f32d") = -999
            Else
                newrow("f32m") = Microsoft.VisualBasic.Month(DateTime.Parse(dt.Rows(rowcnt).Item(3).ToString))
                newrow("f32d") = Microsoft.VisualBasic.Day(DateTime.Parse(dt.Rows(rowcnt).Item(3).ToString))
            End If
            If String.IsNullOrEmpty(dt.Rows(rowcnt).Item(4).ToString) Then
                newrow("f28m") = -999
                newrow("f28d") = -999
            Else
                newrow("f28m") = Microsoft.VisualBasic.Month(DateTime.Parse(dt.Rows(rowcnt).Item(4).ToString))
                newrow("f28d") = Microsoft.VisualBasic.Day(DateTime.Parse(dt.Rows(rowcnt).Item(4).ToString))
            End If
            cdata.Rows.Add(newrow)
        Next

        'Set up to save
        Call CopyFDCopiedRecordsFromSourceToTargetDataset()
        ' Runs after the source table is fully updated, since the copy steps and the file write
        ' below take their data from it.
        Call CopyFDFileFromSourceToTargetDataset() 'Probably don't need for state Frost Data
        'Save the updated frost.in file
        uptime = Date.Now
        errtime = My.User.Name
        tmpsum = "# Modified by the StateCU GUI on: " & uptime & " by user: " & errtime
        'Save the file
        Call CreateFDFileFromTargetDataset(fdfile, tmpsum)

    End Sub

    ''' <summary>
    ''' Asks to save only when dirty_flag is set. Answering No closes without saving, and dt is
    ''' cleared in either case.
    ''' </summary>
    Private Sub frmFrost2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Does nothing if the close has already been cancelled.
        If eventArgs.Cancel Then Exit Sub
        ' A value typed but not committed is dropped before the dirty check.
        dgv_monthly_values.CancelEdit()

        If dirty_flag Then
            'prompt to save changes?
            Dim result As System.Windows.Forms.DialogResult = _
            MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", _
            "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button1)

            If result = Windows.Forms.DialogResult.Yes Then
                Call save()
            End If
        End If

        'clear the table
        dt.Clear()

    End Sub

    ''' <summary>
    ''' Closing this way still runs FormClosing, so the unsaved-changes prompt applies here too.
    ''' </summary>
    Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

#Region " Handle data entry errors"

    'start handle data entry errors
    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_monthly_values.DataError
        ' Handling this event replaces the grid's default error dialog. Only commit-time errors
        ' that carry an exception show a message; errors in other contexts are silently ignored.
        If (e.Exception IsNot Nothing) _
                  AndAlso (e.Context = DataGridViewDataErrorContexts.Commit) Then
            MessageBox.Show("Invalid cell entry.  Precipitation must be a number.  Please enter a number or press 'Esc' to undo cell edits.")

        End If
    End Sub

    Private Sub CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_monthly_values.CellValidated
        ' Once a cell passes validation, any error text on its row is cleared.
        dgv_monthly_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_monthly_values.CellValueChanged
        ' Column 0 is the read-only year, so only date edits mark the table dirty.
        If e.ColumnIndex > 0 Then dirty_flag = True

    End Sub


    Private Sub dataGridView1_CellValidating(ByVal sender As Object, _
        ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_monthly_values.CellValidating

        If dgv_ready Then
            ' Don't bother validating the cells in the year column.

            If e.ColumnIndex = 0 Then Return

            ' A cancelled validation keeps the user in the cell until the value parses or the edit
            ' is undone with Esc.
            CheckFrostDate(e)

        End If

    End Sub

    ''' <summary>
    ''' Empty input passes and becomes a blank, missing date. Any text Date.TryParse accepts passes
    ''' too, such as "Mar 1" or "03/01"; only its month and day reach the file, because save()
    ''' writes just those.
    ''' </summary>
    Private Shared Sub CheckFrostDate(ByVal newValue As DataGridViewCellValidatingEventArgs)
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            Exit Sub
        End If
        Dim frostdate As String
        Dim datecheck As Date = New Date

        frostdate = newValue.FormattedValue.ToString
        If Not Date.TryParse(frostdate, datecheck) Then
            NotifyUserAndForceRedo("A frost date must be a valid date string - examples are 'Mar 1' or '03/01' or 'March 1'", newValue)
        End If

    End Sub

    ''' <summary>
    ''' Setting Cancel on the validating event keeps the edit open and stops focus from leaving the
    ''' cell.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        ' Set error message
        MessageBox.Show(errorMessage)

        ' Cancel event and stay in Cell
        newValue.Cancel = True

    End Sub

    Private Sub CheckDate(ByVal newValue As DataGridViewCellValidatingEventArgs)

        Dim newDate As DateTime
        Try
            newDate = DateTime.Parse(newValue.FormattedValue.ToString())

            newDate.ToLongDateString()
            'its valid, clear any current error annotations
            AnnotateCell(String.Empty, newValue)
        Catch ex As FormatException
            AnnotateCell("A frost date must be a valid date string - examples are 'Mar 1' or '03/01' or 'March 1'", newValue)
        End Try

    End Sub

    ''' <summary>
    ''' Setting ErrorText shows the grid's error mark on the cell, and an empty string removes it.
    ''' </summary>
    Private Sub AnnotateCell(ByVal errorMessage As String, ByVal editEvent As DataGridViewCellValidatingEventArgs)
        Dim cell As DataGridViewCell _
          = dgv_monthly_values.Rows(editEvent.RowIndex).Cells(editEvent.ColumnIndex)
        cell.ErrorText = errorMessage
    End Sub

#End Region

#End Region

End Class
