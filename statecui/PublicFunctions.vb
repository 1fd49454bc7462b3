Option Strict Off
Option Explicit On

Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.IO
Imports VB = Microsoft.VisualBasic

Module PublicFunctions

    'Create global variables STMHydrographs
    Public iSTMBeginYear As Short
    Public iSTMEndYear As Short
    Public strSTMUnits As String
    Public strSTMYearType As String
    Public iSTRStructureCount As Short
    Public CDSSDataFolder As String
    Public CDSSBINFolder As String

    'Create global variables for files selected by the user to import
    Public SelectedCCHFileName As String
    Public SelectedKBCFileName As String
    Public SelectedCLIFileName As String
    Public SelectedTMPFileName As String
    Public SelectedPPTFileName As String
    Public SelectedFDFileName As String

    'Create variables for counting the number of crop efficiency versions
    Public iCCHCropCount As Short

    Public strSTMIDList(0) As String
    Public sngSTMMonthlyData(0, 0) As Single
    Public sngSTMAnnualData(0, 0) As Single

    Public officialCCHFileName As String = "SCU_CCH"
    Public officialKBCFileName As String = "SCU_KBC"
    Public officialCLIFileName As String = "SCU_CLI"
    Public officialTMPFileName As String = "SCU_TMP"
    Public officialPPTFileName As String = "SCU_PPT"
    Public officialFDFileName As String = "SCU_FD"
    Public OfficialDiv1STRFileName As String = "SCU_DIV1_STR"
    Public OfficialDiv2STRFileName As String = "SCU_DIV2_STR"
    Public OfficialDiv3STRFileName As String = "SCU_DIV3_STR"
    Public OfficialDiv4STRFileName As String = "SCU_DIV4_STR"
    Public OfficialDiv5STRFileName As String = "SCU_DIV5_STR"
    Public OfficialDiv6STRFileName As String = "SCU_DIV6_STR"
    Public OfficialDiv1CDSFileName As String = "SCU_DIV1_CDS"
    Public OfficialDiv2CDSFileName As String = "SCU_DIV2_CDS"
    Public OfficialDiv3CDSFileName As String = "SCU_DIV3_CDS"
    Public OfficialDiv4CDSFileName As String = "SCU_DIV4_CDS"
    Public OfficialDiv5CDSFileName As String = "SCU_DIV5_CDS"
    Public OfficialDiv6CDSFileName As String = "SCU_DIV6_CDS"
    Public OfficialDiv1IPYFileName As String = "SCU_DIV1_IPY"
    Public OfficialDiv2IPYFileName As String = "SCU_DIV2_IPY"
    Public OfficialDiv3IPYFileName As String = "SCU_DIV3_IPY"
    Public OfficialDiv4IPYFileName As String = "SCU_DIV4_IPY"
    Public OfficialDiv5IPYFileName As String = "SCU_DIV5_IPY"
    Public OfficialDiv6IPYFileName As String = "SCU_DIV6_IPY"

    Public StateCUDataSet As New System.Data.DataSet
    Public StateCUSourceDataSet As New System.Data.DataSet
    Public StateCUTargetDataSet As New System.Data.DataSet

    Public DefaultParcelCropAcreage As Single = 100

    Public Sub WizardExitNormal()
        'IF SCENARIO OPTION IS STRUCTURE INPUTS DATASET
        'BUILD THE STR FILE FROM THE WIZARD DATA TABLES (DIVERSION RECORDS)
        Dim wizrowarray() As DataRow
        wizrowarray = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        ' A value of 0 builds a climate station structure; any other value uses historical
        ' diversions. If the options table has no scenario_type row, Select returns an empty array
        ' and this index throws.
        If wizrowarray(0)("value_int16") = 0 Then
            'CREATE A NEW ROW IN THE STRUCTUER DATAFILE TO DESCRIBE THIS CLIMATE STATION STRUCTURE RECORD
            Dim listRow As DataRow = StateCUSourceDataSet.Tables("table_list").NewRow
            With listRow
                .Item("name") = "structures"
                .Item("note") = "climate station scenario str file created by StateCU wizard"
            End With
            StateCUSourceDataSet.Tables("table_list").Rows.Add(listRow)

            'CREATE A CLIMATE STATION STRUCTURE RECORD FROM EACH SELECTED CLIMATE STATION (2 OR MORE) 
            'ADD INFORMATION FROM THE SELECTED CLIMATE STATION INTO THIS STRUCTURE TABLE RECORD
            'CREATE A NEW STRUCTURE RECORD FROM THE FIRST SELECTED CLIMATE STATION
            Dim strFirstRow As DataRow
            Dim strLastRow As DataRow
            Dim strRow As DataRow
            Dim xx As Short
            Dim iStructCount As Short
            iStructCount = 1
            ' Only one structure is built, so its index is always 1.
            strLastRow = StateCUSourceDataSet.Tables("structures").NewRow
            strLastRow("structure_index") = iStructCount
            'CREATE AN ID FOR THE STRUCTURE RECORD = WDID OF CLIMATE STATION PLUS "_FIELD"
            If StateCUSourceDataSet.Tables("climate_stations").Rows.Count = 1 Then
                strLastRow("wdid") = StateCUTargetDataSet.Tables("climate_stations").Rows(0).Item("id")
            Else
                strLastRow("wdid") = StateCUTargetDataSet.Tables("climate_stations").Rows(0).Item("id") & "_field"
            End If
            strLastRow("name") = StateCUTargetDataSet.Tables("climate_stations").Rows(0).Item("name")
            strLastRow("region1") = StateCUTargetDataSet.Tables("climate_stations").Rows(0).Item("region1")
            strLastRow("region2") = StateCUTargetDataSet.Tables("climate_stations").Rows(0).Item("region2")
            strLastRow("elevation") = StateCUTargetDataSet.Tables("climate_stations").Rows(0).Item("elevation")
            strLastRow("latitude") = StateCUTargetDataSet.Tables("climate_stations").Rows(0).Item("latitude")
            strLastRow("longitude") = StateCUTargetDataSet.Tables("climate_stations").Rows(0).Item("longitude")
            strLastRow("climate_station_count") = StateCUSourceDataSet.Tables("climate_stations").Rows.Count
            strLastRow("avail_water_content") = 0.0#

            ' These are Single despite the dbl prefix, so the totals and the remainder carry
            ' Single rounding.
            Dim dblFinalTempWeight As Single
            Dim dblFinalPrecipWeight As Single
            Dim dblTempWeight As Single
            Dim dblPrecipWeight As Single
            dblFinalTempWeight = 0.0#
            dblFinalPrecipWeight = 0.0#

            'ADD THE RECORD (ROW) TO THE SOURCE STRUCTURE DATATABLE IN MEMORY
            StateCUSourceDataSet.Tables("structures").Rows.Add(strLastRow)
            Dim strcstationCount As Short
            strcstationCount = StateCUSourceDataSet.Tables("climate_stations").Rows.Count
            'STORE THE CLIMATE STATION RECORD INFORMATION VALUES INTO VARIABLES
            For xx = 0 To strcstationCount - 1
                dblTempWeight = 0.0#
                dblPrecipWeight = 0.0#
                strFirstRow = StateCUSourceDataSet.Tables("climate_stations").Rows(xx)
                strRow = StateCUSourceDataSet.Tables("structures_to_climate_stations").NewRow
                ' Each selected station is linked to the one structure made above.
                strRow("wdid") = strLastRow("wdid")
                strRow("id") = strFirstRow("id")
                'DETERMINE WHAT THE WEIGHT WILL BE FOR THE CLIMATE STATION
                If xx = strcstationCount - 1 Then
                    ' The last station gets whatever is left so the weights sum to 1. With 3
                    ' stations the first two get 0.33 each and the last gets 1 - 0.66 = 0.34.
                    dblTempWeight = 1.0# - dblFinalTempWeight
                    dblPrecipWeight = 1.0# - dblFinalPrecipWeight
                Else
                    ' Weights are cut down to whole percent, so every station but the last gets
                    ' floor(100 / count) / 100. With 7 stations that is 0.14 each.
                    dblTempWeight = (Int(100 / strcstationCount)) / 100
                    dblPrecipWeight = (Int(100 / strcstationCount)) / 100
                End If
                ' Running totals of the weights already given, used only to work out the last
                ' station's remainder.
                dblFinalTempWeight = dblFinalTempWeight + dblTempWeight
                dblFinalPrecipWeight = dblFinalPrecipWeight + dblPrecipWeight
                strRow("temp_weight") = dblTempWeight
                strRow("precip_weight") = dblPrecipWeight
                strRow("temp_adj") = 0.0#
                strRow("precip_adj") = 1.0#
                StateCUSourceDataSet.Tables("structures_to_climate_stations").Rows.Add(strRow)
            Next xx

            ' The STR writer reads the target dataset, so the source tables must be copied there
            ' first.
            CopySTRFileFromSourceToTargetDataset()
            CreateSTRFileFromTargetDataset(Dimensions.strFile)
        Else
            CreateDDHFileFromHydroBase(Dimensions.ddhFile)
        End If

        'CREATE THE DATA FILES FROM THE TARGET DATASET TABLES
        'WIZARD DATA FILES TO BE CREATED (FROM TARGET DATASET) VERSIONS 1.5
        'WIZARD DATA FILES TO BE CREATED (FROM WIZARD TABLES) VERSIONS 1.5
        CreateCDSFileFromWizardDataTable(Dimensions.cdsFile, "# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)
        CreateIPYFileFromTargetDataset_Wizard(Dimensions.ipyFile)
        CreateTMPFileFromHydroBase(Dimensions.tmpFile)
        CreatePPTFileFromHydroBase(Dimensions.pptFile)
        CreateFDFileFromHydroBase(Dimensions.fdFile)
        CreateCCUFileFromTargetDataset(Dimensions.ccuFile)

        'Display the info to the user
        StateCUWizardAssumptionsForm.ShowDialog()

        ' The datasets are cleared only after every file is written and the dialog is closed.
        ' scenario_open then reloads the scenario from the files on disk.
        bClearDataTables()

        'Show the main form
        Call initfm.Show()
        initfm.scenario_open(Dimensions.rcuFile)
    End Sub

    Public Sub WizardExitEarly()
        ' An early exit discards both the in-memory data and everything already written under the
        ' data path.
        bClearDataTables()
        bClearScenarioFiles()
        'Show the main form
        Call initfm.Show()
    End Sub

    Public Function bClearDataTables() As Boolean
        'EMPTY THE CONTENTS OF THE DATASETTABLE OBJECTS
        'CLEAR THE CONTENTS IN THE DATASETS
        StateCUDataSet.Clear()
        bpopulatedatatables() ' the report generator's token table, filled only at start-up, is refilled
        StateCUSourceDataSet.Clear()
        StateCUTargetDataSet.Clear()
        ' This always returns True. Callers cannot detect a failure from the result.
        bClearDataTables = True
    End Function

    Public Function bClearScenarioFiles() As Boolean
        'Delete scenario files from the folder.
        'If the folder exists, go ahead and delete it. If it does not exist, keep going with no problems.
        If My.Computer.FileSystem.DirectoryExists(Dimensions.datapath) Then
            ' DeleteAllContents also removes subfolders. If the folder is missing, nothing is
            ' deleted and no error is raised.
            My.Computer.FileSystem.DeleteDirectory(Dimensions.datapath, FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If
        bClearScenarioFiles = True
    End Function

    Public Sub initfm_scenario_close()

        ' File names and scenario variables are reset before the menus, so no stale scenario paths
        ' stay behind.
        OpenScenario.InitializeScenarioFileNames()
        OpenScenario.InitializeScenarioVariables()

        'MODIFY THE FILE MENUS FOR CLOSE SCENARIO BEHAVIOR
        initfm.EditNewScenarioFileToolStripMenuItem.Enabled = True
        initfm.EditExistingScenarioFileToolStripMenuItem.Enabled = True
        ' Closing and subset creation need an open scenario, so they are turned off while new and
        ' open are turned back on.
        initfm.CloseStateCUScenarioToolStripMenuItem.Enabled = False
        initfm.CreateNewSubsetScenarioToolStripMenuItem.Enabled = False
        initfm.mnuFileOpen.Enabled = True
        initfm.CreateNewToolStripMenuItem.Enabled = True
        initfm.mnuData.Enabled = False
        initfm.mnuRun.Enabled = False

        initfm.inp1.Enabled = False
        initfm.tab1.Enabled = False
        initfm.DetailedWaterBudget.Enabled = False
        initfm.FourCatWaterBudget.Enabled = False
        initfm.ScenarioWaterBudget.Enabled = False
        initfm.mnuToolsLog.Enabled = False
        initfm.Map1.Visible = False
        initfm.Panel1.Visible = False
        initfm.Panel3.Visible = False
        initfm.mnuAboutMap.Visible = False
        initfm.Image1.Visible = True
        initfm.ListView1.Enabled = False
        initfm.ListView2.Enabled = False
        ' QBColor(7) is the light gray of the classic VB palette, used here with Enabled = False
        ' to show the buttons as inactive.
        initfm.Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        initfm.Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        initfm.Command3.Enabled = False
        initfm.Command2.Enabled = False
        initfm.Command1.Visible = False
        initfm.ProgressBar1.Value = 0
    End Sub

End Module
