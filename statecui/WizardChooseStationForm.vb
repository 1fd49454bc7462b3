''' <summary>
''' Lets the user search the HydroBase web service for climate stations, pick one to five of them,
''' and turn that choice into rows of the source dataset and output files for the StateCU wizard.
''' Radio-button handlers fill SearchCriteriaDataGridView with counties, divisions or districts.
''' GenerateStationList then combines that choice with the search mode and text box to fill
''' ClimateStationListDataGridView. OK_Button_Click adds climate_stations rows and writes the CLI
''' file; for a new-scenario run it also adds weighted crosswalk rows and writes the STR file, then
''' shows the time-period form. DialogResult is the shared flag that FormClosed reads to decide
''' whether closing leaves the wizard.
''' </summary>
Public Class WizardChooseStationForm

    ''' <summary>
    ''' Each selected grid row costs one GetStation_ID call on the session opened here.
    ''' station_index counts the rows added, so after the loop it equals the number of selected
    ''' rows. It then serves both as the STR station count and as the divisor for the crosswalk
    ''' weights.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim statecuws As New us.co.state.zalmenex.www.StateCU
        Dim hbheader As New us.co.state.zalmenex.www.HbAuthenticationHeader
        Dim hblogin As New us.co.state.zalmenex.www.Login
        Dim temprow As DataGridViewRow
        Dim CLIRow As DataRow
        Dim stations() As us.co.state.zalmenex.www.ClimateStation
        ' Int16 is enough because the selection is capped at five rows before any station is
        ' added.
        Dim station_index As Int16 = 0

        ' A fresh session is opened on every click. The login's user number and session ID become
        ' the authentication header that is sent with every later call on statecuws.
        hblogin = statecuws.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        hbheader.UserNum = hblogin.userNum
        hbheader.SessionID = hblogin.sessionId.ToString
        statecuws.HbAuthenticationHeaderValue = hbheader

        ' FormClosed reads this value. It has to be OK before Me.Close at the end, or closing
        ' would run WizardExitEarly. The validation exits below do not close the form and set it
        ' back to None, so a later close of the window still ends the wizard.
        DialogResult = Windows.Forms.DialogResult.OK
        'just to be sure some station is selected guard for a zero row selection
        If ClimateStationListDataGridView.SelectedRows.Count = 0 Then
            MsgBox("No stations selected.  Pick one or more climate stations.")
            DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        Else 'try to get the selected station
            ' Both selection checks leave DialogResult at None and return before any table is
            ' touched, so a rejected click changes no data.
            If ClimateStationListDataGridView.SelectedRows.Count > 5 Then
                MsgBox("Too many stations selected (>5).  Pick fewer climate stations.")
                DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
            'create a climate_stations table row
            CLIRow = StateCUSourceDataSet.Tables("table_list").NewRow
            With CLIRow
                .Item("name") = "climate_stations"
                .Item("note") = "created by StateCU wizard using stations from HydroBase web service"
            End With
            'add it to the CLI table_list so it can be tracked when writing CLI file for each station
            StateCUSourceDataSet.Tables("table_list").Rows.Add(CLIRow)

            'using the selected stations create climate stations table rows
            For Each temprow In ClimateStationListDataGridView.SelectedRows
                station_index += 1
                ' The stationID cell value is passed as it stands. Only the first element of the
                ' returned array is read below, so any further matches are ignored.
                stations = statecuws.GetStation_ID(temprow.Cells("stationID").Value)
                CLIRow = StateCUSourceDataSet.Tables("climate_stations").NewRow
                'create row items
                With CLIRow
                    .Item("station_index") = station_index
                    ' Text fields returned as Nothing are stored as empty strings, so id, name,
                    ' region1 (county) and region2 (HUC) never hold Nothing. For example, a
                    ' station with no HUC still gets a region2 value.
                    If stations(0).stationID Is Nothing Then
                        .Item("id") = ""
                    Else
                        .Item("id") = stations(0).stationID
                    End If
                    If stations(0).stationName Is Nothing Then
                        .Item("name") = ""
                    Else
                        .Item("name") = stations(0).stationName
                    End If
                    If stations(0).county Is Nothing Then
                        .Item("region1") = ""
                    Else
                        .Item("region1") = stations(0).county
                    End If
                    If stations(0).HUC Is Nothing Then
                        .Item("region2") = ""
                    Else
                        .Item("region2") = stations(0).HUC
                    End If
                    ' For elevation, latitude and longitude, a zero from the service is stored as
                    ' 0.0 and any other value is copied, so the stored number equals the service
                    ' value in both branches.
                    If stations(0).elev = 0 Then
                        .Item("elevation") = 0.0
                    Else
                        .Item("elevation") = stations(0).elev
                    End If
                    If stations(0).latdecdeg = 0 Then
                        .Item("latitude") = 0.0
                    Else
                        .Item("latitude") = stations(0).latdecdeg
                    End If
                    If stations(0).longdecdeg = 0 Then
                        .Item("longitude") = 0.0
                    Else
                        .Item("longitude") = stations(0).longdecdeg
                    End If
                    ' In all four year columns a year of 0 from the service is stored as -999 and
                    ' any other year is copied. For example, precipStart 0 with a nonzero
                    ' precipEnd gives precipstartyear -999 and precipendyear equal to precipEnd.
                    If stations(0).meanTempStart = 0 Then
                        .Item("tempstartyear") = -999
                    Else
                        .Item("tempstartyear") = stations(0).meanTempStart
                    End If
                    If stations(0).meanTempEnd = 0 Then
                        .Item("tempendyear") = -999
                    Else
                        .Item("tempendyear") = stations(0).meanTempEnd
                    End If
                    If stations(0).precipStart = 0 Then
                        .Item("precipstartyear") = -999
                    Else
                        .Item("precipstartyear") = stations(0).precipStart
                    End If
                    If stations(0).precipEnd = 0 Then
                        .Item("precipendyear") = -999
                    Else
                        .Item("precipendyear") = stations(0).precipEnd
                    End If
                    'add the row to the CLI data set
                    StateCUSourceDataSet.Tables("climate_stations").Rows.Add(CLIRow)
                End With 'do the next climate station
            Next
            ' Copies source to target and then writes the CLI file from the target to
            ' Dimensions.clifile, in that order. Both steps run whether or not an STR file
            ' follows.
            CopyCLIFileFromSourceToTargetDataset()
            CreateCLIFileFromTargetDataset(Dimensions.clifile)

            ' scenario_type is read from StateCUDataSet, not the source dataset. The first
            ' matching row is indexed directly, and a value_int16 of 0 selects the CLI-only path.
            Dim optionrows() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
            If optionrows(0)("value_int16") = 0 Then
                'this is not a build a new scenario case stop with the CLI file
            Else 'setup fields for the STR file
                ' Only row 0 of structures is updated, so this path works with a single structure.
                ' Its climate_station_count becomes the number of selected stations.
                StateCUSourceDataSet.Tables("structures").Rows(0).Item("climate_station_count") = station_index
                'create a crosswalk table row for each station order on the SCE table read in, and weight them
                Dim sumTempWeight As Single = 0.0
                Dim sumPrecipWeight As Single = 0.0
                Dim station_num As Int16
                Dim tempWeight As Single
                Dim precipWeight As Single
                Dim stationRow As DataRow
                Dim CRWRow As DataRow
                ' station_num runs from 0 to station_index - 1 and reads that many rows from the
                ' start of climate_stations. Every row but the last gets an equal truncated share,
                ' and the last absorbs whatever is left so that the weights total 1.0.
                For station_num = 0 To station_index - 1
                    tempWeight = 0.0
                    precipWeight = 0.0
                    stationRow = StateCUSourceDataSet.Tables("climate_stations").Rows(station_num)
                    CRWRow = StateCUSourceDataSet.Tables("structures_to_climate_stations").NewRow
                    ' Every crosswalk row gets the wdid of structures row 0 and the id stored in
                    ' the matching climate_stations row, which links that one structure to each
                    ' selected station.
                    CRWRow.Item("wdid") = StateCUSourceDataSet.Tables("structures").Rows(0).Item("wdid")
                    CRWRow.Item("id") = stationRow.Item("id")
                    'don't' let the weights for the stations sum to < 1.0 so set the last station weight to
                    'sum to 1.0.  most of the time the difference is just because of the rounding
                    If station_num = (station_index - 1) Then
                        ' Worked example with three stations: the first two get 0.33 each, the
                        ' running sum is 0.66, and this branch gives the third 1.0 - 0.66 = 0.34.
                        ' With one station the loop enters this branch at once and the weight is
                        ' 1.0.
                        tempWeight = 1.0 - sumTempWeight
                        precipWeight = 1.0 - sumPrecipWeight
                    Else
                        ' Int truncates, so each weight is floor(100/n)/100. For n = 3, 100/3 is
                        ' 33.33, Int gives 33, and the weight is 0.33. For n = 5 every weight is
                        ' 0.2 and the last comes out at 0.2 as well.
                        tempWeight = Int(100.0 / station_index) / 100.0
                        precipWeight = Int(100.0 / station_index) / 100.0
                    End If
                    sumTempWeight = sumTempWeight + tempWeight
                    sumPrecipWeight = sumPrecipWeight + precipWeight
                    CRWRow.Item("temp_weight") = tempWeight
                    CRWRow.Item("precip_weight") = precipWeight
                    ' The adjustments are fixed defaults for every station: 0.0 for temperature
                    ' and 1.0 for precipitation.
                    CRWRow.Item("temp_adj") = 0.0
                    CRWRow.Item("precip_adj") = 1.0
                    StateCUSourceDataSet.Tables("structures_to_climate_stations").Rows.Add(CRWRow)
                Next
                ' Uses the same copy-then-write order as the CLI file, writing to
                ' Dimensions.strFile.
                CopySTRFileFromSourceToTargetDataset()
                CreateSTRFileFromTargetDataset(Dimensions.strFile)
            End If
        End If

        ' Reached only after a successful selection. The next form is shown before Close, and
        ' FormClosed sees DialogResult OK, so it does not call WizardExitEarly.
        WizardChooseTimePeriodForm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting Cancel before Close makes FormClosed take the WizardExitEarly branch.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs however the form is closed, including the window's close box. Any DialogResult other
    ''' than OK ends the wizard.
    ''' </summary>
    Private Sub WizardChooseStationForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If DialogResult = Windows.Forms.DialogResult.OK Then
            'just close normally if they got here via the OK button
        Else
            'user did something other than hit the OK button so get them out of the wizard
            WizardExitEarly()
        End If
    End Sub
    ''' <summary>
    ''' Checking NameRadioButton runs its handler, which checks NoneRadioButton, and that handler
    ''' disables and empties the criteria grid. Checking DivisionRadioButton next runs the division
    ''' handler, which fills the grid with the seven divisions, re-enables it and selects row 0.
    ''' GenerateStationList then takes the name path with an empty text box and a division selected,
    ''' so the first list shown holds the stations of division 1.
    ''' </summary>
    Private Sub WizardChooseStationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim optionrows() As DataRow
        Me.Cursor = Cursors.WaitCursor

        'set fonts on all grids

        With SearchCriteriaDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With

        With ClimateStationListDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With


        ToolTip1.SetToolTip(NameRadioButton, "Select this to narrow the climate station list using the partial station name string below. Restricted to the geographic area selected below.")
        ToolTip1.SetToolTip(IDRadioButton, "Select this to narrow the climate station list using the partial station ID string below.  Note this is a statewide search only.")
        ToolTip1.SetToolTip(SearchCriteriaTextBox, "Enter a partial structure name or partial ID. If left blank it will get all the climate stations.")
        ToolTip1.SetToolTip(GenerateStationListButton, "Press this button to generate the climate station list on the right using the search criteria specified on the left.")
        ToolTip1.SetToolTip(CountyRadioButton, "Limit the climate station list to the county(s) selected below.")
        ToolTip1.SetToolTip(DivisionRadioButton, "Limit the climate station list to the division(s) selected below.")
        ToolTip1.SetToolTip(DistrictRadioButton, "Limit the climate station list to the district(s) selected below.")
        ToolTip1.SetToolTip(NoneRadioButton, "Do not limit the climate station list to any geographic area. Results are statewide.")
        ToolTip1.SetToolTip(SearchCriteriaDataGridView, "Select one or more.")
        ToolTip1.SetToolTip(ClimateStationListDataGridView, "Select one or more climate stations from the list. Press the green arrow to refresh the list. Additional climate station information can be seen using the button below the list.")
        ToolTip1.SetToolTip(StationViewInfoButton, "View additional climate station information, including monthly temperature and precipitation data.")
        ToolTip1.SetToolTip(OK_Button, "Save the selected climate stations and proceed to the Wizard time period selection form.")
        ToolTip1.SetToolTip(Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")


        ' The step number shown follows scenario_type: 0 gives Step 3 and any other value gives
        ' Step 4. This matches the CLI-only and STR paths of OK_Button_Click.
        optionrows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        If optionrows(0)("value_int16") = 0 Then
            Label1.Text = "Step 3. Select climate station(s)"
        Else
            Label1.Text = "Step 4. Select climate station(s)"
        End If
        NameRadioButton.Checked = True
        DivisionRadioButton.Checked = True
        SearchCriteriaTextBox.Text = ""
        GenerateStationList()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens a new session on each call and unbinds the station grid. It then picks exactly one
    ''' service query from the search mode, the text box and the area radio buttons, and binds the
    ''' result with a fixed set of visible columns.
    ''' </summary>
    Private Sub GenerateStationList()
        Dim statecuws As New us.co.state.zalmenex.www.StateCU
        Dim hbheader As New us.co.state.zalmenex.www.HbAuthenticationHeader
        Dim hblogin As New us.co.state.zalmenex.www.Login
        Dim datatab As New DataTable
        Dim stations() As us.co.state.zalmenex.www.ClimateStation

        Dim county As String
        Dim divId As Int32
        Dim wdId As Int32
        Dim interstate As String
        Dim interstateId As Int32
        Dim wdm As Int32

        hblogin = statecuws.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        hbheader.UserNum = hblogin.userNum
        hbheader.SessionID = hblogin.sessionId.ToString
        statecuws.HbAuthenticationHeaderValue = hbheader

        Me.Cursor = Cursors.WaitCursor
        ClimateStationListDataGridView.DataSource = Nothing
        'if the user hits the refresh button with the name radio button selected use the name in the string box as the criteria
        If NameRadioButton.Checked = True Then
            ' An empty box or a lone asterisk means no name filter. In that case the area buttons
            ' choose a whole-area list by county name, division ID or district number, or the
            ' statewide name query when None is checked.
            Select Case SearchCriteriaTextBox.Text
                'if the string box is empty or is '*' then return all stations from the search area
                Case "", "*"
                    If CountyRadioButton.Checked = True Then
                        With SearchCriteriaDataGridView
                            ' SelectedRows(0) is read below, so a selected cell without a full-row
                            ' selection is promoted to its row. With nothing selected at all, the
                            ' method returns and leaves the station grid unbound. The same guard
                            ' repeats in every area branch.
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then Exit Sub
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End With
                        county = SearchCriteriaDataGridView.SelectedRows(0).Cells("county").Value
                        stations = statecuws.GetStationList_County(county)
                    ElseIf DivisionRadioButton.Checked = True Then
                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then Exit Sub
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End With
                        divId = SearchCriteriaDataGridView.SelectedRows(0).Cells("ID").Value
                        stations = statecuws.GetStationList_Div(divId)
                    ElseIf DistrictRadioButton.Checked = True Then
                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then Exit Sub
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End With
                        wdId = SearchCriteriaDataGridView.SelectedRows(0).Cells("wd").Value
                        stations = statecuws.GetStationList_WD(wdId)
                    ElseIf NoneRadioButton.Checked = True Then
                        ' The statewide list is the name query with both area numbers 0 and an
                        ' empty name. The ID mode's empty case makes the same call.
                        stations = statecuws.GetStationList_StationName(0, 0, "", 3)
                    Else
                        stations = Nothing
                    End If
                Case Else
                    If CountyRadioButton.Checked = True Then
                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then Exit Sub
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End With
                        ' With a county area the lookup is by county name alone. The county
                        ' handler clears and disables the text box, so this branch is normally
                        ' reached only through the empty-text case.
                        interstate = SearchCriteriaDataGridView.SelectedRows(0).Cells("county").Value
                        stations = statecuws.GetStationList_County(interstate)
                    ElseIf DivisionRadioButton.Checked = True Then
                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then Exit Sub
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End With
                        interstateId = SearchCriteriaDataGridView.SelectedRows(0).Cells("ID").Value
                        ' With search text, the division path passes the division ID as the first
                        ' argument of the name query, and the district path below passes the
                        ' district as the second argument.
                        stations = statecuws.GetStationList_StationName(interstateId, 0, SearchCriteriaTextBox.Text, 3)
                    ElseIf DistrictRadioButton.Checked = True Then
                        With SearchCriteriaDataGridView
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then Exit Sub
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End With
                        wdm = SearchCriteriaDataGridView.SelectedRows(0).Cells("wd").Value
                        stations = statecuws.GetStationList_StationName(0, wdm, SearchCriteriaTextBox.Text, 3)
                    ElseIf NoneRadioButton.Checked = True Then
                        stations = statecuws.GetStationList_StationName(0, 0, SearchCriteriaTextBox.Text, 3)
                    Else
                        stations = Nothing
                    End If
            End Select
        ElseIf IDRadioButton.Checked = True Then
            ' ID mode ignores the area buttons. An empty box or an asterisk gives the statewide
            ' list; any other text goes to GetStationList_LikeID as a partial ID.
            Select Case SearchCriteriaTextBox.Text
                Case "", "*"
                    stations = statecuws.GetStationList_StationName(0, 0, "", 3)
                Case Else
                    stations = statecuws.GetStationList_LikeID(SearchCriteriaTextBox.Text)
            End Select
        Else
            stations = Nothing
        End If

        With ClimateStationListDataGridView
            ' A Nothing result returns before the column setup, so the grid stays empty.
            If stations Is Nothing Then
                Exit Sub
            Else
                ' Binding the ClimateStation array makes the grid generate one column per public
                ' property. All of them are hidden, and ten are shown again by property name.
                ' These names must match the service type, because Columns(name) returns Nothing
                ' for an unknown name.
                .DataSource = stations

                For Each clm As DataGridViewColumn In .Columns
                    clm.Visible = False
                Next

                With .Columns("stationID")
                    .Visible = True
                    .Width = 40
                    .HeaderText = "ID"
                    .DisplayIndex = 0
                End With
                With .Columns("stationName")
                    .Visible = True
                    .Width = 170
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With
                With .Columns("div")
                    .Visible = True
                    .Width = 40
                    .HeaderText = "Div"
                    .DisplayIndex = 2
                End With
                With .Columns("wd")
                    .Visible = True
                    .Width = 40
                    .HeaderText = "Dist"
                    .DisplayIndex = 3
                End With
                With .Columns("precipStart")
                    .Visible = True
                    .Width = 60
                    ' Chr(13) & Chr(10) is a carriage return and line feed, which splits each
                    ' header over three lines.
                    .HeaderText = "Prec." & Chr(13) & Chr(10) & "Start" & Chr(13) & Chr(10) & "Year"
                    .DisplayIndex = 4
                End With
                With .Columns("precipEnd")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Prec." & Chr(13) & Chr(10) & "End" & Chr(13) & Chr(10) & "Year"
                    .DisplayIndex = 5
                End With
                With .Columns("precipCount")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Prec." & Chr(13) & Chr(10) & "Meas." & Chr(13) & Chr(10) & "Count"
                    .DisplayIndex = 6
                End With
                With .Columns("meanTempStart")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Temp." & Chr(13) & Chr(10) & "Start" & Chr(13) & Chr(10) & "Year"
                    .DisplayIndex = 7
                End With
                With .Columns("meanTempEnd")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Temp." & Chr(13) & Chr(10) & "End" & Chr(13) & Chr(10) & "Year"
                    .DisplayIndex = 8
                End With
                With .Columns("meanTempCount")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Temp." & Chr(13) & Chr(10) & "Meas." & Chr(13) & Chr(10) & "Count"
                    .DisplayIndex = 9
                End With
            End If
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' GenerateStationList sets the wait cursor itself. This wrapper also restores the default
    ''' cursor on the paths where GenerateStationList returns early without doing so.
    ''' </summary>
    Private Sub GenerateStationListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateStationListButton.Click
        Me.Cursor = Cursors.WaitCursor
        GenerateStationList()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Cell selections are promoted to whole rows, so SelectedRows holds every row that has a
    ''' selected cell. More than five rows does nothing. Otherwise one non-modal preview form opens
    ''' per row. The array has Count + 1 slots, and slots 1 to Count are filled because stationcount
    ''' is raised before use; for example, two rows give a three-slot array with forms in slots 1
    ''' and 2.
    ''' </summary>
    Private Sub StationViewInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationViewInfoButton.Click
        With ClimateStationListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then Exit Sub
                For Each cel As DataGridViewCell In .SelectedCells
                    .Rows(cel.RowIndex).Selected = True
                Next
            End If
            If .SelectedRows.Count > 5 Then
                'don't need to answer this
            Else
                Dim stationviewer(.SelectedRows.Count) As ClimateStationDataPreviewForm
                Dim stationcount As Integer = 0
                Me.Cursor = Cursors.WaitCursor
                'view station data for the selected climate lists
                For Each selectedrow As DataGridViewRow In .SelectedRows
                    stationcount = stationcount + 1
                    stationviewer(stationcount) = New ClimateStationDataPreviewForm
                    stationviewer(stationcount).stationID = selectedrow.Cells("stationID").Value
                    stationviewer(stationcount).Show()
                Next
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub

    ''' <summary>
    ''' Uses the same selection rules as StationViewInfoButton_Click. Each form also receives the
    ''' row's precipId, read from a column that stays hidden in the grid.
    ''' </summary>
    Private Sub StationViewPrecipButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationViewPrecipButton.Click
        With ClimateStationListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then Exit Sub
                For Each cel As DataGridViewCell In .SelectedCells
                    .Rows(cel.RowIndex).Selected = True
                Next
            End If
            If .SelectedRows.Count > 5 Then
                'don't need to answer this
            Else
                Dim stationviewer(.SelectedRows.Count) As PrecipitationDataPreviewForm
                Dim stationcount As Integer = 0
                Me.Cursor = Cursors.WaitCursor
                'view station data for the selected climate lists
                For Each selectedrow As DataGridViewRow In .SelectedRows
                    stationcount = stationcount + 1
                    stationviewer(stationcount) = New PrecipitationDataPreviewForm
                    stationviewer(stationcount).precipId = selectedrow.Cells("precipId").Value
                    stationviewer(stationcount).stationID = selectedrow.Cells("stationID").Value
                    stationviewer(stationcount).Show()
                Next
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub

    ''' <summary>
    ''' Uses the same selection rules as StationViewInfoButton_Click. Each form also receives the
    ''' row's meanTempId from the hidden grid column.
    ''' </summary>
    Private Sub StationViewTempButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationViewTempButton.Click
        With ClimateStationListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then Exit Sub
                For Each cel As DataGridViewCell In .SelectedCells
                    .Rows(cel.RowIndex).Selected = True
                Next
            End If
            If .SelectedRows.Count > 5 Then
                'don't need to answer this
            Else
                Dim stationviewer(.SelectedRows.Count) As TemperatureDataPreviewForm
                Dim stationcount As Integer = 0
                Me.Cursor = Cursors.WaitCursor
                'view station data for the selected climate lists
                For Each selectedrow As DataGridViewRow In .SelectedRows
                    stationcount = stationcount + 1
                    stationviewer(stationcount) = New TemperatureDataPreviewForm
                    stationviewer(stationcount).meanTempId = selectedrow.Cells("meanTempId").Value
                    stationviewer(stationcount).stationID = selectedrow.Cells("stationID").Value
                    stationviewer(stationcount).Show()
                Next
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when a button is unchecked, so each area handler does its work
    ''' only when its button becomes checked. This one opens its own session to fetch the county
    ''' list.
    ''' </summary>
    Private Sub CountyRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountyRadioButton.CheckedChanged
        If CountyRadioButton.Checked Then
            Dim statecuws As New us.co.state.zalmenex.www.StateCU
            Dim hbheader As New us.co.state.zalmenex.www.HbAuthenticationHeader
            Dim hblogin As New us.co.state.zalmenex.www.Login

            hblogin = statecuws.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
            hbheader.UserNum = hblogin.userNum
            hbheader.SessionID = hblogin.sessionId.ToString
            statecuws.HbAuthenticationHeaderValue = hbheader

            Me.Cursor = Cursors.WaitCursor
            SearchCriteriaDataGridView.Enabled = True
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Clear()
            ' The text box is cleared and disabled, which keeps GenerateStationList on its
            ' empty-text county lookup.
            SearchCriteriaTextBox.Enabled = False
            NarrowSearchGroupBox.Enabled = True

            'get the list of counties from HBWebService StateCU class
            Dim countyList() As us.co.state.zalmenex.www.County
            countyList = statecuws.GetColoradoCounties()

            'initially hide all the columns except the ones that will be bound
            With SearchCriteriaDataGridView
                .DataSource = countyList
                For Each clm As DataGridViewColumn In .Columns
                    clm.Visible = False
                Next
                'display and set width of visiable columns
                With .Columns("county")
                    .Visible = True
                    .Width = 120
                    .HeaderText = "Name"
                    .DisplayIndex = 0
                End With
                ' Selecting row 0 gives GenerateStationList a selected row before the user picks
                ' one.
                If .Rows.Count > 0 Then .Rows(0).Selected = True
            End With
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Divisions come from a fixed local table rather than from the service. Its ID column is what
    ''' GenerateStationList reads as the division number, and Name is only displayed.
    ''' </summary>
    Private Sub DivisionRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DivisionRadioButton.CheckedChanged
        If DivisionRadioButton.Checked Then
            Me.Cursor = Cursors.WaitCursor
            SearchCriteriaDataGridView.Enabled = True
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Clear()
            SearchCriteriaTextBox.Enabled = True

            Dim datatab As New DataTable
            With datatab.Columns
                .Add("ID", GetType(Int16))
                .Add("Name", GetType(String))
            End With
            With datatab.Rows
                .Add(1, "South Platte")
                .Add(2, "Arkansas")
                .Add(3, "Rio Grande")
                .Add(4, "Gunnison")
                .Add(5, "Colorado")
                .Add(6, "Yampa, White")
                .Add(7, "San Juan")
            End With
            With SearchCriteriaDataGridView
                .DataSource = datatab
                For Each clm As DataGridViewColumn In .Columns
                    clm.Visible = False
                Next
                'display and set width of visiable columns
                With .Columns("ID")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "Div"
                    .DisplayIndex = 0
                End With
                With .Columns("Name")
                    .Visible = True
                    .Width = 120
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With
                'force focus to first selectedrow
                If .Rows.Count > 0 Then .Rows(0).Selected = True
            End With
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' District rows come from GetWaterDistricts. GenerateStationList reads their wd column, while
    ''' div is only displayed.
    ''' </summary>
    Private Sub DistrictRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistrictRadioButton.CheckedChanged
        If DistrictRadioButton.Checked Then
            Dim statecuws As New us.co.state.zalmenex.www.StateCU
            Dim hbheader As New us.co.state.zalmenex.www.HbAuthenticationHeader
            Dim hblogin As New us.co.state.zalmenex.www.Login

            hblogin = statecuws.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
            hbheader.UserNum = hblogin.userNum
            hbheader.SessionID = hblogin.sessionId.ToString
            statecuws.HbAuthenticationHeaderValue = hbheader

            Me.Cursor = Cursors.WaitCursor
            SearchCriteriaTextBox.Clear()
            SearchCriteriaTextBox.Enabled = True
            SearchCriteriaDataGridView.Enabled = True
            SearchCriteriaDataGridView.DataSource = Nothing

            Dim disList() As us.co.state.zalmenex.www.WaterDistrict
            disList = statecuws.GetWaterDistricts()

            'initially hide all the columns except the ones that will be bound
            With SearchCriteriaDataGridView
                .DataSource = disList
                For Each clm As DataGridViewColumn In .Columns
                    clm.Visible = False
                Next
                'display and set width of visible columns
                With .Columns("wd")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "WD"
                    .DisplayIndex = 0
                End With
                With .Columns("wd_name")
                    .Visible = True
                    .Width = 150
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With
                With .Columns("div")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "Div"
                    .DisplayIndex = 2
                End With
                'force focus to first selectedrow
                If .Rows.Count > 0 Then .Rows(0).Selected = True
            End With
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Choosing name search clears the text and checks None. None's handler then disables and
    ''' empties the criteria grid, so the search starts statewide.
    ''' </summary>
    Private Sub NameRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameRadioButton.CheckedChanged
        If NameRadioButton.Checked Then
            Me.Cursor = Cursors.WaitCursor
            SearchCriteriaTextBox.Enabled = True
            SearchCriteriaTextBox.Clear()
            NarrowSearchGroupBox.Enabled = True
            NoneRadioButton.Checked = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' ID search uses no area, so None is checked first and then the whole area group is disabled.
    ''' This leaves the criteria grid empty and unused.
    ''' </summary>
    Private Sub IDRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDRadioButton.CheckedChanged
        If IDRadioButton.Checked Then
            Me.Cursor = Cursors.WaitCursor
            SearchCriteriaTextBox.Enabled = True
            SearchCriteriaTextBox.Clear()
            NoneRadioButton.Checked = True
            NarrowSearchGroupBox.Enabled = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' With no area, the criteria grid is emptied and disabled. The text box stays enabled because
    ''' both name and ID searches still read it.
    ''' </summary>
    Private Sub NoneRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneRadioButton.CheckedChanged
        If NoneRadioButton.Checked Then
            SearchCriteriaDataGridView.Enabled = False
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Enabled = True
        End If
    End Sub

End Class
