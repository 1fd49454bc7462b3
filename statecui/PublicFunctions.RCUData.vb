Option Strict Off
Option Explicit On
Imports System.IO

Partial Module PublicFunctions

    Public Sub LoadEmptyRCUDataIntoSourceDataSet()

        'Adds blank StateCU .rcu data into the StateCUSourceDataSet

        Dim TableRow1, ExistingRCURow, NewRow As DataRow
        Dim Table1 As DataTable
        Dim TableRow1Collection() As DataRow

        'Add tokens to the table_list table in the StateCUSourceDataSet database
        'First delete any existing tokens in order to make room for the new ones
        Table1 = StateCUSourceDataSet.Tables("table_list")
        ' The value in the filter string needs single quotes because it is a string literal in
        ' DataTable.Select expression syntax.
        TableRow1Collection = Table1.Select("name = 'scenario_files'")
        'Delete existing rows
        For Each ExistingRCURow In TableRow1Collection
            ' Delete marks each row Deleted (a row still in the Added state is removed at once).
            ' Select skips deleted rows, so repeated calls leave exactly one current
            ' scenario_files entry.
            ExistingRCURow.Delete()
        Next
        ' The new row is not part of the table until Rows.Add, and any column left unset keeps its
        ' default value.
        TableRow1 = Table1.NewRow
        TableRow1("name") = "scenario_files"
        TableRow1("note") = "scenario files created using StateCU GUI"
        Table1.Rows.Add(TableRow1)
        ' This only drops the local reference; the table stays in the data set.
        Table1 = Nothing

        ' A new file keeps no comment records from a file loaded earlier.
        StateCUSourceDataSet.Tables("rcu_copied_records").Clear()

        'Add blank rows to the scenario_files table in the StateCUSourceDataSet database for each token, one row per token
        Table1 = StateCUSourceDataSet.Tables("scenario_files")
        ' Clear removes rows outright instead of marking them Deleted, so the table afterwards
        ' holds exactly the 29 rows added below, in this order.
        Table1.Clear()

        'CUControl
        NewRow = Table1.NewRow
        NewRow("token") = "CUControl"
        ' An empty string rather than DBNull is stored, so later ToString comparisons and the
        ' existence check see "" for an unset file.
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'ClimateStation
        NewRow = Table1.NewRow
        NewRow("token") = "ClimateStation"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'MeanTemperature_Monthly
        NewRow = Table1.NewRow
        NewRow("token") = "MeanTemperature_Monthly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Precipitation_Monthly
        NewRow = Table1.NewRow
        NewRow("token") = "Precipitation_Monthly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'FrostDate_Yearly
        NewRow = Table1.NewRow
        NewRow("token") = "FrostDate_Yearly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'CropCharacteristic
        NewRow = Table1.NewRow
        NewRow("token") = "CropCharacteristic"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Blaney-Criddle_CropCoefficient
        NewRow = Table1.NewRow
        NewRow("token") = "Blaney-Criddle_CropCoefficient"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Structure
        NewRow = Table1.NewRow
        NewRow("token") = "Structure"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'CropDistribution_Yearly
        NewRow = Table1.NewRow
        NewRow("token") = "CropDistribution_Yearly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Diversion_Historic_Monthly
        NewRow = Table1.NewRow
        NewRow("token") = "Diversion_Historic_Monthly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Well_Historic_Monthly
        NewRow = Table1.NewRow
        NewRow("token") = "Well_Historic_Monthly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'IrrigationParameter_Yearly
        NewRow = Table1.NewRow
        NewRow("token") = "IrrigationParameter_Yearly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Diversion_Right
        NewRow = Table1.NewRow
        NewRow("token") = "Diversion_Right"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'AdministrationDate_Monthly
        NewRow = Table1.NewRow
        NewRow("token") = "AdministrationDate_Monthly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'AdministrationDate_Daily
        NewRow = Table1.NewRow
        NewRow("token") = "AdministrationDate_Daily"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Diversion_Historic_Daily
        NewRow = Table1.NewRow
        NewRow("token") = "Diversion_Historic_Daily"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Drain_Historic_Monthly
        NewRow = Table1.NewRow
        NewRow("token") = "Drain_Historic_Monthly"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Penman_CropCoefficient
        NewRow = Table1.NewRow
        NewRow("token") = "Penman_CropCoefficient"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'MaxTemperature_Daily
        NewRow = Table1.NewRow
        NewRow("token") = "MaxTemperature_Daily"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'MinTemperature_Daily
        NewRow = Table1.NewRow
        NewRow("token") = "MinTemperature_Daily"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Precipitation_Daily
        NewRow = Table1.NewRow
        NewRow("token") = "Precipitation_Daily"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'SolarRadiation_Daily
        NewRow = Table1.NewRow
        NewRow("token") = "SolarRadiation_Daily"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'VaporPressure_Daily
        NewRow = Table1.NewRow
        NewRow("token") = "VaporPressure_Daily"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Wind_Daily
        NewRow = Table1.NewRow
        NewRow("token") = "Wind_Daily"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'State GIS Covarage
        NewRow = Table1.NewRow
        ' The five GIS rows exist only in the blank load; the load from current file names never
        ' adds them.
        NewRow("token") = "gis_state"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Basin GIS Covarage
        NewRow = Table1.NewRow
        NewRow("token") = "gis_basins"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'River GIS Covarage
        NewRow = Table1.NewRow
        NewRow("token") = "gis_rivers"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Structure GIS Covarage
        NewRow = Table1.NewRow
        NewRow("token") = "gis_structures"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        'Climate Station GIS Covarage
        NewRow = Table1.NewRow
        NewRow("token") = "gis_climate_stations"
        NewRow("file_name") = ""
        Table1.Rows.Add(NewRow)

        Table1 = Nothing

    End Sub

    Public Sub CheckRCUDataInSourceDataSet()
        'This subroutine checks for tokens that have been renamed into tokens used in this version of the GUI
        'Users should ***NOT*** try to load old versions of the .rcu file with this software version without converting 
        'to the tokens use in this version of the GUI/dll

        'Check that file names exist
        Dim tempDataRow As DataRow

        ' Only field values change inside this loop and no rows are added or removed, so iterating
        ' the Rows collection directly stays valid.
        For Each tempDataRow In StateCUSourceDataSet.Tables("scenario_files").Rows
            Select Case tempDataRow("token").ToString
                ' Old token names are listed next to the current gis_ ones so that rows from files
                ' using either naming get the shapefile check. The file name here is a base path
                ' without extension: for "C:\gis\rivers" both "C:\gis\rivers.shp" and
                ' "C:\gis\rivers.dbf" must exist, or the name is cleared.
                Case "gis_state", "stateboundary", "stategis", _
                     "gis_div", "basin", "divgis", "divisionboundary", "gis_basins", _
                     "gis_hydro", "hydrogis", "rivers", "gis_rivers", _
                     "gis_str", "strucgis", "diversion", "gis_structures", _
                     "gis_clim", "climgis", "gis_climate_stations", "climatestation"
                    'GIS coverage tokens: check that both the .shp and the .dbf files exist
                    If My.Computer.FileSystem.FileExists(tempDataRow("file_name").ToString & ".shp") And _
                         My.Computer.FileSystem.FileExists(tempDataRow("file_name").ToString & ".dbf") Then
                        'File exists so do nothing
                    Else
                        'Set file name to nothing because it does not exist
                        tempDataRow("file_name") = ""
                    End If

                ' FileExists returns False for an empty name or a DBNull value (which ToString
                ' turns into ""), so blank rows stay blank. A relative name is resolved against
                ' the current working directory, not the folder of the .rcu file.
                Case Else
                    'For all other tokens check that the file exists
                    If My.Computer.FileSystem.FileExists(tempDataRow("file_name").ToString) Then
                        'File exists so do nothing
                    Else
                        'Set file name to nothing because it does not exist
                        tempDataRow("file_name") = ""
                    End If
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Unlike the blank load, rows are added only for file variables that are not empty, so the
    ''' table can hold fewer rows than the blank load while keeping the same token order. Only the
    ''' value returned by RemovePath is stored, not the full path.
    ''' </summary>
    Public Sub LoadRCUDataIntoSourceDataSetNoPath()

        'Adds StateCU .rcu data into the StateCUSourceDataSet

        Dim TableRow1, ExistingRCURow, NewRow As DataRow
        Dim Table1 As DataTable
        Dim TableRow1Collection() As DataRow

        'Add tokens to the table_list table in the StateCUSourceDataSet database
        '        the assumption is that there is already a row for the scenario_files table in the table_list database
        '        First delete any existing tokens in order to make room for the new ones
        Table1 = StateCUSourceDataSet.Tables("table_list")
        TableRow1Collection = Table1.Select("name = 'scenario_files'")
        'Delete existing rows
        For Each ExistingRCURow In TableRow1Collection
            ExistingRCURow.Delete()
        Next
        TableRow1 = Table1.NewRow
        TableRow1("name") = "scenario_files"
        ' This note text differs from the one in the blank load, which shows which routine built
        ' the entry.
        TableRow1("note") = "scenario files created using the StateCU Wizard"
        Table1.Rows.Add(TableRow1)
        Table1 = Nothing

        'Add rows to the scenario_files table in the StateCUSourceDataSet database for each token, one row per token
        '        First delete any existing rows for that token
        '        Then create the new row and assign a value to it
        Table1 = StateCUSourceDataSet.Tables("scenario_files")
        ' Rows from any earlier load are discarded, so a variable that is now empty leaves no row
        ' for its token. The "must be" comments below are not enforced: an empty variable is
        ' skipped like any other.
        Table1.Clear()

        'Some software versions do not contain all the files
        'At min, there must be a CU control file.  Check to be sure it exists
        If ccufile <> "" Then
            'CUControl
            NewRow = Table1.NewRow
            NewRow("token") = "CUControl"
            NewRow("file_name") = RemovePath(ccufile)
            Table1.Rows.Add(NewRow)
        End If

        'There must be a climate station file
        If clifile <> "" Then
            'ClimateStation
            NewRow = Table1.NewRow
            NewRow("token") = "ClimateStation"
            NewRow("file_name") = RemovePath(clifile)
            Table1.Rows.Add(NewRow)
        End If

        'There must be a mean temperature file
        If tmpfile <> "" Then
            'MeanTemperature_Monthly
            NewRow = Table1.NewRow
            NewRow("token") = "MeanTemperature_Monthly"
            NewRow("file_name") = RemovePath(tmpfile)
            Table1.Rows.Add(NewRow)
        End If

        'There must be a precipitation file
        If pptfile <> "" Then
            'Precipitation_Monthly
            NewRow = Table1.NewRow
            NewRow("token") = "Precipitation_Monthly"
            NewRow("file_name") = RemovePath(pptfile)
            Table1.Rows.Add(NewRow)
        End If

        'There must be a frost date file
        If fdfile <> "" Then
            'FrostDate_Yearly
            NewRow = Table1.NewRow
            NewRow("token") = "FrostDate_Yearly"
            NewRow("file_name") = RemovePath(fdfile)
            Table1.Rows.Add(NewRow)
        End If

        'There must be a crop characteristics file
        If cchfile <> "" Then
            'CropCharacteristic
            NewRow = Table1.NewRow
            NewRow("token") = "CropCharacteristic"
            NewRow("file_name") = RemovePath(cchfile)
            Table1.Rows.Add(NewRow)
        End If

        'There must be a blaney-criddle_cropcoefficient file
        If kbcfile <> "" Then
            'Blaney-Criddle_CropCoefficient
            NewRow = Table1.NewRow
            NewRow("token") = "Blaney-Criddle_CropCoefficient"
            NewRow("file_name") = RemovePath(kbcfile)
            Table1.Rows.Add(NewRow)
        End If

        'There must be a structure file
        If strFile <> "" Then
            'Structure
            NewRow = Table1.NewRow
            NewRow("token") = "Structure"
            NewRow("file_name") = RemovePath(strFile)
            Table1.Rows.Add(NewRow)
        End If

        'There must be a crop distribution file
        If cdsfile <> "" Then
            'CropDistribution_Yearly
            NewRow = Table1.NewRow
            NewRow("token") = "CropDistribution_Yearly"
            NewRow("file_name") = RemovePath(cdsfile)
            Table1.Rows.Add(NewRow)
        End If

        ' The remaining tokens are optional and follow the same rule: no row when the variable is
        ' empty.
        If ddhfile <> "" Then
            'Diversion_Historic_Monthly
            NewRow = Table1.NewRow
            NewRow("token") = "Diversion_Historic_Monthly"
            NewRow("file_name") = RemovePath(ddhfile)
            Table1.Rows.Add(NewRow)
        End If

        If pvhfile <> "" Then
            'Well_Historic_Monthly
            NewRow = Table1.NewRow
            NewRow("token") = "Well_Historic_Monthly"
            NewRow("file_name") = RemovePath(pvhfile)
            Table1.Rows.Add(NewRow)
        End If

        If ipyfile <> "" Then
            'IrrigationParameter_Yearly
            NewRow = Table1.NewRow
            NewRow("token") = "IrrigationParameter_Yearly"
            NewRow("file_name") = RemovePath(ipyfile)
            Table1.Rows.Add(NewRow)
        End If

        If ddrfile <> "" Then
            'Diversion_Right
            NewRow = Table1.NewRow
            NewRow("token") = "Diversion_Right"
            NewRow("file_name") = RemovePath(ddrfile)
            Table1.Rows.Add(NewRow)
        End If

        If admfile <> "" Then
            'AdministrationDate_Monthly
            NewRow = Table1.NewRow
            NewRow("token") = "AdministrationDate_Monthly"
            NewRow("file_name") = RemovePath(admfile)
            Table1.Rows.Add(NewRow)
        End If

        If addfile <> "" Then
            'AdministrationDate_Daily
            NewRow = Table1.NewRow
            NewRow("token") = "AdministrationDate_Daily"
            NewRow("file_name") = RemovePath(addfile)
            Table1.Rows.Add(NewRow)
        End If

        If dddfile <> "" Then
            'Diversion_Historic_Daily
            NewRow = Table1.NewRow
            NewRow("token") = "Diversion_Historic_Daily"
            NewRow("file_name") = RemovePath(dddfile)
            Table1.Rows.Add(NewRow)
        End If

        If drafile <> "" Then
            'Drain_Historic_Monthly
            NewRow = Table1.NewRow
            NewRow("token") = "Drain_Historic_Monthly"
            NewRow("file_name") = RemovePath(drafile)
            Table1.Rows.Add(NewRow)
        End If

        If kpmfile <> "" Then
            'Penman_CropCoefficient
            NewRow = Table1.NewRow
            NewRow("token") = "Penman_CropCoefficient"
            NewRow("file_name") = RemovePath(kpmfile)
            Table1.Rows.Add(NewRow)
        End If

        If tmxfile <> "" Then
            'MaxTemperature_Daily
            NewRow = Table1.NewRow
            NewRow("token") = "MaxTemperature_Daily"
            NewRow("file_name") = RemovePath(tmxfile)
            Table1.Rows.Add(NewRow)
        End If

        If tmnfile <> "" Then
            'MinTemperature_Daily
            NewRow = Table1.NewRow
            NewRow("token") = "MinTemperature_Daily"
            NewRow("file_name") = RemovePath(tmnfile)
            Table1.Rows.Add(NewRow)
        End If

        If pdyfile <> "" Then
            'Precipitation_Daily
            NewRow = Table1.NewRow
            NewRow("token") = "Precipitation_Daily"
            NewRow("file_name") = RemovePath(pdyfile)
            Table1.Rows.Add(NewRow)
        End If

        If solfile <> "" Then
            'SolarRadiation_Daily
            NewRow = Table1.NewRow
            NewRow("token") = "SolarRadiation_Daily"
            NewRow("file_name") = RemovePath(solfile)
            Table1.Rows.Add(NewRow)
        End If

        If vapfile <> "" Then
            'VaporPressure_Daily
            NewRow = Table1.NewRow
            NewRow("token") = "VaporPressure_Daily"
            NewRow("file_name") = RemovePath(vapfile)
            Table1.Rows.Add(NewRow)
        End If

        If wndfile <> "" Then
            'Wind_Daily
            NewRow = Table1.NewRow
            NewRow("token") = "Wind_Daily"
            NewRow("file_name") = RemovePath(wndfile)
            Table1.Rows.Add(NewRow)
        End If

        'GIS Coverages are limited to fixed names, so do not load them

        Table1 = Nothing

    End Sub

    ''' <summary>
    ''' The lines use the same token names and order as the scenario_files rows, but they write the
    ''' full stored paths, not the stripped names kept in the data set.
    ''' </summary>
    Public Sub CreateRCUfile(ByVal RCUFileName As String)

        Dim pFile As StreamWriter

        ' An existing file at this path is overwritten, not appended to.
        pFile = New StreamWriter(RCUFileName)

        ' Date.Now is formatted with the current culture, so this header line differs between
        ' machines.
        pFile.WriteLine("# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)
        pFile.WriteLine("# --------------------------------- ")

        ' A token line is written only when its variable is set, so the file never contains a
        ' token with an empty value.
        If ccufile <> "" Then pFile.WriteLine("CUControl = " & ccufile)
        If clifile <> "" Then pFile.WriteLine("ClimateStation = " & clifile)
        If tmpfile <> "" Then pFile.WriteLine("MeanTemperature_Monthly = " & tmpfile)
        If pptfile <> "" Then pFile.WriteLine("Precipitation_Monthly = " & pptfile)
        If fdfile <> "" Then pFile.WriteLine("FrostDate_Yearly = " & fdfile)
        If cchfile <> "" Then pFile.WriteLine("CropCharacteristic = " & cchfile)
        If kbcfile <> "" Then pFile.WriteLine("Blaney-Criddle_CropCoefficient = " & kbcfile)
        If strFile <> "" Then pFile.WriteLine("Structure = " & strFile)
        If cdsfile <> "" Then pFile.WriteLine("CropDistribution_Yearly = " & cdsfile)
        If ddhfile <> "" Then pFile.WriteLine("Diversion_Historic_Monthly = " & ddhfile)
        If pvhfile <> "" Then pFile.WriteLine("Well_Historic_Monthly = " & pvhfile)
        If ipyfile <> "" Then pFile.WriteLine("IrrigationParameter_Yearly = " & ipyfile)
        If ddrfile <> "" Then pFile.WriteLine("Diversion_Right = " & ddrfile)
        If admfile <> "" Then pFile.WriteLine("AdministrationDate_Monthly = " & admfile)
        If addfile <> "" Then pFile.WriteLine("AdministrationDate_Daily = " & addfile)
        If dddfile <> "" Then pFile.WriteLine("Diversion_Historic_Daily = " & dddfile)
        If drafile <> "" Then pFile.WriteLine("Drain_Historic_Monthly = " & drafile)
        If kpmfile <> "" Then pFile.WriteLine("Penman_CropCoefficient = " & kpmfile)
        If tmxfile <> "" Then pFile.WriteLine("MaxTemperature_Daily = " & tmxfile)
        If tmnfile <> "" Then pFile.WriteLine("MinTemperature_Daily = " & tmnfile)
        If pdyfile <> "" Then pFile.WriteLine("Precipitation_Daily = " & pdyfile)
        If solfile <> "" Then pFile.WriteLine("SolarRadiation_Daily = " & solfile)
        If vapfile <> "" Then pFile.WriteLine("VaporPressure_Daily = " & vapfile)
        If wndfile <> "" Then pFile.WriteLine("Wind_Daily = " & wndfile)

        ' Close flushes the buffered text; without it the file can end up empty or cut short.
        pFile.Close()

    End Sub

End Module
