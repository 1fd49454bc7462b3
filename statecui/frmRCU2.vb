' Shows the scenario input files from the "scenario_files" table of StateCUSourceDataSet in a
' grid, and lets the user replace a row's file through a file dialog or blank it. Load binds and
' formats the grid. Each edit to a column other than index 0 sets dirty_flag. Save and Save As
' both run the two copy steps into the target dataset and then write an RCU file from it. Both
' then clear dirty_flag and set new_data_saved. Closing with unsaved edits offers a Save As first.
Option Explicit On

Imports DialogResult = System.Windows.Forms.DialogResult

Friend Class frmRCU2
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' False while Load binds and formats the grid, so CellValidating skips checks during setup,
	''' and set to True once the grid is ready.
	''' </summary>
	Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set by CellChanged, cleared on load and after each completed save, and read in FormClosing
    ''' to decide whether to ask about saving.
    ''' </summary>
    Dim dirty_flag As Boolean		
	
	Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        PublicFunctions.copyToClipboard(dgv_data)
    End Sub

	Public Sub SelectAllToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
		
        dgv_data.SelectAll()
		
	End Sub

	Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = scenfull
		
		frmInputFileInfo.ShowDialog()
		
	End Sub

    Public Sub SaveToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveToolStripMenuItem.Click
        ' An empty scenfull means no RCU path is known yet, so the user must pick one; otherwise
        ' the existing file is overwritten in place.
        If scenfull = "" Then
            Local_SaveAs()
        Else
            Local_Save()
        End If

    End Sub

	Public Sub SaveAsToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
		
		Local_SaveAs()
        		
	End Sub

	Private Sub Local_Save()
		
		gisfile = ""
		
		' Both copies must finish before CreateRCUFileFromTargetDataset runs, because the file is
		' written only from what the target dataset holds at that moment.
		Call CopyCopiedRecordsFromSourceToTargetDataset() 'Copy all unedited records from the source to the target database
        Call CopyRCUFileFromSourceToTargetDataset()
		
		' The header line is the fixed text followed by the current date and time and the current
		' user's name.
		Call CreateRCUFileFromTargetDataset(scenfull, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name) 'Create an file from the target dataset
		
		' These flags are reached only if the write call returns, so an exception while writing
		' leaves dirty_flag True.
		dirty_flag = False
		new_data_saved = True
		
	End Sub

	Private Sub Local_SaveAs()
 
        gisfile = ""
		
		SaveFileDialog1.Filter = "Response (*.rcu)|*.rcu|All Files (*.*)|*.*"
		SaveFileDialog1.FilterIndex = 1
		
		' The dialog is pre-filled only when scenfull names an existing file; for example,
		' C:\CDSS\basin.rcu gives FileName basin.rcu and folder C:\CDSS. An empty or missing path
		' starts at the CDSS folder on the installation drive.
		If scenfull = "" Then
			SaveFileDialog1.FileName = ""
			SaveFileDialog1.InitialDirectory = installation_drive_letter & "\CDSS"
		ElseIf My.Computer.FileSystem.FileExists(scenfull) Then 
			SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(scenfull).Name
			SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(scenfull).DirectoryName
		Else
			SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = installation_drive_letter & "\CDSS"			
		End If
		
		' Cancelling the dialog skips the copies and the write, so scenfull and dirty_flag keep
		' their values.
		If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			
            Call CopyCopiedRecordsFromSourceToTargetDataset() 'Copy all unedited records from the source to the target database
			Call CopyRCUFileFromSourceToTargetDataset()
			
			' scenfull is replaced before writing, so later plain Saves and the Input File Info
			' dialog use the newly chosen path.
			scenfull = SaveFileDialog1.FileName
			
            Call CreateRCUFileFromTargetDataset(scenfull, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name) 'Create an file from the target dataset
			
			dirty_flag = False
			new_data_saved = True
			
		End If
		
	End Sub

   Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		
		Me.Close()
		
	End Sub
	
   Private Sub frmRCU2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	
	Dim data_table As DataTable
		
	Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
    LoadingData.Show()
    LoadingData.Cursor = Cursors.WaitCursor
    LoadingData.Refresh()

    dgv_ready = False
    dirty_flag = False
	
	Label1.Text = "Scenario input files specified in RCU file: " & scenfull
    Label2.Text = "Double click on a record to change the file used as input." & vbCrLf & _
                  "Files in the original RCU that do not exist are not displayed here and will not be saved in the new RCU."

    'Fill the datagridview with the contents of the datatable	
    data_table = StateCUSourceDataSet.Tables("scenario_files")
	' The grid is bound straight to the source dataset's table, so values written into grid cells
	' change that table's rows.
	With Me.dgv_data
        .DataSource = data_table
        .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
        .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
        .AllowUserToOrderColumns = False


        'Format the token column
        With .Columns("token")
            .Visible = True
            ' Both columns are read-only, so file names change only through getfilename and
            ' deletefilename setting cell values in code. Those changes still raise
            ' CellValueChanged and mark the form dirty.
            .ReadOnly = True
            .Width = 150
            .HeaderText = "File type"
            .DisplayIndex = 0
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Frozen = False
        End With

        'Format the file name column
        With .Columns("file_name")
            .Visible = True
            .ReadOnly = True
            .Width = 400
            .HeaderText = "File name"
            .DisplayIndex = 1
            .SortMode = DataGridViewColumnSortMode.Automatic
            .Frozen = False
        End With

    End With
	

    LoadingData.Cursor = System.Windows.Forms.Cursors.Default
    LoadingData.Close()

    ' Validation is turned on only after binding and formatting, so setting up the grid does not
    ' trigger CheckFileName.
    dgv_ready = True
    dirty_flag = False

	Me.BringToFront()
	Me.Cursor = System.Windows.Forms.Cursors.Default
	
	End Sub
	
  Private Sub frmRCU2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
        ' Yes always goes through Save As, even when scenfull already holds a path. No closes
        ' without writing anything.
        If dirty_flag = True Then
            Dim v = MessageBox.Show("Some values may have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If v = Windows.Forms.DialogResult.Yes Then
                Local_SaveAs()
            End If
        End If



        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
	
		eventArgs.Cancel = Cancel
		
	End Sub
	
	Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv_data.DataError
		
     If Not (e.Exception Is Nothing) AndAlso e.Context = DataGridViewDataErrorContexts.Commit Then
      MessageBox.Show("Invalid cell entry.  Diversion must be a number >= 0 or -999.  Please enter a number or press 'Esc' to undo cell edits.")
     End If
		
    End Sub

    Private Sub CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_data.CellValidated
        dgv_data.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
	
    Private Sub CellChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_data.CellValueChanged
        ' Changes in column index 0 are ignored; any other valid column index marks the data as
        ' changed.
        If e.ColumnIndex > 0 And e.ColumnIndex < dgv_data.ColumnCount Then
            dirty_flag = True
        End If
    End Sub
	
	Private Sub dataGridView1_CellValidating(ByVal sender As Object, _
		ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_data.CellValidating
		
        ' Only cells outside column index 0 are passed to CheckFileName, and only once loading has
        ' finished.
        If dgv_ready = True Then
            If e.ColumnIndex <> 0 Then _
                CheckFileName(e)
        End If
		
	End Sub
	
	
	Private Shared Sub CheckFileName(ByVal newValue As DataGridViewCellValidatingEventArgs) 
	
	End Sub
	''' <summary>
	''' Setting Cancel in a CellValidating handler keeps focus in the cell until the user enters an
	''' acceptable value or undoes the edit.
	''' </summary>
	Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs) 
		
	 MessageBox.Show(errorMessage)
    	newValue.Cancel = True
		
	End Sub
	
    Private Sub dgv_data_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv_data.CellMouseDoubleClick
        With dgv_data
            ' The double-click handler and the Browse menu both act on the grid's current cell
            ' rather than on a cell passed in the event.
            Call getfilename(.CurrentCell)
        End With
    End Sub
	
	Private Sub BrowseForFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseForFileToolStripMenuItem.Click
        With dgv_data
            Call getfilename(.CurrentCell)
        End With
    End Sub

    ''' <summary>
    ''' Reads the row's token and asks ConvertFileTypeTokenToFileTypeAndExtension for a type label
    ''' and extension. If that call returns False, no dialog opens and the cell is unchanged. A
    ''' label X with extension abc gives the filter "X (*.abc)|*.abc|All Files (*.*)|*.*".
    ''' </summary>
    Private Sub getfilename(ByRef e As DataGridViewCell)

        Dim file_type As String = ""
        Dim file_extension As String = ""
        Dim token As String

        token = CStr(dgv_data.Rows(e.RowIndex).Cells("token").Value)
        If ConvertFileTypeTokenToFileTypeAndExtension(token, file_type, file_extension) Then

            OpenFileDialog1.Filter = file_type & " (*." & file_extension & ")|*." & file_extension & "|All Files (*.*)|*.*"
            OpenFileDialog1.FilterIndex = 1

            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = installation_drive_letter & "\CDSS"

            ' An empty cell or a path to a missing file leaves the dialog at the CDSS folder with
            ' no file name. Only an existing file pre-fills the dialog's name and folder.
            If e.Value = "" Then
                'Don't set the filename and directory
            ElseIf My.Computer.FileSystem.FileExists(CStr(e.Value)) Then
                OpenFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(CStr(e.Value)).Name
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(CStr(e.Value)).DirectoryName
            End If

            ' For an shp row, only the length of the picked file's extension is checked, so any
            ' four-character extension is cut. C:\CDSS\roads.dbf becomes C:\CDSS\roads, while
            ' roads.shpx keeps its full path.
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

                'Fix the path name for shapefile types
                If LCase(file_extension) = "shp" AndAlso IO.Path.GetExtension(OpenFileDialog1.FileName).Length = 4 Then
                    'Strip out the last 4 characters to account for the .shp extension
                    dgv_data.Rows(e.RowIndex).Cells("file_name").Value = Mid(OpenFileDialog1.FileName, 1, Len(OpenFileDialog1.FileName) - 4)
                Else 'Use the full path name as is
                    ' For shp, the last four characters are cut only when the picked file ends in
                    ' an extension such as .shp. For example, C:\CDSS\basin.shp is stored as
                    ' C:\CDSS\basin.
                    dgv_data.Rows(e.RowIndex).Cells("file_name").Value = OpenFileDialog1.FileName
                End If

            End If
        End If

    End Sub
	
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        With dgv_data
            Call deletefilename(.CurrentCell)
        End With
    End Sub

    Private Sub deletefilename(ByRef e As DataGridViewCell)
        ' The row stays in the table and only its file_name becomes an empty string, which raises
        ' CellValueChanged and marks the form dirty.
        dgv_data.Rows(e.RowIndex).Cells("file_name").Value = ""
    End Sub

End Class
