Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmAWASOutputParametersDialog
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Set only after code has finished filling the edit box, so text written by the program does
    ''' not reach the grid or mark the form dirty; user typing does.
    ''' </summary>
    Private UserSelected As Boolean
    ''' <summary>
    ''' Set by any edit and cleared by OK, by InitializeAWASOptionsForm or by confirming exit; it
    ''' decides both whether closing asks first and whether activation rebuilds the grid.
    ''' </summary>
    Private DirtyFlag As Boolean
    ''' <summary>
    ''' Grid cell from the last click; the edit box writes its text into this cell.
    ''' </summary>
    Dim LastRow As Short
    Dim LastCol As Short
	
    Private Sub frmAWASOutputParametersDialog_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Without unsaved edits the form closes without asking.
        If DirtyFlag Then
            If UnloadMode > 0 Then
                MyMsgBoxPrompt = "Warning: The AWAS import file will not be created.  Are you sure you want to exit this form?"
            Else
                MyMsgBoxPrompt = "Warning: The AWAS import file will not be created.  Are you sure you want to exit this form?"
            End If
            ' Answering No cancels the close and keeps the edits; Yes clears DirtyFlag so the next
            ' activation rebuilds the grid from frmWBSum_New.
            If MsgBox(MyMsgBoxPrompt, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then
                CreateAWASFile = False
                Cancel = True
            Else
                Cancel = False
                DirtyFlag = False
            End If
        End If
        ' Any pass through closing leaves CreateAWASFile False; only OK, which hides instead of
        ' closing, leaves it True.
        CreateAWASFile = False
        eventArgs.Cancel = Cancel
    End Sub
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub

    Private Sub EditTextBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditTextBox.TextChanged
        ' Each keystroke is copied straight into the remembered cell, so the grid needs no
        ' separate commit step.
        If UserSelected Then
            GroundwaterOptionsFlexGrid.set_TextMatrix(LastRow, LastCol, EditTextBox.Text)
            EditTextBox.Visible = True
            DirtyFlag = True
        End If
    End Sub

    Private Sub EditTextBox_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditTextBox.Leave
        ' Makes a final copy of the text and hides the box when focus moves away.
        If UserSelected Then
            GroundwaterOptionsFlexGrid.set_TextMatrix(LastRow, LastCol, EditTextBox.Text)
            EditTextBox.Visible = False
            DirtyFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every activation without unsaved edits, so the years and grid are rebuilt from
    ''' frmWBSum_New; pending edits are kept.
    ''' </summary>
    Private Sub frmAWASOutputParametersDialog_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If Not DirtyFlag Then InitializeAWASOptionsForm()
    End Sub

    Private Sub GroundwaterOptionsFlexGrid_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GroundwaterOptionsFlexGrid.ClickEvent
        ' The box is hidden and the guard dropped first, so loading the new cell's text below does
        ' not write it back into the grid.
        EditTextBox.Visible = False
        UserSelected = False
        With GroundwaterOptionsFlexGrid
            Select Case .Col
                Case 3 'Lag
                    ' Only data rows of column 3 open the edit box; the header row and other
                    ' columns do not.
                    If .Row > 0 Then
                        EditTextBox.Width = VB6.TwipsToPixelsX(.CellWidth)
                        ' CellTop is in twips relative to the grid, so the grid's pixel Top is
                        ' turned into twips, added, and the sum turned back into pixels; at 15
                        ' twips per pixel, CellTop 300 with Top 20 gives 600 twips, or 40 pixels.
                        EditTextBox.Top = VB6.TwipsToPixelsY(.CellTop + VB6.PixelsToTwipsY(.Top))
                        EditTextBox.Left = VB6.TwipsToPixelsX(.CellLeft + VB6.PixelsToTwipsX(.Left))
                        EditTextBox.Text = .get_TextMatrix(.Row, .Col)
                        EditTextBox.Visible = True
                    End If
            End Select
            ' The clicked cell is recorded for every column, even when no edit box is shown.
            LastRow = .Row
            LastCol = .Col
        End With
        UserSelected = True
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Hide rather than Close means FormClosing does not run, so the flag stays True.
        CreateAWASFile = True
        DirtyFlag = False
        Me.Hide()
    End Sub

    Public Sub InitializeAWASOptionsForm()
        UserSelected = False
        DirtyFlag = False

        With EditTextBox
            .Text = ""
            .Visible = False
        End With
        BeginInputYearTextBox.Text = frmWBSum_New.BeginYearList.Text
        EndInputYearTextBox.Text = frmWBSum_New.EndYearList.Text
        ' End output year is ten past the end input year: "2000" gives 2010, and text Val cannot
        ' read gives 10.
        EndOutputYearTextBox.Text = Val(frmWBSum_New.EndYearList.Text) + 10

        With GroundwaterOptionsFlexGrid
            ' The grid stays disabled while it is rebuilt and is enabled again at the end.
            .Enabled = False
            .Rows = 2
            .FixedRows = 1
            .Cols = 5
            .FixedCols = 1
            ' Column headings
            .set_TextMatrix(0, 0, "Index")
            .set_ColWidth(0, 500)
            .set_ColAlignment(0, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            ' CellFontBold acts on the current cell, so Row and Col are moved to each header cell
            ' first.
            .Row = 0
            .Col = 1
            .CellFontBold = True
            .set_TextMatrix(0, 1, "Structure Name")
            .set_ColWidth(1, 2000)
            .set_ColAlignment(1, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .Row = 0
            .Col = 2
            .CellFontBold = True
            .set_TextMatrix(0, 2, "Data Type")
            .set_ColWidth(2, 2500)
            .set_ColAlignment(2, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .Row = 0
            .Col = 3
            .CellFontBold = True
            .set_TextMatrix(0, 3, "Lag %")
            .set_ColWidth(3, 700)
            .set_ColAlignment(3, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignGeneral)
            .Row = 0
            .Col = 4
            .CellFontBold = True
            .set_TextMatrix(0, 4, "SDF")
            .set_ColWidth(4, 500)
            .set_ColAlignment(4, MSHierarchicalFlexGridLib.AlignmentSettings.flexAlignGeneral)
            ' One row per record plus the header row.
            .Rows = NumDataViewRecords + 1

            Dim RecordIndex As Short
            ' Name and type are copied from columns 2 and 4 of the frmWBSum_New grid; every row
            ' starts with Lag 100 and SDF 500.
            For RecordIndex = 1 To NumDataViewRecords
                .set_TextMatrix(RecordIndex, 0, RecordIndex)
                .set_TextMatrix(RecordIndex, 1, frmWBSum_New.DataViewOptionsFlexGrid.get_TextMatrix(RecordIndex, 2))
                .set_TextMatrix(RecordIndex, 2, frmWBSum_New.DataViewOptionsFlexGrid.get_TextMatrix(RecordIndex, 4))
                .set_TextMatrix(RecordIndex, 3, 100)
                .set_TextMatrix(RecordIndex, 4, 500)
            Next RecordIndex

            .Row = 1
            .Col = 3
            .Enabled = True
        End With
        EndOutputYearTextBox.Focus()
        ' The guard is turned back on last, once all setup text has been written.
        UserSelected = True
    End Sub
End Class
