' Edits the crop coefficient curve of one crop, chosen by the shared index icrop1, in a two-column
' grid, and then rewrites the whole coefficient file that holds it. The shared ioption selects the
' file kind: 1 uses kbcfile and 5 uses kpmfile; the other values do nothing in these handlers.
' Load reads the shared arrays (UserData1, userdata2, croptyp, CUtyp) into the grid and sets the
' ET method buttons. Save and Save As first commit the edit through validation, then call Save or
' SaveAs, and then SaveKBCfile or SaveKPMfile. Those copy the input file's comment header from
' file 2 to file 1 and write every crop back out.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO, Microsoft.Office.Interop
Imports system.Globalization, System.threading
Partial Friend Class frmCropCoef

    Inherits System.Windows.Forms.Form
    Dim ichg, ityp As Short
    ''' <summary>
    ''' Stays False while Load builds and fills the grid, so CellValidating checks nothing until the
    ''' grid holds the crop's data.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Cleared on load and before each save; nothing in this form reads it.
    ''' </summary>
    Dim dirty_flag As Boolean
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCopyVisible.Click, CopyContextMenuItem.Click
        Call copyToClipboard(DataGridView1)
    End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Call pasteFromClipboardCSV(DataGridView1)
    End Sub
    Public Sub SelectAllToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click, SelectAllContextMenuItem.Click
        DataGridView1.SelectAll()
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ' Resetting icrop1 also matters here because Save and Save As exit at once when icrop1 is
        ' 0.
        icrop1 = 0
        Me.Close()
    End Sub
    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click

        Dim titl, outfile_xlt, seriesLabel, categoryLabel As String

        ' EndEdit commits any open cell edit through CellValidating. A rejected value stops the
        ' handler here.
        If Not DataGridView1.EndEdit() Then
            Exit Sub
        End If
        intChartFlag = 2 'whether with or without ET value through end of year
        Select Case ioption
            Case 1
                ' Only croptyp 2 gives a percent-of-year axis; type 1 and any other value chart
                ' against day of year.
                Select Case croptyp(icrop1)
                    Case 1
                        categoryLabel = "Day of Year"
                        seriesLabel = "Crop Coefficient"
                    Case 2
                        categoryLabel = "Percent of Year"
                        seriesLabel = "Crop Coefficient"
                    Case Else
                        categoryLabel = "Day of Year"
                        seriesLabel = "Crop Coefficient"
                End Select
                titl = "Crop coefficients for " & Label3.Text
                outfile_xlt = "DailyCropCoefficientChart.xlt"
                ' The chart reads the grid directly, so the values it shows are the ones just
                ' committed by EndEdit, even if they are not saved.
                Call CreateExcelChartFromDailyDataGridView(DataGridView1, outfile_xlt, categoryLabel, seriesLabel, titl)
            Case 2

            Case 3

            Case 4

            Case 5
                categoryLabel = "Percent of Growth Period"
                seriesLabel = "Crop Coefficient"
                titl = "Crop Coefficients for " & Label3.Text
                outfile_xlt = "PMCropCoefficientChart.xlt"
                Call CreateExcelChartFromDailyDataGridView(DataGridView1, outfile_xlt, categoryLabel, seriesLabel, titl)
        End Select
    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        Select Case ioption
            ' InpFile1 is shared with frmInputFileInfo and must be set before Show; for ioption 2
            ' to 4 it keeps whatever value it had before.
            Case 1
                InpFile1 = kbcfile
            Case 2

            Case 3

            Case 4

            Case 5
                InpFile1 = kpmfile
        End Select
        frmInputFileInfo.Show()
    End Sub
    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' EndEdit commits an open cell edit through CellValidating.
        If Not DataGridView1.EndEdit() Then
            Exit Sub
        End If

        On Error GoTo ErrHandler
        Select Case ioption
            Case 1
                ' With no crop selected (icrop1 = 0, as mnuExit leaves it) nothing is written.
                If icrop1 = 0 Then Exit Sub
                dirty_flag = False
                ExistingFile = kbcfile
                ' Save runs before SaveKBCfile, which reads the old file on file number 2 and
                ' writes to file number 1, so those numbers must be open by the time the writer
                ' starts.
                Call Save(ExistingFile)
                Call SaveKBCfile()
                ' A leftover file named "temporar" in the current directory is deleted once the
                ' write is done.
                If My.Computer.FileSystem.FileExists("temporar") Then
                    My.Computer.FileSystem.DeleteFile("temporar")
                End If
                Me.Close()
                ' Closing Newcrop as well sends control back past the form that opened this one.
                Newcrop.Close()
                Exit Sub

            Case 2

            Case 3

            Case 4

            Case 5
                If icrop1 = 0 Then Exit Sub
                dirty_flag = False
                ExistingFile = kpmfile
                Call Save(ExistingFile)
                Call SaveKPMfile()
                If My.Computer.FileSystem.FileExists("temporar") Then
                    My.Computer.FileSystem.DeleteFile("temporar")
                End If

                Me.Close()
                Newcrop.Close()
                Exit Sub
        End Select


' ioption 2 to 4 fall out of the Select with no error set, so they pass through here and nothing
' happens.
ErrHandler:
        If Err.Number = 32755 Then Exit Sub 'user canceled file save dialog
        If Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
            ' Closing file numbers 1 and 2 after a failure keeps them from staying open for the
            ' next save attempt.
            FileClose(1)
            FileClose(2)
        End If

    End Sub
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        Dim result As DialogResult
        Dim tempspec As String
        If Not DataGridView1.EndEdit() Then
            Exit Sub
        End If
        On Error GoTo ErrHandler
        Select Case ioption
            Case 1
                If icrop1 = 0 Then Exit Sub
                ' The kbc branch turns off the dialog's own overwrite prompt; SaveAs reports
                ' through flgReplace whether to go on.
                CommonDialog1Save.Filter = "Crop Coefficient File for Structures(*.kbc)|*.kbc" & _
                        "|All Files (*.*)|*.*"
                CommonDialog1Save.FilterIndex = 1
' Control comes back to this label after a reserved name or a declined replace, and the dialog
' reopens with an empty file name.
GetName:
                CommonDialog1Save.FileName = ""
                CommonDialog1Save.InitialDirectory = datapath
                CommonDialog1Save.OverwritePrompt = False
                CommonDialog1Save.Title = "Save Crop Coefficient File"
                result = CommonDialog1Save.ShowDialog()
                If result = DialogResult.Cancel Then
                    If Err.Number = 32755 Then Exit Sub 'user canceled file save dialog
                    If Err.Number > 0 Then
                        MsgBox("Error - " & Err.Description)
                    End If
                    Exit Sub
                End If
                'check for illegal filename
                tempspec = CommonDialog1Save.FileName
                Call ReserveCheck(tempspec)
                ' ReserveCheck reports through the shared flgFN; a value of 1 means the chosen
                ' name may not be used.
                If flgFN = 1 Then
                    MsgBox("Reserved Filename - Select a different filename.")
                    GoTo GetName
                End If

                dirty_flag = False
                ExistingFile = kbcfile
                NewFileName = CommonDialog1Save.FileName
                Call SaveAs(ExistingFile, NewFileName)
                ' A flgReplace of 0 from SaveAs means the target was not accepted, so the user is
                ' asked for another name.
                If flgReplace = 0 Then GoTo GetName
                ' kbcfile takes the new name before the write, so SaveKBCfile passes the new name
                ' to frmScenSave and later opens use the new file.
                kbcfile = NewFileName
                Call SaveKBCfile()
                If My.Computer.FileSystem.FileExists("temporar") Then
                    My.Computer.FileSystem.DeleteFile("temporar")
                End If

                Me.Close()
                Newcrop.Close() 'update the calling form
                Exit Sub

            Case 2

            Case 3

            Case 4

            Case 5
                If icrop1 = 0 Then Exit Sub
                CommonDialog1Save.Filter = "Crop Coefficient File for Structures(*.kpm)|*.kpm" & _
                        "|All Files (*.*)|*.*"
                CommonDialog1Save.FilterIndex = 1
' Same loop as the kbc branch, with the kpm filter and kpmfile; the dialog's default overwrite
' prompt is left as it is.
PMGetName:
                CommonDialog1Save.FileName = ""
                CommonDialog1Save.InitialDirectory = datapath
                CommonDialog1Save.Title = "Save Crop Coefficient File"
                result = CommonDialog1Save.ShowDialog()
                If result = DialogResult.Cancel Then
                    If Err.Number = 32755 Then Exit Sub 'user canceled file save dialog
                    If Err.Number > 0 Then
                        MsgBox("Error - " & Err.Description)
                    End If
                    Exit Sub
                End If
                'check for illegal filename
                tempspec = CommonDialog1Save.FileName
                Call ReserveCheck(tempspec)
                If flgFN = 1 Then
                    MsgBox("Reserved Filename - Select a different filename.")
                    GoTo PMGetName
                End If
                dirty_flag = False
                ExistingFile = kpmfile
                NewFileName = CommonDialog1Save.FileName
                Call SaveAs(ExistingFile, NewFileName)
                If flgReplace = 0 Then GoTo PMGetName
                ' As above, kpmfile switches to the new name before SaveKPMfile runs.
                kpmfile = NewFileName
                SaveKPMfile()
                If My.Computer.FileSystem.FileExists("temporar") Then
                    My.Computer.FileSystem.DeleteFile("temporar")
                End If

                Me.Close()
                Newcrop.Close() 'update the calling form
                Exit Sub
        End Select


ErrHandler:
        If Err.Number = 32755 Then Exit Sub 'user canceled file save dialog
        If Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
            FileClose(1)
            FileClose(2)
        End If
    End Sub
    ''' <summary>
    ''' Called only after Save or SaveAs in this form, with file 2 open on the old file and file 1
    ''' open on the target.
    ''' </summary>
    Public Sub SaveKBCfile()

        'Saves a crop coefficient (or other) file for a structures type computation (daily or monthly)
        Dim j As Integer
        Dim i As Short
        Dim inline As String
        ' The option buttons map to CUtyp codes 1, 3, 0, 2 and 4 in this order; if none of these
        ' five is checked (for example only ASCE), CUtyp keeps its loaded value.
        If OptionBC.Checked = True Then
            CUtyp(icrop1) = 1
        ElseIf OptionBCwElevAdj.Checked = True Then
            CUtyp(icrop1) = 3
        ElseIf OptionModBC.Checked = True Then
            CUtyp(icrop1) = 0
        ElseIf OptionModBCwElevAdj.Checked = True Then
            CUtyp(icrop1) = 2
        ElseIf OptionPochop.Checked = True Then
            CUtyp(icrop1) = 4
        End If
        ' Grid row i-1 holds point i. That order holds because sorting is turned off for both
        ' columns in Load.
        If croptyp(icrop1) = 1 Then
            For i = 1 To 25
                userdata2(icrop1, i) = DataGridView1.Item(1, i - 1).Value
            Next i
        End If
        If croptyp(icrop1) = 2 Then
            For i = 1 To 21
                userdata2(icrop1, i) = DataGridView1.Item(1, i - 1).Value
            Next i
        End If

        'copy the comment lines at the top of the input file

        Do
            ' Leading lines that start with "#" are copied word for word. The first other line is
            ' read and dropped, because the header below replaces it.
            inline = LineInput(2)
            If Mid(inline, 1, 1) <> "#" Then Exit Do
            PrintLine(1, inline)
        Loop
        PrintLine(1, "Crop Coefficient Curves")
        ' The count line and each crop index use the "##" format with no padding, so crop 3 is
        ' written as "3".
        PrintLine(1, VB6.Format(intKBCcount, "##"))
        For j = 1 To intKBCcount
            Print(1, VB6.Format(j, "##"))
            ' With cropdata "CORN" and CUtyp 0, crop 3 of type 1 gives the line "3 CORN Day 0":
            ' Print writes the index with no line end, then PrintLine adds the rest.
            If croptyp(j) = 1 Then
                PrintLine(1, " " & cropdata(j) & " Day " & CUtyp(j))
            End If
            If croptyp(j) = 2 Then
                PrintLine(1, " " & cropdata(j) & " Percent " & CUtyp(j))
            End If
            If croptyp(j) = 1 Then
                For i = 1 To 25
                    ' Each point line holds the time step formatted "##0", then TAB(8) moves to
                    ' column 8 for the coefficient; for example 15 and 1.05 give "15" followed by
                    ' the value starting at column 8.
                    PrintLine(1, VB6.Format(UserData1(j, i), "##0"), TAB(8), userdata2(j, i))
                Next i
            End If
            If croptyp(j) = 2 Then
                For i = 1 To 21
                    PrintLine(1, VB6.Format(UserData1(j, i), "##0"), TAB(8), userdata2(j, i))
                Next i
            End If

        Next j

        ' frmScenSave runs modally while both files are still open; it gets the target name
        ' through the shared scenfl.
        scenfl = kbcfile
        frmScenSave.ShowDialog()

        FileClose(1)
        FileClose(2)

        ' ischg = 1 marks in shared state that a coefficient file was changed.
        ischg = 1
        Me.Close()

        Exit Sub


    End Sub
    Public Sub SaveKPMfile()
        Dim j As Integer
        Dim i As Short
        Dim inline As String
        Dim croptempname As String


        ' NumCropCoeff still holds the point count that Load set for the edited crop, so only that
        ' many grid rows are copied back.
        For i = 1 To NumCropCoeff
            userdata2(icrop1, i) = DataGridView1.Item(1, i - 1).Value
        Next i

        Do
            inline = LineInput(2)
            If Mid(inline, 1, 1) <> "#" Then Exit Do
            PrintLine(1, inline)
        Loop
        PrintLine(1, "Crop Coefficient Curves")
        PrintLine(1, VB6.Format(intKPMcount, "##"))

        For j = 1 To intKPMcount
            PrintLine(1, VB6.Format(j, "##") & " " & cropdata(j))
            ' The point count of each crop comes from the first five letters of its trimmed,
            ' lower-cased name. For example, "Alfalfa" gives "alfal" and 33 points, "Grass
            ' Pasture" gives 11, and any other name gives 22. This matches the rule in Load.
            croptempname = LCase(VB.Left(Trim(cropdata(j)), 5))
            Select Case croptempname
                Case "alfal"
                    NumCropCoeff = 33
                Case "grass"
                    NumCropCoeff = 11
                Case Else
                    NumCropCoeff = 22
            End Select
            For i = 1 To NumCropCoeff
                PrintLine(1, VB6.Format(UserData1(j, i), "##0"), TAB(8), userdata2(j, i))
            Next i
        Next j
        ' After the loop NumCropCoeff holds the count for the last crop in the file, not for the
        ' edited one.
        scenfl = kpmfile
        frmScenSave.ShowDialog()

        FileClose(1)
        FileClose(2)

        ischg = 1
        Me.Close()

        Exit Sub
    End Sub

    Private Sub frmCropCoef_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' RefreshEdit drops any uncommitted text in the cell being edited and shows the stored
        ' value again, so closing without saving discards it.
        DataGridView1.RefreshEdit()
    End Sub
    Private Sub frmCropCoef_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim reservefile, alabel, blabel, ch As String
        Dim i As Short
        alabel = ""
        ch = ""
        ' reservefile gets the file name for the current ioption. For ioption 2 to 4 it stays
        ' empty when passed to ReserveCheck.
        reservefile = "" 'to determine status of secondary file (t-081 or t-082)
        dgv_ready = False
        dirty_flag = False
        Select Case ioption
            Case 1
                reservefile = kbcfile

            Case 2

            Case 3

            Case 4

            Case 5
                reservefile = kpmfile
        End Select
        Call ReserveCheck(reservefile)
        ' Only Save is turned off for a reserved name; Save As stays available, so the data can
        ' still be written under another name.
        If flgFN = 1 Then 'can not open a reserved file - disable Save
            mnuSave.Enabled = False
        End If
        ' Every method button starts disabled and unchecked. Below, only the buttons that match
        ' the crop's suffix and CUtyp are turned on, so the user cannot switch to an unrelated
        ' method.
        OptionBC.Enabled = False
        OptionBC.Checked = False
        OptionBCwElevAdj.Enabled = False
        OptionBCwElevAdj.Checked = False
        OptionModBC.Enabled = False
        OptionModBC.Checked = False
        OptionModBCwElevAdj.Enabled = False
        OptionModBCwElevAdj.Checked = False
        OptionPochop.Enabled = False
        OptionPochop.Checked = False
        OptionASCE.Enabled = False
        OptionASCE.Checked = False

        Select Case ioption
            Case 1
                blabel = "."
                ' The crop name is split at "." first. If that works but leaves no suffix, "_" is
                ' tried, and a failure there clears ch. If the first call fails, no method button
                ' is set at all.
                If ParseCropName(cropname, blabel, alabel, ch) Then
                    If ch = "" Then
                        blabel = "_"
                        If ParseCropName(cropname, blabel, alabel, ch) Then
                        Else
                            ch = ""
                        End If
                    End If
                    ' Each known suffix expects certain CUtyp codes: TR21 expects 0 or 2, CCUP,
                    ' CCLP and CCRG expect 0, the Hamon suffixes expect 1, and POCHOP expects 4. A
                    ' mismatch shows a warning but still checks the button for the stored code.
                    Select Case ch 'Method letter from crop name appendage
                        Case "TR21" 'ASCE Penman-Monteith
                            ' For TR21 with CUtyp 2, ModBCwElevAdj is checked and ModBC stays
                            ' enabled, so the user can turn the elevation adjustment off.
                            Select Case CUtyp(icrop1)
                                Case 0 'ASCE original BC
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = False
                                Case 2 'ASCE modified BC
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = False
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1 'Original BC per Jensen GP average daily hour equation
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                Case 3 'Orig BC wElevAdj = CIMIS BC
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4 'Pochop
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select
                        Case "CCUP", "CCLP", "CCRG" ' Irrigation District models
                            Select Case CUtyp(icrop1)
                                Case 0 'mod BC
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                Case 2 'mod BC wElevAdj = Colorod King's
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1 'orig BC
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                Case 3 'orig BC with elev adj
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4 'Pochop
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select
                        Case "DWHA", "UGHA", "HA", "CCHA"  ' Hamon models
                            Select Case CUtyp(icrop1)
                                Case 0 'mod BC
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                Case 2 'mod BC wElevAdj = Colorod King's
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1 'orig BC
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                Case 3 'orig BC with elev adj
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4 'Pochop
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select
                        Case "POCHOP"
                            Select Case CUtyp(icrop1)
                                Case 0 'mod BC
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                Case 2 'mod BC wElevAdj = Colorod King's
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                Case 3
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & ch & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select
                        Case Else
                            ' With no known suffix, both buttons of the stored method family are
                            ' enabled, so elevation adjustment can be toggled. Codes 0 and 2 share
                            ' one pair and 1 and 3 the other; Pochop has no pair.
                            Select Case CUtyp(icrop1) 'for all other crop names (not appended with model names or letters)
                                Case 0
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = False
                                Case 2
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = False
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = False
                                Case 3
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = False
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select
                    End Select
                End If
            Case 2

            Case 3

            Case 4

            Case 5
                ' The kpm path offers only the ASCE button, and SaveKBCfile's mapping is not used
                ' here.
                OptionASCE.Enabled = True
                OptionASCE.Checked = True

        End Select

        ' The grid is rebuilt from nothing on each load. Columns are looked up by name, and the
        ' save routines use column index 1 for the coefficient.
        With DataGridView1
            .Rows.Clear()
            .Columns.Clear()
            .Columns.Add("timestep", "Time Step")
            .Columns.Add("coefficient", "Coefficient")
            With .Columns.Item("timestep")
                .DisplayIndex = 0
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable

            End With
            With .Columns.Item("coefficient")
                .DisplayIndex = 1
                ' The Single value type makes the grid parse typed text as a number when the edit
                ' is committed, after CheckCoefficient has accepted it.
                .ValueType = GetType(Single)
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
            End With
        End With

        Select Case ioption
            Case 1
                ' Structure files hold 25 day-of-year points for croptyp 1 and 21
                ' percent-of-season points for croptyp 2; any other type gives an empty grid.
                Select Case croptyp(icrop1)
                    Case 1
                        DataGridView1.Columns.Item("timestep").HeaderText = "Day of Year"
                        NumCropCoeff = 25
                    Case 2
                        DataGridView1.Columns.Item("timestep").HeaderText = "% of Season"
                        NumCropCoeff = 21
                    Case Else
                        DataGridView1.Columns.Item("timestep").HeaderText = "error"
                        NumCropCoeff = 0
                End Select
            Case 2
                DataGridView1.Columns.Item("timestep").HeaderText = "error"
                NumCropCoeff = 0
            Case 3
                DataGridView1.Columns.Item("timestep").HeaderText = "error"
                NumCropCoeff = 0
            Case 4
                DataGridView1.Columns.Item("timestep").HeaderText = "error"
                NumCropCoeff = 0
            Case 5
                DataGridView1.Columns.Item("timestep").HeaderText = "Percent"
                ' This name rule matches the one in SaveKPMfile, so grid rows and file points stay
                ' aligned: "alfal" gives 33 points, "grass" 11, and others 22.
                Select Case LCase(VB.Left(Trim(cropname), 5))
                    Case "alfal"
                        NumCropCoeff = 33
                    Case "grass"
                        NumCropCoeff = 11
                    Case Else
                        NumCropCoeff = 22
                End Select
        End Select


        DataGridView1.Columns.Item("coefficient").HeaderText = "Value"

        ' When NumCropCoeff is 0, the fill loop below does not run.
        DataGridView1.Rows.Add(NumCropCoeff)
        For i = 1 To NumCropCoeff
            ' Point i of crop icrop1 goes to grid row i-1: the time step in column 0 and the
            ' coefficient in column 1.
            DataGridView1.Item(0, i - 1).Value = UserData1(icrop1, i)
            DataGridView1.Item(1, i - 1).Value = userdata2(icrop1, i)

        Next i

        Label3.Text = Trim(LongCropName)

        ' Both flags are set only after the grid is filled, so the values loaded here do not count
        ' as user edits.
        dgv_ready = True
        dirty_flag = False

        Me.BringToFront()

    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' The time step column is read-only, so only the coefficient column is checked.
        If dgv_ready Then
            If e.ColumnIndex = 0 Then 'verify coefficients (column 2)
                Exit Sub
            Else
                Call CheckCoefficient(e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared because it works only on the event arguments. Empty text, text that is not a number,
    ''' and numbers outside 0 to 10 are rejected. Both ends are allowed: "0" and "10" pass, while
    ''' "-0.1" and "10.5" fail.
    ''' </summary>
    Private Shared Sub CheckCoefficient(ByVal newValue As DataGridViewCellValidatingEventArgs)
        ' Confirm that the new value is not an empty string.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a coefficient value", newValue)
            Return
        End If

        ' Verify that the value is a number
        Dim trimmedStr As String = newValue.FormattedValue.ToString()
        Dim coefValue As Single = 0
        ' TryParse uses the current culture, so the decimal separator follows the user's regional
        ' settings.
        If Not Single.TryParse(trimmedStr, coefValue) Then
            NotifyUserAndForceRedo("Crop coefficient must be a number", newValue)
            Return
        End If

        ' Confirm the number is within acceptable bounds
        If Single.Parse(newValue.FormattedValue.ToString()) < 0 Then
            NotifyUserAndForceRedo("Crop coefficient must be >= 0.0", newValue)
        ElseIf Single.Parse(newValue.FormattedValue.ToString()) > 10 Then
            NotifyUserAndForceRedo("Crop coefficient must be <= 10.0", newValue)
        End If
    End Sub
    ''' <summary>
    ''' Shows the message modally before canceling, so the user sees why the cell stays in edit
    ''' mode.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancel keeps the cell in edit mode until a valid value is entered. It also makes
        ' EndEdit (Save and Graph) return False.
        newValue.Cancel = True
    End Sub
End Class
