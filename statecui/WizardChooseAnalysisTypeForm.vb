Option Strict On

Public Class WizardChooseAnalysisTypeForm

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

    Dim pScenarioName As String
    Dim newRow, newRowA, newRowB As DataRow

    ' Trim removes leading and trailing blanks, so only inner spaces fail the space check. For
    ' example, "  Yampa_1  " becomes "Yampa_1", which is 7 characters.
    pScenarioName = Trim(NewScenarioNameTextBox.Text)
    Cursor = Cursors.WaitCursor
    ' The Continue button's own DialogResult has set OK; only an accepted Continue below sets it
    ' again, so closing the window after a refusal still ends the wizard.
    DialogResult = Windows.Forms.DialogResult.None

    'Check for blank, invalid characters, spaces, and names longer than max size
    If pScenarioName = "" Then
      MsgBox("Missing scenario name.  Enter a new scenario name.")
      NewScenarioNameTextBox.Focus()
      Cursor = Cursors.Default
      Return
    ElseIf pScenarioName Like "*[/\:*?""<>!@#$%^&()~{}|`=]*" Then
      MsgBox("Scenario name contains illegal characters.  Enter a new scenario name.")
      NewScenarioNameTextBox.Focus()
      Cursor = Cursors.Default
      Return
    ElseIf (InStr(pScenarioName, " ") > 0) Then
      MsgBox("Scenario name can not contain spaces.  Enter a new scenario name.")
      NewScenarioNameTextBox.Focus()
      Cursor = Cursors.Default
      Return
    ElseIf (Len(pScenarioName) > 20) Then
      MsgBox("Scenario name too long - limited to 20 characters.  Enter a new scenario name.")
      Cursor = Cursors.Default
      NewScenarioNameTextBox.Focus()
      Return
    End If

    ' The folder at datapath is the placeholder created on Load, so it is removed before datapath
    ' is switched to the new scenario folder. This must run before the switch, or the delete would
    ' hit the scenario folder instead.
    If My.Computer.FileSystem.DirectoryExists(Dimensions.datapath) Then
      My.Computer.FileSystem.DeleteDirectory(Dimensions.datapath, FileIO.DeleteDirectoryOption.DeleteAllContents)
    End If
    Dimensions.datapath = Dimensions.WizardDefaultScenarioFolder & pScenarioName

    ' An existing folder with this name means the scenario already exists. Nothing is created or
    ' overwritten; the user has to pick another name.
    If (My.Computer.FileSystem.DirectoryExists(Dimensions.datapath)) Then
      MsgBox("Scenario name already exists.  Enter a new scenario name.")
      ' Put datapath back on the placeholder, so the next Continue click deletes only that folder
      ' and never the existing scenario folder with the same name.
      Dimensions.datapath = Dimensions.WizardDefaultScenarioFolder & "x47g77i7cdt3"
      Cursor = Cursors.Default
      Return
    End If

    ' Each input file sits in the scenario folder and shares the scenario name, e.g.
    ' <folder>\Yampa_1.rcu.
    Dimensions.rcufile = Dimensions.datapath & "\" & pScenarioName & ".rcu"
    Dimensions.ccufile = Dimensions.datapath & "\" & pScenarioName & ".ccu"
    Dimensions.clifile = Dimensions.datapath & "\" & pScenarioName & ".cli"
    Dimensions.tmpfile = Dimensions.datapath & "\" & pScenarioName & ".tmp"
    Dimensions.pptfile = Dimensions.datapath & "\" & pScenarioName & ".ppt"
    Dimensions.fdfile = Dimensions.datapath & "\" & pScenarioName & ".fd"
    Dimensions.strFile = Dimensions.datapath & "\" & pScenarioName & ".str"
    Dimensions.cdsfile = Dimensions.datapath & "\" & pScenarioName & ".cds"
    Dimensions.cchfile = Dimensions.datapath & "\" & pScenarioName & ".CCH"
    Dimensions.kbcfile = Dimensions.datapath & "\" & pScenarioName & ".KBC"
    Dimensions.ipyfile = Dimensions.datapath & "\" & pScenarioName & ".ipy"
    Dimensions.ddhfile = Dimensions.datapath & "\" & pScenarioName & ".ddh"

    ' The folder must exist before the RCU file is written into it.
    My.Computer.FileSystem.CreateDirectory(Dimensions.datapath)
    LoadRCUDataIntoSourceDataSetNoPath()
    CopyRCUFileFromSourceToTargetDataset()
    ' The header line records when the file was written and the Windows user name.
    CreateRCUFileFromTargetDataset(Dimensions.rcufile, "# Modified by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)

    'Add wizard specific setting for data source = Web Srvices
    With StateCUDataSet.Tables("wizard_options_selected")
      newRow = .NewRow
      newRow.Item("name") = "data_source"
      newRow.Item("value_type") = "int16"
      ' A data_source value of 0 marks the HydroBase Web Service as the source, as the note says.
      newRow.Item("value_int16") = 0
      newRow.Item("note") = "data source = HydroBase Web Service"
      .Rows.Add(newRow)
    End With

    ' Create new CCH file from online HydroBase
    ImportCCHFileFromHydroBaseWebService()

    ' Create CCH file from source HydroBase data
    CopyCCHFileFromSourceToTargetDataset()
    CreateCCHFileFromTargetDataset(Dimensions.cchfile)

    ' Create new KBC file from online HydroBase
    ImportKBCFileFromHydroBaseWebService()

    ' Create KBC file from source HydroBase data
    CopyKBCFileFromSourceToTargetDataset()

    ' Climate station scenarios store scenario_type 0 and force both data-source flags to False,
    ' whatever the disabled check boxes show. Structure scenarios store 1 and copy the check box
    ' states.
    If (ClimateStationScenarioRadioButton.Checked) Then
      ' Climate station scenario selected.  Add a new row to the wizard_options_selected table
      ' for change the scenario type from a structure scenario to a climate station scenario.  
      newRowA = StateCUDataSet.Tables("wizard_options_selected").NewRow
      newRowA.Item("name") = "scenario_type"
      newRowA.Item("value_type") = "int16"
      newRowA.Item("value_int16") = 0
      newRowA.Item("note") = "climate station scenario"
      StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRowA)

      newRowA = StateCUDataSet.Tables("wizard_options_selected").NewRow
      newRowA.Item("name") = "use_data_source_crop_data"
      newRowA.Item("value_type") = "boolean"
      newRowA.Item("value_boolean") = False
      newRowA.Item("note") = "use data source crop data = FALSE because this is a climate station scenario"
      StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRowA)

      newRowA = StateCUDataSet.Tables("wizard_options_selected").NewRow
      newRowA.Item("name") = "use_data_source_diversion_data"
      newRowA.Item("value_type") = "boolean"
      newRowA.Item("value_boolean") = False
      newRowA.Item("note") = "use data source diversion data = FALSE because this is a climate station scenario"
      StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRowA)

      ' Close this form and open the crop data for this climate station.
      WizardChooseCropForm.Show()

    ElseIf (WaterSupplyScenarioRadioButton.Checked) Then
      ' Water supply scenario selected.  Add a new row to the wizard_options_selected table
      ' for change the scenario type from a climate station scenario (the default) to
      ' a water supply scenario.  
      newRowB = StateCUDataSet.Tables("wizard_options_selected").NewRow
      newRowB.Item("name") = "scenario_type"
      newRowB.Item("value_type") = "int16"
      newRowB.Item("value_int16") = 1
      newRowB.Item("note") = "structure scenario"
      StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRowB)

      newRowB = StateCUDataSet.Tables("wizard_options_selected").NewRow
      newRowB.Item("name") = "use_data_source_crop_data"
      newRowB.Item("value_type") = "boolean"
      newRowB.Item("value_boolean") = Me.HydroBaseCropAcreageCheckBox.Checked
      newRowB.Item("note") = "use data source crop data = " & Me.HydroBaseCropAcreageCheckBox.Checked
      StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRowB)

      newRowB = StateCUDataSet.Tables("wizard_options_selected").NewRow
      newRowB.Item("name") = "use_data_source_diversion_data"
      newRowB.Item("value_type") = "boolean"
      newRowB.Item("value_boolean") = Me.HydroBaseDiversionsCheckBox.Checked
      newRowB.Item("note") = "use data source diversion data = " & Me.HydroBaseDiversionsCheckBox.Checked
      StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRowB)

      ' Open the water supply selection data for this structure.
      WizardChooseStructureForm.Show()
    Else
      ' How did we get here?  WaterSupplyScenarioRadioButton and ClimateStationScenarioRadioButton are both unchecked.
      WizardChooseCropForm.Show()
    End If

    ' Setting OK before Close makes the FormClosed handler skip WizardExitEarly. Any other result
    ' runs the early-exit path.
    DialogResult = Windows.Forms.DialogResult.OK
    Cursor = Cursors.Default
    Close()

  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
  End Sub

  Private Sub WizardChooseAnalysisTypeForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    ' Only a Continue click sets OK. Exit Wizard or any other close ends the wizard.
    If DialogResult = Windows.Forms.DialogResult.OK Then
      Return
    End If

    WizardExitEarly()

  End Sub

  Private Sub WizardChooseAnalysisTypeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Cursor = Cursors.WaitCursor

    'Set the new scenario name to blank (missing)
    Me.NewScenarioNameTextBox.Text = ""
    ' A placeholder scenario folder is made at load. Continue deletes it before the real one is
    ' created.
    Dimensions.datapath = Dimensions.WizardDefaultScenarioFolder & "x47g77i7cdt3"
    My.Computer.FileSystem.CreateDirectory(Dimensions.datapath)

    'Default to the climate station scenario
    Me.ClimateStationScenarioRadioButton.Enabled = True
    Me.WaterSupplyScenarioRadioButton.Enabled = True
    ' Designer already starts with the climate station button checked, so setting it again raises
    ' no CheckedChanged event. The check boxes must be disabled here directly.
    Me.HydroBaseCropAcreageCheckBox.Checked = True
    Me.HydroBaseDiversionsCheckBox.Checked = True
    Me.ClimateStationScenarioRadioButton.Checked = True
    Me.HydroBaseCropAcreageCheckBox.Enabled = False
    Me.HydroBaseDiversionsCheckBox.Enabled = False

    'Set the tooltip text for each control
    Me.ToolTip1.SetToolTip(Me.ClimateStationScenarioRadioButton, "A 'Climate Station Scenario' analysis calculates" & vbCrLf & _
      "potential ET for a unit area (acre) using" & vbCrLf & _
      "only the crop characteristics and weather factors.")
    Me.ToolTip1.SetToolTip(Me.WaterSupplyScenarioRadioButton, "A 'Structure Scenario' analysis adds the effects" & vbCrLf & _
        "of a limited water supply for the crops and acreage" & vbCrLf & _
        "under an existing or new ditch (structure). This analysis" & vbCrLf & _
        "requires more data, but can yield more accurate results.")
    Me.ToolTip1.SetToolTip(Me.HydroBaseCropAcreageCheckBox, "Check this box to use the latest crop acreage data" & vbCrLf & _
         "from HydroBase for the structure." & vbCrLf & _
         "Uncheck this box to enter crop acreage manually.")
    Me.ToolTip1.SetToolTip(Me.HydroBaseDiversionsCheckBox, "Check this box to use historical diversion data from" & vbCrLf & _
         "HydroBase for the structure's water supply." & vbCrLf & _
         "Uncheck this box to initialize the diversion data to 0" & vbCrLf & _
         "and then use the GUI to enter diversion data manually.")
    Me.ToolTip1.SetToolTip(Me.ConnectionStatusLabel, "Status of the internet connection to HydroBase.")
    Me.ToolTip1.SetToolTip(Me.NewScenarioNameTextBox, "The new scenario name. A new unique name must be entered." & vbCrLf & _
         "All StateCU Wizard scenarios are initially created in the " & vbCrLf & _
         "\CDSS\DATA\STATECUWIZARD folder, but it can be moved later.")
    Me.ToolTip1.SetToolTip(Me.OK_Button, "Save the analysis options and proceed to the next Wizard form.")
    Me.ToolTip1.SetToolTip(Me.Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")

    DisplayHydroBaseStatus()

    Cursor = Cursors.Default

  End Sub

  Private Sub DisplayHydroBaseStatus()

    ' Without a HydroBase connection, the options, the name box and Continue stay disabled, so the
    ' user can only exit.
    If CreateHydroBaseConnection() Then
      Me.ConnectionStatusLabel.ForeColor = Color.Green
      Me.ConnectionStatusLabel.Text = "Connected!"
      Me.Label2.Visible = False
      Me.GroupBox1.Enabled = True
      Me.GroupBox2.Enabled = True
      Me.OK_Button.Enabled = True
    Else
      Me.ConnectionStatusLabel.ForeColor = Color.Red
      Me.ConnectionStatusLabel.Text = "No connection."
      Me.Label2.Visible = True
      Me.OK_Button.Enabled = False
      Me.GroupBox1.Enabled = False
      Me.GroupBox2.Enabled = False
    End If

  End Sub

  ''' <summary>
  ''' Only structure scenarios can pull crop acreage and diversions from HydroBase, so the check
  ''' boxes follow this button.
  ''' </summary>
  Private Sub WaterSupplyScenarioRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaterSupplyScenarioRadioButton.CheckedChanged

    If Me.WaterSupplyScenarioRadioButton.Checked = True Then
      ' Enable both checkboxes to use HydroBase
      Me.HydroBaseCropAcreageCheckBox.Enabled = True
      Me.HydroBaseDiversionsCheckBox.Enabled = True
    Else
      ' The following options must be disabled because HydroBase does not store 
      ' climate data and HydroBase can not be used for crop acreage and diversion data
      ' if users are specifying climate data.
      Me.HydroBaseCropAcreageCheckBox.Enabled = False
      Me.HydroBaseDiversionsCheckBox.Enabled = False
    End If

  End Sub

End Class
