' A form for viewing and editing the location, climate and soil fields of one structure at a time,
' chosen from a list, with buttons that open the per-structure historical, crop, efficiency and
' climate-weight dialogs. Selecting a list row sets the shared index selid, fills the text boxes
' from the shared arrays and enables the buttons and water-rights grid that suit the current
' iwatsup mode. The text boxes write edits straight back into those arrays, and the Validating
' handlers range-check them. Save and Save As first call Save or SaveAs and then SaveSTRfile,
' which copies the file's leading comment lines and writes every structure record from the arrays
' to file number 1. DisplayStructureDiversionData edits one structure's rows of the shared
' diversion table and rewrites that file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmStrucInfo
	Inherits System.Windows.Forms.Form
    Dim iedit As Short
	''' <summary>
	''' Scratch buffer in SaveSTRfile, where each field is padded to its fixed width before being
	''' stored back in its array.
	''' </summary>
	Dim temp1 As String
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        'Historical Div
        presw = 1
        frmHistDiv2.ShowDialog()
	End Sub
	
	Private Sub ShowHistPumping(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        'Historical Pumping
        presw = 2
        frmHistDiv2.ShowDialog()
	End Sub
	
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		'Crop Acreage
		frmCDS2.ShowDialog()
	End Sub
	
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		'Efficiency
		Try 
            frmEff2.ShowDialog()
		Catch exc As Exception
		End Try
	End Sub
	
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		'IPY
		Try 
            frmIPY2.ShowDialog()
		Catch exc As Exception
		End Try
	End Sub
	
	Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
		' Climate Station Assignments
        tmpLat = txtLatitude.Text
        tmpElev = txtElevation.Text
		frmClimWts.ShowDialog()
        ' The dialog reports how it closed through ExitFlagfrmClimWts: 1 runs a normal save, 2
        ' runs Save As, and any other value returns without saving.
        Select Case ExitFlagfrmClimWts
            Case 0
                Exit Sub
            Case 1
                Call mnuSave_Click(mnuSave, New System.EventArgs())
            Case 2
                Call mnuSaveAs_Click(mnuSaveAs, New System.EventArgs())
            Case Else
                Exit Sub
        End Select
	End Sub
	
	Private Sub frmStrucInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		ReserveCheck(strFile)
		'Disable save for reserved filename
		If flgFN = 1 Then
            mnuSave.Enabled = False
        End If
        'List boxes
		'sort on main name
		Me.ListView2.Clear()
		Me.ListView2.Columns.Add("Name", 180, System.Windows.Forms.HorizontalAlignment.Left)
		Me.ListView2.Columns.Add("ID", 60, System.Windows.Forms.HorizontalAlignment.Left)
		Me.ListView2.View = System.Windows.Forms.View.Details
		Dim ii As Short
        Dim i As Short = 0
		isel = 0
		inst = 0
		inst1 = 0
		Dim objX As System.Windows.Forms.ListViewItem
		For ii = 1 To NumStr
			' Each Str_IDName entry holds the 12-character ID in columns 1 to 12 and the name in
			' columns 13 to 36. The Tag keeps the 1-based array index, which the water-rights
			' match uses later.
			objX = New System.Windows.Forms.ListViewItem(VB.Mid(Str_IDName(ii), 13, 24))
            objX.SubItems.Add(VB.Mid(Str_IDName(ii), 1, 12))
			objX.Tag = ii
			Me.ListView2.Items.Add(objX)
		Next ii
		'inactive until list click
		txtCounty.Enabled = False
		' The button-face system colour is used while the fields are inactive; the list click
		' restores the window colour.
		txtCounty.BackColor = System.Drawing.SystemColors.Control
		txtHuc.Enabled = False
		txtHuc.BackColor = System.Drawing.SystemColors.Control
		txtLatitude.Enabled = False
		txtLatitude.BackColor = System.Drawing.SystemColors.Control
		txtElevation.Enabled = False
		txtElevation.BackColor = System.Drawing.SystemColors.Control
		txtSMCap.Enabled = False
		txtSMCap.BackColor = System.Drawing.SystemColors.Control
		Command8.Enabled = False
		Command3.Enabled = False
        Button1.Enabled = False
		Command5.Enabled = False
		Command6.Enabled = False
		Command7.Enabled = False
		' Selecting item 0 needs at least one structure in the list. Populating at once means the
		' form opens showing the first structure rather than the disabled blank boxes.
		Me.ListView2.Items.Item(0).Selected = True
        Call PopulateFormAfterListClick2()
	End Sub
	
	Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.Click
        Call PopulateFormAfterListClick2()
    End Sub
	
	Public Sub PopulateFormAfterListClick2()
		Dim itops, ity2, i, m As Short
        Dim iCount As Short

        Dim fs1 As New VB6.FixedLengthString(67)

        On Error GoTo PopulateFormAfterListClick2_Error

        ' selid is found by comparing trimmed IDs against the selected row's ID column. The last
        ' match wins, and if nothing matches, selid keeps its earlier value.
        For itops = 1 To NumStr
            If Trim(StrID(itops)) = Trim(Me.ListView2.SelectedItems.Item(0).SubItems(1).Text) Then selid = itops
        Next
		Me.Label1.Text = Me.ListView2.SelectedItems.Item(0).Text
		ClimStaExists = 1
		txtCounty.BackColor = System.Drawing.SystemColors.Window
		txtCounty.Enabled = True
		' Setting each box's Text raises its TextChanged handler, which writes the shown text
		' straight back into the same array slot.
		txtCounty.Text = Trim(StrLoc1(selid))
		txtHuc.BackColor = System.Drawing.SystemColors.Window
		txtHuc.Enabled = True
		txtHuc.Text = Trim(StrLoc2(selid))
		txtLatitude.BackColor = System.Drawing.SystemColors.Window
		txtLatitude.Enabled = True
		' -999 marks a missing value and is shown as five blanks. Through TextChanged those blanks
		' also replace the marker in StrLat.
		If StrLat(selid) = "-999" Then
			txtLatitude.Text = "     "
		Else
			txtLatitude.Text = Trim(StrLat(selid))
		End If
		txtElevation.BackColor = System.Drawing.SystemColors.Window
		txtElevation.Enabled = True
		If StrElev(selid) = "-999" Then
			txtElevation.Text = "     "
		Else
			txtElevation.Text = Trim(StrElev(selid))
		End If
		
		txtSMCap.BackColor = System.Drawing.SystemColors.Window
		txtSMCap.Enabled = True
        ' Capacity is shown with four decimals: 0.15 becomes "0.1500", and TextChanged stores that
        ' formatted text back in StrSoil.
        txtSMCap.Text = VB6.Format(StrSoil(selid), "0.0000")

		Command8.Enabled = True
		
		'irrigation data
		Command5.Enabled = True
		' Crop acreage is always available. The diversion, efficiency and IPY buttons need a
		' diversion mode (1, 2, 4 or 5), and pumping is offered only in modes 4 and 5. Mode 3 and
		' any unlisted mode turn all of them off.
		Select Case iwatsup
			Case 0 'Precip only
				Command3.Enabled = False
                Button1.Enabled = False
				Command6.Enabled = False
				Command7.Enabled = False
			Case 1 'Mon div
				Command3.Enabled = True
                Button1.Enabled = False
				Command6.Enabled = True
				Command7.Enabled = True
			Case 2 'Ann div
				Command3.Enabled = True
                Button1.Enabled = False
				Command6.Enabled = True
				Command7.Enabled = True
			Case 4, 5 'Ground water, XCU
				Command3.Enabled = True
				Button1.Enabled = True
				Command6.Enabled = True
				Command7.Enabled = True
			Case Else
				Command3.Enabled = False
                Button1.Enabled = False
				Command6.Enabled = False
				Command7.Enabled = False
		End Select
		
		'water rights list box
		
        If iwatsup = 2 Or iwatsup = 3 Then
            dgv1.Enabled = True
            dgv1.Rows.Clear()
            Label4.Enabled = True
            iCount = 0
            For itops = 1 To totwr

                ' A right belongs to the structure when its StrWR1 value equals the row's Tag,
                ' which is the structure's array index. Each match adds one grid row built from
                ' strwr2 and strwr3.
                If StrWR1(itops) = Val(ListView2.SelectedItems(0).Tag) Then

                    iCount += 1
                    Dim colvals(1) As String
                    colvals(0) = strwr2(itops)
                    colvals(1) = strwr3(itops)
                    dgv1.Rows.Add(colvals)
                End If

            Next itops
        Else
            dgv1.Rows.Clear()
            dgv1.Enabled = False
            Label4.Enabled = False
        End If

        iedit = 0

        Exit Sub
PopulateFormAfterListClick2_Error:
        ' Error number 32755 is passed over silently, and any other error shows its description.
        ' The boxes and buttons keep whatever state they had reached when the error struck.
        If Err.Number <> 32755 Then
            If Err.Number > 0 Then
                MsgBox(Err.Description)
            End If
        End If
        Exit Sub

    End Sub

    Private Sub mnuCancel_Click()
        Me.Close()
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = strFile
        frmInputFileInfo.Show()
    End Sub

    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.PrintForm1.Print()
        Exit Sub
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        Dim CurrentListViewIndex As Short
        ' A value its box refuses, such as an elevation too wide for its columns, is not saved.
        If Not Me.ValidateChildren() Then Exit Sub
        Try
            ' The selected index is captured before saving, so the same row can be reselected and
            ' scrolled into view after the form is closed and shown again.
            CurrentListViewIndex = Me.ListView2.SelectedItems.Item(0).Index
            ExistingFile = strFile
            ' Save is called before SaveSTRfile, which reads file number 2 and writes file number
            ' 1 and expects both to be open.
            Call Save(ExistingFile)
            SaveSTRfile(False)
            ' Once the structure file has been written, any leftover temporary_file is removed.
            If My.Computer.FileSystem.FileExists(temporary_file) Then
                My.Computer.FileSystem.DeleteFile(temporary_file)
            End If
            Me.Close()
            Me.Show()
            Me.ListView2.Items.Item(CurrentListViewIndex).Selected = True
            Me.ListView2.SelectedItems.Item(0).EnsureVisible()
        Catch exc As Exception
            ' Closing both file numbers releases whatever Save or SaveSTRfile left open when the
            ' exception was thrown.
            FileClose(1)
            FileClose(2)
            MsgBox("Error - " & exc.Message & "  Current STR file may be unusable.")
        End Try
    End Sub

    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        Dim CurrentListViewIndex As Short
        Dim locToFile As String

        CurrentListViewIndex = Me.ListView2.SelectedItems.Item(0).Index
        If Not Me.ValidateChildren() Then Exit Sub
        On Error GoTo mnuSaveAs_Click_Error

Retry:
3300:
        With Me.CommonDialog1Save
            .Filter = "Structure File (*.str)|*.str|All Files (*.*)|*.*"
            .FilterIndex = 1
            .FileName = ""
            ' With the overwrite prompt off, the dialog does not itself ask about replacing an
            ' existing file.
            .OverwritePrompt = False
        End With

        On Error GoTo mnuSaveAs_Click_Error
        CommonDialog1Save.InitialDirectory = datapath
        CommonDialog1Save.Title = "Save Structure Station File"
        Dim CancelCheck As DialogResult = CommonDialog1Save.ShowDialog()
        If CancelCheck = Windows.Forms.DialogResult.Cancel Then
            ' A cancelled dialog jumps to the error label while Err.Number is 0, so neither branch
            ' there runs and the sub ends quietly.
            GoTo mnuSaveAs_Click_Error
        End If

        locToFile = CommonDialog1Save.FileName
        ' A reserved name sends the user back to the dialog, and this repeats until an allowed
        ' name is chosen or the dialog is cancelled.
        ReserveCheck((locToFile))
        If flgFN = 1 Then
            MsgBox("Reserved Filename - Select a different filename.")
            GoTo Retry
        End If

        ExistingFile = strFile
        NewFileName = CommonDialog1Save.FileName
        Call SaveAs(ExistingFile, NewFileName)
        ' flgReplace of 0 after SaveAs returns to the file dialog without changing strFile. Only
        ' when the copy goes ahead does strFile become the new name.
        If flgReplace = 0 Then
            GoTo Retry
        End If
        strFile = NewFileName
        ' Passing True also opens frmScenSave once the file is closed, after scenfl has been set
        ' to the new file name.
        SaveSTRfile(True)
        If My.Computer.FileSystem.FileExists(temporary_file) Then
            My.Computer.FileSystem.DeleteFile(temporary_file)
        End If
        Me.Close()
        Me.Show()
        Me.ListView2.Items.Item(CurrentListViewIndex).Selected = True
        Me.ListView2.SelectedItems.Item(0).EnsureVisible()
        Exit Sub

mnuSaveAs_Click_Error:
        If Err.Number = 32755 Then
            FileClose(1)
            FileClose(2)
            Exit Sub
        End If
        If Err.Number > 0 Then
            FileClose(1)
            FileClose(2)
            MsgBox("Error - " & Err.Description)
        End If
    End Sub

    ''' <summary>
    ''' Padding rule: for the left-aligned fields, one space is added per count from the text length
    ''' up to the top value, giving 20 columns for county, 8 for HUC and 6 for latitude. For
    ''' example, a 5-character county gets 15 spaces. Text already at or beyond the width is stored
    ''' unchanged.
    ''' </summary>
    Public Sub SaveSTRfile(ByRef SaveRCU As Boolean)

        Dim istr As Short
        Dim lung As Short
        Dim isub, ih As Short
        Dim tstr As String

        temp1 = Me.txtCounty.Text
        For ih = Len(Me.txtCounty.Text) To 19
            temp1 = temp1 & " "
        Next ih
        StrLoc1(selid) = temp1
        temp1 = Me.txtHuc.Text
        For ih = Len(Me.txtHuc.Text) To 7
            temp1 = temp1 & " "
        Next
        StrLoc2(selid) = temp1
        temp1 = Me.txtLatitude.Text
        For ih = Len(Me.txtLatitude.Text) To 5
            temp1 = temp1 & " "
        Next ih
        StrLat(selid) = temp1
        ' A blank elevation becomes nine spaces. Otherwise it is formatted to two decimals and
        ' right-aligned in nine columns, so 1523.5 becomes "1523.50" with two leading spaces.
        If Trim(Me.txtElevation.Text) = "" Then
            temp1 = Space(9)
        Else
            temp1 = VB6.Format(Val(Me.txtElevation.Text), "0.00")
            temp1 = Space(9 - Len(temp1)) & temp1
        End If
        StrElev(selid) = temp1

        ' Capacity is right-aligned instead: one leading space is added per count from its length
        ' up to 7, so "0.1500" (6 characters) gets two spaces and fills 8 columns.
        temp1 = Me.txtSMCap.Text
        For ih = Len(Me.txtSMCap.Text) To 7
            temp1 = " " & temp1
        Next
        StrSoil(selid) = temp1

        ' Leading lines that begin with "#" are copied through unchanged. The first other line is
        ' read and dropped, and if the input ends while still in comment lines, the jump skips the
        ' record loop altogether.
        Do
            If EOF(2) Then GoTo SaveSTRfile_Close
            Dim thold As String = LineInput(2)
            If Mid(thold, 1, 1) <> "#" Then Exit Do
            PrintLine(1, thold)
        Loop



        ' Every structure is written from the arrays in index order: its main record first, then
        ' one secondary record for each entry counted by NumWts. The count must parse as an
        ' integer.
        For istr = 1 To NumStr
            tstr = ""
            If CreateMainSTRRecord1(istr, tstr) Then
                PrintLine(1, tstr)
            Else
                ' A failed record build closes both files and stops writing, so the output holds
                ' only the lines written so far.
                MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.")
                FileClose(1)
                FileClose(2)
                Exit Sub
            End If
            For isub = 1 To Integer.Parse(NumWts(istr))
                If CreateSecondarySTRRecord(istr, isub, tstr) Then
                    PrintLine(1, tstr)
                Else
                    MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.")
                    FileClose(1)
                    FileClose(2)
                    Exit Sub
                End If
            Next isub
        Next istr

SaveSTRfile_Close:
        FileClose(1)
        FileClose(2)
        scenfl = strFile
        If SaveRCU = True Then
            frmScenSave.ShowDialog()
        End If
        Exit Sub

    End Sub

    Private Sub txtCounty_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCounty.TextChanged
        ' Each edit goes straight into the array slot for the current selid, so a switch to
        ' another row keeps the change in memory even without saving.
        StrLoc1(selid) = txtCounty.Text
        If iedit = 1 Then iedit = 0
    End Sub

    Private Sub txtHuc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHuc.TextChanged
        StrLoc2(selid) = txtHuc.Text
        If iedit = 1 Then iedit = 0
    End Sub

    Private Sub txtLatitude_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLatitude.TextChanged
        StrLat(selid) = txtLatitude.Text
        If iedit = 1 Then iedit = 0
    End Sub

    Private Sub txtSMCap_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMCap.TextChanged
        StrSoil(selid) = txtSMCap.Text
        If iedit = 1 Then iedit = 0
    End Sub

    Public Function str3(ByRef str1 As String, ByRef pl As Short) As String
        Dim i, i1 As Short
        ' Val keeps only the leading numeric part of the string, and the result is then
        ' left-padded to pl characters. For example, str3("12.50", 6) gives "12.5" with two spaces
        ' in front, and a result already pl or more wide is returned unpadded.
        str3 = CStr(Val(str1))
        If Len(Trim(CStr(str3))) < pl Then
            For i = 1 To (pl - Len(Trim(CStr(str3))))
                str3 = " " & str3
            Next
        End If
    End Function

    Public Sub DisplayStructureDiversionData()

        Dim yearFlag As Short
        If presw = 1 Then
            yearFlag = ddhYrFlg
        Else
            yearFlag = pvhYrFlg
        End If
        Dim rows() As DataRow
        Dim tempDT As New DataTable
        ' The clone copies only the table's columns. The selected rows are imported into it so the
        ' grid edits a copy, and DDHFileData stays untouched unless the user saves.
        tempDT = DDHFileData.Clone

        ' The structure ID is the trimmed first 12 characters of Str_IDName. Apostrophes are
        ' doubled for the DataTable filter syntax, so 12'A becomes 12''A inside the quotes.
        rows = DDHFileData.Select("Structure='" & Replace(Trim(Mid(Str_IDName(selid), 1, 12)), "'", "''") & "'")
        Dim iii As Short
        If rows.Length = 0 Then
            MyMsgBoxPrompt = "Error:  Selected structure is missing from the historical surface water diversion file (*.ddh)."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check DDH file"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        Else
            For iii = 0 To rows.Length - 1
                tempDT.ImportRow(rows(iii))
            Next
        End If

        Dim d1 As New MonthlyEditableGrid
        Select Case presw

            Case 1
                d1.Label1String = "Historical Surface Water Diversions for Structure: " & Str_IDName(selid)
                d1.Label2String = "File Header:"
                d1.Label3String = histcom
                d1.WindowTitleString = "StateCU - Historical Surface Water Diversion Data"

            Case 2
                d1.Label1String = "Estimated Pumping Volumes for Structure: " & Str_IDName(selid)
                d1.Label2String = "File Header:"
                d1.Label3String = histcom
                d1.WindowTitleString = "StateCU - Historical Pumping Volume Data"

            Case Else
                MyMsgBoxPrompt = "Internal Error:  Invalid value of presw in histdiv. Contact StateCU developer."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check frmStrucInfo routine"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Stop
        End Select

        d1.SetDataSource(tempDT)
        d1.ShowDialog()
        ' On save, the original rows are removed, the edited copies are imported in their place,
        ' and then the whole table is written out again.
        If d1.SaveMe Then
            Dim rc As DataRowCollection = DDHFileData.Rows
            For iii = 0 To rows.Length - 1
                rc.Remove(rows(iii))
            Next

            For Each dr1 As DataRow In tempDT.Rows
                DDHFileData.ImportRow(dr1)
            Next

            Dim NewCommentRecords(6) As String
            NewCommentRecords(0) = "# File modified by..."
            NewCommentRecords(1) = "# program:   " & My.Application.Info.Title.ToString & " " & My.Application.Info.Version.ToString
            NewCommentRecords(2) = "# user:      " & GetUserName()
            NewCommentRecords(3) = "# date:      " & Date.Now
            NewCommentRecords(4) = "# host:      " & Environment.MachineName
            NewCommentRecords(5) = "# directory: " & datapath
            NewCommentRecords(6) = "# "

            Dim rows1() As DataRow
            ' An empty filter selects every row, sorted by Year and then Structure, and that order
            ' is the order in which the file is written. The new comment lines are passed
            ' alongside the file's existing comments and header.
            rows1 = DDHFileData.Select("", "Year, Structure")
            CreateMonthlySingleStructureFileFromDataTable(ddhfile, NewCommentRecords, DDHFileCommentRecords, DDHFileHeaderRecord, rows1)

        End If
        d1.Dispose()

    End Sub

    ''' <summary>
    ''' Blank is accepted. An out-of-range or non-numeric value shows a message and refocuses the
    ''' box; a value too high or not a number also keeps the focus there (e.Cancel), while one
    ''' below the range, such as the -999 marker, may be left.
    ''' </summary>
    Private Sub txtLatitude_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLatitude.Validating
        ' Whitespace-only text is cleared to empty and accepted. This turns a displayed
        ' missing-value blank into an empty box, which SaveSTRfile later pads to full width.
        If Trim(Me.txtLatitude.Text) = "" Then
            Me.txtLatitude.Text = ""
            Exit Sub
        End If
        Dim x As Single
        ' Single.TryParse uses the current culture's number format. The range bounds are
        ' inclusive, so 0 and 90 both pass.
        If Single.TryParse(Me.txtLatitude.Text, x) Then
            Select Case x
                Case Is < 0.0000000
                    MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
                    Me.txtLatitude.Focus()
                Case Is > 90
                    MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
                    e.Cancel = True
                    Me.txtLatitude.Focus()
            End Select
            Exit Sub
        Else
            MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
            e.Cancel = True
            Me.txtLatitude.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtElevation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtElevation.Validating
        If Trim(Me.txtElevation.Text) = "" Then
            Me.txtElevation.Text = ""
            Exit Sub
        End If
        Dim x As Single
        If Single.TryParse(Me.txtElevation.Text, x) Then
            Select Case x
                Case Is < -100.000
                    MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
                    Me.txtElevation.Focus()
                Case Is > 12000
                    MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
                    e.Cancel = True
                    Me.txtElevation.Focus()
            End Select
            Exit Sub
        Else
            MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
            e.Cancel = True
            Me.txtElevation.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtSMCap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSMCap.Validating
        If Trim(Me.txtSMCap.Text) = "" Then
            Me.txtSMCap.Text = ""
            Exit Sub
        End If
        Dim x As Single
        If Single.TryParse(Me.txtSMCap.Text, x) Then
            Select Case x
                Case Is < 0.0000
                    MsgBox("Soil moisture capacity (AWC) must be a number between 0 and 1.", MsgBoxStyle.Critical)
                    Me.txtSMCap.Focus()
                Case Is > 1.0000
                    MsgBox("Soil moisture capacity (AWC) must be a number between 0 and 1.", MsgBoxStyle.Critical)
                    e.Cancel = True
                    Me.txtSMCap.Focus()
            End Select
            Exit Sub
        Else
            MsgBox("Soil moisture capacity (AWC) must be a number between 0 and 1.", MsgBoxStyle.Critical)
            e.Cancel = True
            Me.txtSMCap.Focus()
            Exit Sub
        End If
    End Sub
End Class
