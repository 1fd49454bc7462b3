' Lets the wizard user search a remote StateCU web service for water structures, pick one from a
' grid and record it as the structure to work on before moving on to crop selection. The radio
' buttons and criteria grid on the left decide how GenerateStructureList queries the service. The
' results are filtered into the wizard_structure_list table and bound to the list grid. Continue
' copies the selected grid row into the table_list and structures tables of StateCUSourceDataSet,
' then opens the crop form either directly or after the diversion type dialog is accepted. Each
' method that calls the service builds its own client and logs in first, and closing the form with
' any result other than OK runs WizardExitEarly.
Imports System.Xml.XPath
Imports System.IO
Imports System.Data.OleDb
''' <summary>
''' This form allows a user to click on a structure to indicate that it is the one to calculate CU for.
''' </summary>
Partial Public Class WizardChooseStructureForm

    ''' <summary>
    ''' Validates that exactly one structure row is selected, writes it into StateCUSourceDataSet
    ''' and then decides how the wizard continues. With zero or several selected rows it only shows
    ''' a message and leaves the form open, because DialogResult stays None.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The Continue button's own DialogResult has set OK; only an accepted Continue below sets it
        ' again, so closing the window after a refusal still ends the wizard.
        Me.DialogResult = Windows.Forms.DialogResult.None

        If StructureListDataGridView.SelectedRows.Count = 0 Then
            'grid.SelectedRows returns a collection of the selected rows

            MsgBox("No structure selected.  Select a diversion structure from the list.")
        ElseIf StructureListDataGridView.SelectedRows.Count > 1 Then
            MsgBox("Too many structures selected.  Select only one diversion structure from the list.")
        Else
            Dim structureRow As DataRow
            Dim selectedGridRow As DataGridViewRow
            Dim List_Row As DataRow
            ' Registers a table_list entry named structures ahead of the structure row itself.
            ' Both rows are added before the branch below, so they remain in the data set even
            ' when the diversion type dialog is refused and the form closes as Cancel.
            List_Row = StateCUSourceDataSet.Tables("table_list").NewRow


            List_Row("name") = "structures"
            List_Row("note") = "structure file created by StateCU wizard"


            StateCUSourceDataSet.Tables("table_list").Rows.Add(List_Row)

            ' Builds the single structures row from the selected grid row's cells. String columns
            ' fall back to an empty string when a cell value is Nothing, and the numeric columns
            ' fall back to 0.0.
            structureRow = StateCUSourceDataSet.Tables("structures").NewRow
            'always set it to 1 provided the import file is non-existent.  It will end up being the 'master' file, so should be pretty well indexed.
            structureRow.Item("structure_index") = 1
            If StructureListDataGridView.SelectedRows(0).Cells("wdid").Value Is Nothing Then
                'Key in db is non-nullable, so have to put something in.
                structureRow.Item("wdid") = "Field1"

            Else
                structureRow.Item("wdid") = StructureListDataGridView.SelectedRows(0).Cells("wdid").Value
            End If

            ' Name, region1 and region2 follow the same rule: a cell value of Nothing becomes an
            ' empty string, and anything else is copied as is.
            If StructureListDataGridView.SelectedRows(0).Cells("name").Value Is Nothing Then
                structureRow.Item("name") = ""
            Else
                structureRow.Item("name") = StructureListDataGridView.SelectedRows(0).Cells("name").Value
            End If

            If StructureListDataGridView.SelectedRows(0).Cells("region1").Value Is Nothing Then
                structureRow.Item("region1") = ""
            Else
                structureRow.Item("region1") = StructureListDataGridView.SelectedRows(0).Cells("region1").Value
            End If

            If StructureListDataGridView.SelectedRows(0).Cells("region2").Value Is Nothing Then
                structureRow.Item("region2") = ""
            Else
                structureRow.Item("region2") = StructureListDataGridView.SelectedRows(0).Cells("region2").Value
            End If

            ' Nothing, DBNull and the value -999.0 all become 0.0, so a row whose elevation is
            ' -999.0 is saved with 0.0, while 1650.5 would be copied unchanged. Latitude and
            ' longitude below use the same three-way rule.
            If StructureListDataGridView.SelectedRows(0).Cells("elevation").Value Is Nothing OrElse IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("elevation").Value) Then
                structureRow.Item("elevation") = 0.0
            ElseIf StructureListDataGridView.SelectedRows(0).Cells("elevation").Value = -999.0 Then
                structureRow.Item("elevation") = 0.0
            Else
                structureRow.Item("elevation") = StructureListDataGridView.SelectedRows(0).Cells("elevation").Value
            End If

            If StructureListDataGridView.SelectedRows(0).Cells("latitude").Value Is Nothing OrElse IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("latitude").Value) Then
                structureRow.Item("latitude") = 0.0
            ElseIf StructureListDataGridView.SelectedRows(0).Cells("latitude").Value = -999.0 Then
                structureRow.Item("latitude") = 0.0
            Else
                structureRow.Item("latitude") = StructureListDataGridView.SelectedRows(0).Cells("latitude").Value
            End If

            If StructureListDataGridView.SelectedRows(0).Cells("longitude").Value Is Nothing OrElse IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("longitude").Value) Then
                structureRow.Item("longitude") = 0.0
            ElseIf StructureListDataGridView.SelectedRows(0).Cells("longitude").Value = -999.0 Then
                structureRow.Item("longitude") = 0.0
            Else
                structureRow.Item("longitude") = StructureListDataGridView.SelectedRows(0).Cells("longitude").Value
            End If

            ' The station count and water content start at zero here, and nothing on this form
            ' sets them otherwise.
            structureRow.Item("climate_station_count") = 0
            structureRow.Item("avail_water_content") = 0.0



            StateCUSourceDataSet.Tables("structures").Rows.Add(structureRow)

            ' The row is captured before any dialog opens so that its WDID can be handed to the
            ' diversion type form.
            selectedGridRow = StructureListDataGridView.SelectedRows(0)
            ' When RadioButton1 is checked, the crop form is shown without further input. Setting
            ' DialogResult to OK before Close lets FormClosed skip WizardExitEarly. Load enables
            ' RadioButton1 and RadioButton2 only when the diversion data option is on.
            If RadioButton1.Checked = True Then
                WizardChooseCropForm.Show()
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                Dim iCount As Integer
                Dim formDivTypeSelectionForm As StructureDiversionTypesSelectionForm
                iCount = 0
                iCount = iCount + 1
                ' Otherwise the diversion type form, opened modally for this WDID, must be
                ' accepted with OK for the wizard to continue. Any other result ends in Cancel,
                ' which FormClosed turns into an early wizard exit.
                formDivTypeSelectionForm = New StructureDiversionTypesSelectionForm
                formDivTypeSelectionForm.WDID = selectedGridRow.Cells("WDID").Value

                'show it modally
                If formDivTypeSelectionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    WizardChooseCropForm.Show()
                    DialogResult = DialogResult.OK
                    Me.Close()
                Else
                    DialogResult = DialogResult.Cancel
                    Me.Close()
                End If

                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' Cancel sets DialogResult to Cancel so that FormClosed runs WizardExitEarly.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#Region "Wizard Done As User Selects Controller"
    ''' <summary>
    ''' Runs on every close, however it happens. Only a close with DialogResult OK, set by an
    ''' accepted Continue, avoids WizardExitEarly, so the Cancel button and the window's own close
    ''' both end the wizard.
    ''' </summary>
    Private Sub WizardChooseStructureForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then

        Else
            WizardExitEarly()
        End If
    End Sub
#End Region

#Region "Initialization and Code Below"

    ''' <summary>
    ''' Prepares the form in this order: log in to the service, set fonts and tooltips, apply the
    ''' two wizard options read from wizard_options_selected, then pick the default search settings
    ''' and fill the structure list once.
    ''' </summary>
    Private Sub WizardChooseStructureForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        Dim cropRows() As DataRow
        Dim divRows() As DataRow
        Dim str As statecui.us.co.state.zalmenex.www.StateCU = New statecui.us.co.state.zalmenex.www.StateCU
        Dim authHeader As statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
        Dim loginObject As New statecui.us.co.state.zalmenex.www.Login

        authHeader = New statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
        ' Logs in with the stored credentials and copies the returned user number and session id
        ' into the header, so calls made on this client carry it. Each method that queries the
        ' service repeats this on its own client.
        loginObject = str.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        authHeader.UserNum = loginObject.userNum
        authHeader.SessionID = loginObject.sessionId.ToString
        'assign the authHeader object to the StateCU Web Service
        str.HbAuthenticationHeaderValue = authHeader

        With SearchCriteriaDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With

        With StructureListDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With

        ToolTip1.SetToolTip(NameRadioButton, "Select this to narrow the structure list to ditches with names containing the string to the right, limited to the geographic area selected below.")
        ToolTip1.SetToolTip(IDRadioButton, "Select this to narrow the structure list to ditches with the exact WDID to the right, limited to the geographic area selected below.")
        ToolTip1.SetToolTip(SearchCriteriaTextBox, "Enter a partial structure name or full WDID. If left blank it will attempt get all structures, but may result in long query times and might fail if the list is too large.")
        ToolTip1.SetToolTip(GenerateStructureListButton, "Press this button to generate the structure list on the right using the search criteria specified on the left.")
        ToolTip1.SetToolTip(CountyRadioButton, "Limit the structure list to the county(s) selected to the right.")
        ToolTip1.SetToolTip(DivisionRadioButton, "Limit the structure list to the division(s) selected to the right.")
        ToolTip1.SetToolTip(DistrictRadioButton, "Limit the structure list to the district(s) selected to the right.")
        ToolTip1.SetToolTip(NoneRadioButton, "Do not limit the structure list to any geographic area. Results are statewide.")
        ToolTip1.SetToolTip(SearchCriteriaDataGridView, "Select one or more.")
        ToolTip1.SetToolTip(StructureListDataGridView, "Select one structure from the list. Press the green arrow to refresh the list. Additional structure information can be seen and uniquely coded historical diversions can be selected using the buttons below the list.")
        ToolTip1.SetToolTip(StructureViewInfoButton, "View additional structure information and monthly historical diversions (total through structure).")
        ToolTip1.SetToolTip(OK_Button, "Save the selected structure and proceed to the Wizard crop selection form.")
        ToolTip1.SetToolTip(Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")

        ' Each Select returns the rows whose name matches. The code below reads element 0 of both
        ' arrays, so wizard_options_selected must hold a row for each option name or the indexing
        ' fails.
        cropRows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'use_data_source_crop_data'")
        divRows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'use_data_source_diversion_data'")

        ' When either data source option is on, the list grid becomes read-only with no new-row
        ' line, so users can only pick service results. When both are off, users may type their
        ' own rows, which CellValidating then checks.
        If cropRows(0)("value_boolean") Or divRows(0)("value_boolean") Then

            StructureListDataGridView.AllowUserToAddRows = False
            StructureListDataGridView.ReadOnly = True
        Else
            StructureListDataGridView.AllowUserToAddRows = True
            StructureListDataGridView.ReadOnly = False
        End If

        ' With the diversion data option on, Button1 (which opens DiversionDataPreviewForm) and
        ' the two continuation radio buttons are enabled and shown. With it off, they are disabled
        ' and hidden, and Label6 is shown instead.
        If CType(divRows(0)("value_boolean"), Boolean) = True Then
            Button1.Enabled = True
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True

            Button1.Visible = True
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            Label6.Visible = False
        Else
            Button1.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False

            Button1.Visible = False
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            Label6.Visible = True
        End If

        Me.Cursor = Cursors.Default

        ' Order matters here. Checking NameRadioButton fires its handler, which clears the text
        ' box. Checking DistrictRadioButton fires a handler that loads water districts into the
        ' criteria grid and selects the first row. The text is set last so it survives, and the
        ' handlers fire only when the checked state actually changes.
        NameRadioButton.Checked = True
        DistrictRadioButton.Checked = True
        SearchCriteriaTextBox.Text = "Riverside"

        ' The first list is therefore a name search for the preset text within the first water
        ' district listed in the criteria grid.
        Call GenerateStructureList()
    End Sub
#End Region

#Region "Structure List"

    ''' <summary>
    ''' Queries the service for structures according to the search mode (name or WDID), the text box
    ''' and the geographic scope, then refills wizard_structure_list and rebinds the list grid. Any
    ''' exception from a query call is caught and treated like a missing result, which leads to a
    ''' message instead of a new list.
    ''' </summary>
    Private Sub GenerateStructureList()

        Dim str As statecui.us.co.state.zalmenex.www.StateCU = New statecui.us.co.state.zalmenex.www.StateCU
        Dim authHeader As statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
        Dim loginObject As New statecui.us.co.state.zalmenex.www.Login

        'No current clean way to get around this.
        'Login object isn't provided in GetWaterDistricts query,
        'and can't typecast and send an AuthenticationHeader to a string in GetWaterDistricts query.
        'Therefore, have to login, build the AuthHeader, login again with username and password on search,
        'and then send the AuthHeader on the query.
        authHeader = New statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
        loginObject = str.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        authHeader.UserNum = loginObject.userNum
        authHeader.SessionID = loginObject.sessionId.ToString
        'assign the authHeader object to the StateCU Web Service
        str.HbAuthenticationHeaderValue = authHeader

        Dim structures() As statecui.us.co.state.zalmenex.www.[Structure]
        Dim table As New DataTable

        Me.Cursor = Cursors.WaitCursor

        'Disassociate grid data with data table so rows can be deleted
        StructureListDataGridView.DataSource = Nothing

        ' In name mode, a blank or * text box means no name filter, so each scope queries by
        ' region alone. With None as the scope there is no region either, so no query is made.
        If NameRadioButton.Checked Then

            Select Case SearchCriteriaTextBox.Text
                Case "", "*"

                    ' The criteria grid may have a focused cell without a full row selected. In
                    ' that case the cell's row is selected so that SelectedRows(0) can be read;
                    ' with no cell at all, the method returns before querying.
                    If CountyRadioButton.Checked Then

                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub
                                Else
                                    .Rows(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        Dim countyToPass As String
                        ' County queries take only the county value, so any text in the box plays
                        ' no part. The county handler also clears and disables the text box.
                        countyToPass = SearchCriteriaDataGridView.SelectedRows(0).Cells("county").Value

                        Try
                            structures = str.GetStructureList_County(countyToPass)
                        Catch ex2 As Exception
                            structures = Nothing
                        End Try

                    ElseIf DivisionRadioButton.Checked Then

                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub
                                Else
                                    .Rows(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        Dim divToPass As Integer
                        divToPass = SearchCriteriaDataGridView.SelectedRows(0).Cells("ID").Value

                        Try
                            ' Division scope uses the name query with the division id first and 0
                            ' for the district. The final 3 is passed unchanged in every name
                            ' query in this method.
                            structures = str.GetStructureList_StructName(divToPass, 0, "", 3)
                        Catch ex2 As Exception
                            structures = Nothing
                        End Try

                    ElseIf DistrictRadioButton.Checked Then

                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub
                                Else
                                    .Rows(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        Dim wdToPass As Integer
                        wdToPass = SearchCriteriaDataGridView.SelectedRows(0).Cells("wd").Value

                        Try
                            ' A blank name in district scope uses the per-district query. With
                            ' text, the name query further down is used instead, with 0 for the
                            ' division and the district number second.
                            structures = str.GetStructureList_WD(wdToPass)
                        Catch ex2 As Exception
                            structures = Nothing
                        End Try

                    ElseIf NoneRadioButton.Checked Then
                        structures = Nothing
                    Else
                        'more case statements might eventually be available, but that is about it.
                        structures = Nothing
                    End If

                Case Else

                    ' Non-blank text offers the same scope choices, now passing the text as a name
                    ' filter wherever the query takes one. County scope still ignores it.
                    If CountyRadioButton.Checked Then

                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub
                                Else
                                    .Rows(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        Dim countyToPass As String
                        countyToPass = SearchCriteriaDataGridView.SelectedRows(0).Cells("county").Value

                        Try
                            structures = str.GetStructureList_County(countyToPass)
                        Catch ex2 As Exception
                            structures = Nothing
                        End Try

                    ElseIf DivisionRadioButton.Checked Then

                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub
                                Else
                                    .Rows(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        Dim divToPass As Integer
                        divToPass = SearchCriteriaDataGridView.SelectedRows(0).Cells("ID").Value

                        Try
                            structures = str.GetStructureList_StructName(divToPass, 0, SearchCriteriaTextBox.Text, 3)
                        Catch ex2 As Exception
                            structures = Nothing
                        End Try

                    ElseIf DistrictRadioButton.Checked Then

                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub
                                Else
                                    .Rows(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        Dim wdToPass As Integer
                        wdToPass = SearchCriteriaDataGridView.SelectedRows(0).Cells("wd").Value

                        Try
                            structures = str.GetStructureList_StructName(0, wdToPass, SearchCriteriaTextBox.Text, 3)
                        Catch ex2 As Exception
                            structures = Nothing
                        End Try

                    ElseIf NoneRadioButton.Checked Then

                        Try
                            ' Statewide name search, with 0 for both the division and the
                            ' district.
                            structures = str.GetStructureList_StructName(0, 0, SearchCriteriaTextBox.Text, 3)
                        Catch ex2 As Exception
                            structures = Nothing
                        End Try

                    Else
                        'more case statements might eventually be available, but that is about it.
                        structures = Nothing
                    End If
            End Select

        ElseIf IDRadioButton.Checked Then
            ' In WDID mode, IDRadioButton's handler has already set the scope to None and disabled
            ' the scope group. Blank or * text goes to the statewide name query with that text;
            ' anything else is looked up as a WDID exactly as typed.
            Select Case SearchCriteriaTextBox.Text

                Case "", "*"

                    Try
                        structures = str.GetStructureList_StructName(0, 0, SearchCriteriaTextBox.Text, 3)
                    Catch ex4 As Exception
                        structures = Nothing
                    End Try

                Case Else

                    Try
                        structures = str.GetStructureList_WDID(SearchCriteriaTextBox.Text)
                    Catch ex4 As Exception
                        structures = Nothing
                    End Try


            End Select
        Else
            structures = Nothing
        End If

        ' A thrown or failed query, None scope with a blank name, or an unknown mode all land
        ' here; wizard_structure_list then keeps its previous rows. An empty but non-null array
        ' goes to the other branch and leaves the list empty.
        If structures Is Nothing Then
            MessageBox.Show("Unable to acquire a structure list from HydroBase using selected parameters. Please try again.")
        Else
            'Clear the table so old wdid searches don't carry forward
            Dim structuresTable As DataTable
            structuresTable = StateCUDataSet.Tables("wizard_structure_list")
            structuresTable.Clear()

            Dim i As Integer
            Dim structureType As String


            ' Only structures whose type, compared in lower case, is ditch, pipeline or pump
            ' become rows. For example, a result of five items with two of some other type yields
            ' three rows. Every column filled here must exist in wizard_structure_list.
            For i = 0 To structures.Length - 1
                structureType = LCase(structures(i).structureType)


                Dim row As DataRow
                Select Case structureType
                    Case "ditch", "pipeline", "pump"

                        row = structuresTable.NewRow
                        row("wdid") = structures(i).wdid
                        row("name") = structures(i).structureName
                        row("region1") = structures(i).county
                        row("region2") = "" 'blank because basins will be different.  If needed, come up with a list of basins for the structures to choose from
                        row("elevation") = structures(i).elev
                        row("latitude") = structures(i).latdecdeg
                        row("longitude") = structures(i).longdecdeg
                        row("division") = structures(i).div

                        structuresTable.Rows.Add(row)

                    Case Else
                        'more case statements might eventually be available, but that is about it.

                End Select
            Next i

            ' dgv_ready is false while the grid is rebound and its columns are reshaped, so
            ' CellValidating skips its checks during that work.
            dgv_ready = False

            With StructureListDataGridView
                .DataSource = StateCUDataSet.Tables("wizard_structure_list")

                ' All columns are hidden first, then only WDID, Name and Div are shown.
                ' OK_Button_Click still reads the hidden region and coordinate cells by name.
                For Each column As DataGridViewColumn In .Columns
                    column.Visible = False
                Next column

                With .Columns("wdid")
                    .Visible() = True
                    .Width() = 80
                    .HeaderText() = "WDID"
                    .DisplayIndex() = 0
                End With

                With .Columns("name")
                    .Visible() = True
                    .Width() = 220
                    .HeaderText() = "Name"
                    .DisplayIndex() = 1
                End With

                With .Columns("division")
                    .Visible() = True
                    .Width() = 30
                    .HeaderText() = "Div"
                    .DisplayIndex() = 3
                End With

            End With

            dgv_ready = True

        End If

        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' The wait cursor is also reset here after the call, which covers the early returns in
    ''' GenerateStructureList that skip its own reset at the end.
    ''' </summary>
    Private Sub GenerateStructureListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateStructureListButton.Click
        Me.Cursor = Cursors.WaitCursor

        Call GenerateStructureList()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens a modeless StructureDataPreviewForm for the selected structure. If only cells are
    ''' selected, their rows are selected first; with more than one row selected, nothing opens.
    ''' </summary>
    Private Sub StructureViewInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StructureViewInfoButton.Click
        With StructureListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then
                    Exit Sub
                Else
                    For Each dgCell As DataGridViewCell In .SelectedCells
                        .Rows(dgCell.RowIndex).Selected = True
                    Next
                End If
            End If

            If .SelectedRows.Count > 1 Then

            Else

                Dim frmStructure() As StructureDataPreviewForm
                Dim row As DataGridViewRow
                Dim iCount As Integer

                ' ReDim takes an upper bound, so one selected row gives slots 0 and 1. The counter
                ' is incremented before use, so the form lands in slot 1.
                ReDim frmStructure(.SelectedRows.Count)

                iCount = 0

                Me.Cursor = Cursors.WaitCursor
                For Each row In .SelectedRows
                    iCount += 1
                    frmStructure(iCount) = New StructureDataPreviewForm
                    frmStructure(iCount).WDID = row.Cells("WDID").Value
                    frmStructure(iCount).Show()
                Next row
                Me.Cursor = Cursors.Default

            End If


        End With
    End Sub

    ''' <summary>
    ''' Handles Button1, which Load shows only with the diversion data option on. It opens
    ''' DiversionDataPreviewForm for the selected structure, following the same selection rules as
    ''' StructureViewInfoButton_Click.
    ''' </summary>
    Private Sub StructureDivTotalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        With StructureListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then
                    Exit Sub
                Else
                    For Each dgCell As DataGridViewCell In .SelectedCells
                        .Rows(dgCell.RowIndex).Selected = True
                    Next
                End If
            End If

            If .SelectedRows.Count > 1 Then

            Else

                Dim frmStructure() As DiversionDataPreviewForm
                Dim row As DataGridViewRow
                Dim iCount As Integer

                ReDim frmStructure(.SelectedRows.Count)

                iCount = 0

                Me.Cursor = Cursors.WaitCursor
                For Each row In .SelectedRows
                    iCount += 1
                    frmStructure(iCount) = New DiversionDataPreviewForm
                    frmStructure(iCount).WDID = row.Cells("WDID").Value
                    frmStructure(iCount).Show()
                Next row
                Me.Cursor = Cursors.Default

            End If


        End With
    End Sub

#End Region

#Region "Grid detail"

    ''' <summary>
    ''' CheckedChanged fires both for the button losing the check and for the one gaining it, and
    ''' the If limits the work to the newly checked one. County scope loads the county list from the
    ''' service, then clears and disables the text box because county queries take no name.
    ''' </summary>
    Private Sub CountyRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountyRadioButton.CheckedChanged
        If CountyRadioButton.Checked Then
            Dim str As statecui.us.co.state.zalmenex.www.StateCU = New statecui.us.co.state.zalmenex.www.StateCU
            Dim authHeader As statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
            Dim loginObject As New statecui.us.co.state.zalmenex.www.Login

            'No current clean way to get around this.
            'Login object isn't provided in GetWaterDistricts query,
            'and can't typecast and send an AuthenticationHeader to a string in GetWaterDistricts query.
            'Therefore, have to login, build the AuthHeader, login again with username and password on search,
            'and then send the AuthHeader on the query.
            authHeader = New statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
            loginObject = str.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
            authHeader.UserNum = loginObject.userNum
            authHeader.SessionID = loginObject.sessionId.ToString
            'assign the authHeader object to the StateCU Web Service
            str.HbAuthenticationHeaderValue = authHeader

            Me.Cursor = Cursors.WaitCursor

            SearchCriteriaDataGridView.Enabled = True
            'Need to dissocate before rows can be added and deleted
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Clear()
            SearchCriteriaTextBox.Enabled = False

            Dim counties() As statecui.us.co.state.zalmenex.www.County

            counties = str.GetColoradoCounties()

            With SearchCriteriaDataGridView
                ' The service's county array is bound directly and only its county column is
                ' shown. GenerateStructureList reads that same cell by name.
                .DataSource = counties

                For Each column As DataGridViewColumn In .Columns
                    column.Visible = False
                Next column

                With .Columns("county")
                    .Visible() = True
                    .Width() = 120
                    .HeaderText() = "Name"
                    .DisplayIndex() = 0
                End With

                'selected default row presented to user
                If .Rows.Count > 0 Then
                    ' This preselection lets GenerateStructureList query right after a scope
                    ' change, without the user clicking a row first.
                    .Rows(0).Selected() = True
                End If

            End With

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Division scope needs no service call: the seven divisions come from a local table.
    ''' GenerateStructureList passes the ID column as the division number, so selecting Arkansas
    ''' passes 2.
    ''' </summary>
    Private Sub DivisionRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DivisionRadioButton.CheckedChanged
        If DivisionRadioButton.Checked Then
            Me.Cursor = Cursors.WaitCursor

            SearchCriteriaDataGridView.Enabled = True
            'Need to dissocaite before rows can be added and deleted
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Enabled = True

            Dim divTable As DataTable = New DataTable
            With divTable.Columns
                .Add("ID", GetType(Short))
                .Add("Name", GetType(String))
            End With

            divTable.Rows.Add(1, "South Platte")
            divTable.Rows.Add(2, "Arkansas")
            divTable.Rows.Add(3, "Rio Grande")
            divTable.Rows.Add(4, "Gunnison")
            divTable.Rows.Add(5, "Colorado")
            divTable.Rows.Add(6, "Yampa, White")
            divTable.Rows.Add(7, "San Juan")

            With SearchCriteriaDataGridView
                .DataSource = divTable

                For Each column As DataGridViewColumn In .Columns
                    column.Visible = False
                Next column

                With .Columns("ID")
                    .Visible() = True
                    .Width() = 30
                    .HeaderText() = "Div"
                    .DisplayIndex() = 0
                End With

                With .Columns("Name")
                    .Visible() = True
                    .Width() = 120
                    .HeaderText() = "Name"
                    .DisplayIndex() = 1
                End With

                'selected default row presented to user
                If .Rows.Count > 0 Then
                    .Rows(0).Selected() = True
                End If

            End With

            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub DistrictRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistrictRadioButton.CheckedChanged
        If DistrictRadioButton.Checked Then
            Dim str As statecui.us.co.state.zalmenex.www.StateCU = New statecui.us.co.state.zalmenex.www.StateCU
            Dim authHeader As statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
            Dim loginObject As New statecui.us.co.state.zalmenex.www.Login

            'No current clean way to get around this.
            'Login object isn't provided in GetWaterDistricts query,
            'and can't typecast and send an AuthenticationHeader to a string in GetWaterDistricts query.
            'Therefore, have to login, build the AuthHeader, login again with username and password on search,
            'and then send the AuthHeader on the query.
            authHeader = New statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
            loginObject = str.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
            authHeader.UserNum = loginObject.userNum
            authHeader.SessionID = loginObject.sessionId.ToString
            'assign the authHeader object to the StateCU Web Service
            str.HbAuthenticationHeaderValue = authHeader

            Me.Cursor = Cursors.WaitCursor

            SearchCriteriaDataGridView.Enabled = True
            'Need to dissocaite before rows can be added and deleted
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Enabled = True

            Dim watDist() As statecui.us.co.state.zalmenex.www.WaterDistrict

            ' District scope fetches the water districts from the service and shows the wd,
            ' wd_name and div columns. GenerateStructureList reads the wd cell as an Integer.
            watDist = str.GetWaterDistricts()

            With SearchCriteriaDataGridView
                .DataSource = watDist

                For Each column As DataGridViewColumn In .Columns
                    column.Visible = False
                Next column

                With .Columns("wd")
                    .Visible() = True
                    .Width() = 30
                    .HeaderText() = "WD"
                    .DisplayIndex() = 0
                End With

                With .Columns("wd_name")
                    .Visible() = True
                    .Width() = 150
                    .HeaderText() = "Name"
                    .DisplayIndex() = 1
                End With

                With .Columns("div")
                    .Visible() = True
                    .Width() = 30
                    .HeaderText() = "Div"
                    .DisplayIndex() = 2
                End With

                'selected default row presented to user
                If .Rows.Count > 0 Then
                    .Rows(0).Selected() = True
                End If

            End With

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Name mode re-enables the scope group and clears the text, so a name or WDID typed before the
    ''' switch is lost.
    ''' </summary>
    Private Sub NameRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameRadioButton.CheckedChanged
        If NameRadioButton.Checked Then
            Me.Cursor = Cursors.WaitCursor

            SearchCriteriaTextBox.Enabled = True
            SearchCriteriaTextBox.Clear()

            NarrowSearchGroupBox.Enabled = True

            Label5.Text = "Enter a partial name or leave blank for all structures."

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' WDID mode forces None scope, which fires NoneRadioButton's handler to disable and unbind the
    ''' criteria grid. It then locks the scope group, matching GenerateStructureList, whose WDID
    ''' branch uses no region.
    ''' </summary>
    Private Sub IDRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDRadioButton.CheckedChanged
        If IDRadioButton.Checked Then
            Me.Cursor = Cursors.WaitCursor

            SearchCriteriaTextBox.Enabled = True
            SearchCriteriaTextBox.Clear()

            NoneRadioButton.Checked = True
            NarrowSearchGroupBox.Enabled = False

            Label5.Text = "Enter a seven digit WDID."

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' None scope leaves no region to pick, so the criteria grid is disabled and emptied and the
    ''' text box remains the only input.
    ''' </summary>
    Private Sub NoneRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneRadioButton.CheckedChanged
        If NoneRadioButton.Checked Then
            SearchCriteriaDataGridView.Enabled = False
            'Need to dissocaite before rows can be added and deleted
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens a modeless StructureDiversionTypesSelectionForm for one selected structure, following
    ''' the same selection rules as the preview buttons.
    ''' </summary>
    Private Sub SelectDiversionsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With StructureListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then
                    Exit Sub
                Else
                    For Each dgCell As DataGridViewCell In .SelectedCells
                        .Rows(dgCell.RowIndex).Selected = True
                    Next
                End If
            End If

            If .SelectedRows.Count > 1 Then

            Else

                Dim frmStructure() As StructureDiversionTypesSelectionForm
                Dim row As DataGridViewRow
                Dim iCount As Integer

                ReDim frmStructure(.SelectedRows.Count)

                iCount = 0

                For Each row In .SelectedRows
                    iCount += 1
                    frmStructure(iCount) = New StructureDiversionTypesSelectionForm
                    frmStructure(iCount).WDID = row.Cells("WDID").Value
                    frmStructure(iCount).Show()
                Next row

            End If


        End With

    End Sub

    ''' <summary>
    ''' Gates CellValidating. It is true by default and cleared only while GenerateStructureList
    ''' rebinds the list grid.
    ''' </summary>
    Private dgv_ready As Boolean = True
    ''' <summary>
    ''' Checks user edits only when the grid is editable, which Load allows when both data source
    ''' options are off. The checks are chosen by column position (0, 1 and 7), so they depend on
    ''' the column order of wizard_structure_list, not on the displayed order set through
    ''' DisplayIndex.
    ''' </summary>
    Private Sub StructureListDataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles StructureListDataGridView.CellValidating
        If StructureListDataGridView.ReadOnly Then
            Exit Sub
        ElseIf dgv_ready Then
            Select Case e.ColumnIndex
                Case 0
                    'wdid
                    check_wdid(e)
                Case 1
                    'name
                    check_name(e)
                Case 7
                    'div
                    check_div(e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Accepts only a whole number from 1 to 7. Blank text, or text that does not parse as a Short,
    ''' is refused, and a parsed value such as 0 or 8 fails the range test. Re-parsing as Single for
    ''' the comparison gives the same value as DivVal for any text that passed TryParse.
    ''' </summary>
    Private Shared Sub check_div(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim DivVal As Short = 0
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString) Then
            NotifyUserAndForceRedo("Please enter a division number (1-7)", newValue)
        ElseIf Not Short.TryParse(CStr(newValue.FormattedValue.ToString), DivVal) Then
            NotifyUserAndForceRedo("Please enter a division number (1-7)", newValue)
        Else
            If Single.Parse(newValue.FormattedValue.ToString) < 1 Then
                NotifyUserAndForceRedo("Please enter a division number (1-7)", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString) > 7 Then
                NotifyUserAndForceRedo("Please enter a division number (1-7)", newValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Names may be empty, but anything over 40 characters is refused, so a 41-character name
    ''' triggers the message.
    ''' </summary>
    Private Shared Sub check_name(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString) Then
            'can be empty
        ElseIf Len(newValue.FormattedValue.ToString) > 40 Then
            NotifyUserAndForceRedo("Error: Name too long.  Should be 40 characters or less.", newValue)
        End If
    End Sub

    ''' <summary>
    ''' A WDID is required and limited to 12 characters: 12 characters pass and 13 are refused.
    ''' </summary>
    Private Shared Sub check_wdid(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString) Then
            NotifyUserAndForceRedo("Error: A WDID value is required.", newValue)
        ElseIf Len(newValue.FormattedValue.ToString) > 12 Then
            NotifyUserAndForceRedo("Error: WDID too long.  Should be 12 characters or less.", newValue)
        End If
    End Sub

    ''' <summary>
    ''' Setting Cancel keeps the cell in edit mode with its current text, so the user cannot leave
    ''' it until the value passes.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        newValue.Cancel = True
    End Sub


#End Region

End Class
