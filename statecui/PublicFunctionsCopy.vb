Option Strict Off
Option Explicit On

Partial Module PublicFunctions

    '****************************************************************************************************
    'COPY FROM SOURCE TO TARGET DATASET
    '****************************************************************************************************
    ' The loaders and editors fill the source dataset; the Create...FileFromTargetDataset writers read
    ' the target dataset. Before a file is written its <x>_copied_records table (the comment records
    ' kept from the loaded file) and its data tables, with their table_list notes, are copied over.
    ' Each copy replaces what the target held for those tables.

    ''' <summary>
    ''' Replaces the rows of one target table with the rows of the source table of the same name.
    ''' Rows deleted in the source are left out, so the writers never meet a deleted row.
    ''' </summary>
    Private Sub CopyTableFromSourceToTargetDataset(ByVal myTableName As String)

        Dim myRow As DataRow

        With StateCUTargetDataSet.Tables(myTableName)
            .Clear()
            .BeginLoadData()
            For Each myRow In StateCUSourceDataSet.Tables(myTableName).Rows
                If myRow.RowState <> DataRowState.Deleted Then
                    .Rows.Add(myRow.ItemArray)
                End If
            Next
            .EndLoadData()
        End With

    End Sub

    ''' <summary>
    ''' Copies the data tables of one file type together with their table_list rows, whose name is
    ''' the table name (the writers read their comment notes from there).
    ''' </summary>
    Private Sub CopyFileTablesFromSourceToTargetDataset(ByVal ParamArray myTableNames() As String)

        Dim myTableName As String
        Dim myRow As DataRow

        For Each myTableName In myTableNames
            CopyTableFromSourceToTargetDataset(myTableName)

            With StateCUTargetDataSet.Tables("table_list")
                For Each myRow In .Select("name = '" & myTableName & "'")
                    .Rows.Remove(myRow)
                Next
                For Each myRow In StateCUSourceDataSet.Tables("table_list").Select("name = '" & myTableName & "'")
                    .Rows.Add(myRow.ItemArray)
                Next
            End With
        Next

    End Sub

    ''' <summary>
    ''' Copies every copied-records table (copied_records and each &lt;x&gt;_copied_records), so the
    ''' file written next keeps its unedited records whatever its type.
    ''' </summary>
    Public Sub CopyCopiedRecordsFromSourceToTargetDataset()

        Dim myTable As DataTable

        For Each myTable In StateCUSourceDataSet.Tables
            If myTable.TableName = "copied_records" Or myTable.TableName.EndsWith("_copied_records") Then
                CopyTableFromSourceToTargetDataset(myTable.TableName)
            End If
        Next

    End Sub

    'RCU - scenario file list
    Public Sub CopyRCUCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("rcu_copied_records")
    End Sub

    Public Sub CopyRCUFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("scenario_files")
    End Sub

    'CLI - climate stations
    Public Sub CopyCLIFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("climate_stations")
    End Sub

    'STR - CU locations and their weighted climate stations
    Public Sub CopySTRFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("structures", "structures_to_climate_stations")
    End Sub

    'CDS - crop distribution
    Public Sub CopyCDSCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("cds_copied_records")
    End Sub

    Public Sub CopyCDSFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("structures_to_crops")
    End Sub

    'CCH - crop characteristics
    Public Sub CopyCCHFileFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("cch_copied_records")
        CopyFileTablesFromSourceToTargetDataset("crop_characteristics")
    End Sub

    'KBC - Blaney-Criddle crop coefficients
    Public Sub CopyKBCFileFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("kbc_copied_records")
        CopyFileTablesFromSourceToTargetDataset("blaney_criddle_crop_coefficient_list", "blaney_criddle_crop_coefficients")
    End Sub

    'TMP - monthly mean temperature
    Public Sub CopyTMPCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("tmp_copied_records")
    End Sub

    Public Sub CopyTMPFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_meantemp")
    End Sub

    'PPT - monthly precipitation
    Public Sub CopyPPTCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("ppt_copied_records")
    End Sub

    Public Sub CopyPPTFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_precip")
    End Sub

    'FD - frost dates
    Public Sub CopyFDCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("fd_copied_records")
    End Sub

    Public Sub CopyFDFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_frostdate")
    End Sub

    'IPY - irrigation parameters (all four tables are written to one file)
    Public Sub CopyIPYCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("ipy_copied_records")
    End Sub

    Public Sub CopyIPYDataFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("structures_efficiency", "structures_irrigation_method", "structures_max_pumping", "structures_gwmode")
    End Sub

    'DDH - monthly historical diversions
    Public Sub CopyDDHCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("ddh_copied_records")
    End Sub

    Public Sub CopyDDHFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("structures_diversions")
    End Sub

    'PVH - monthly historical pumping
    Public Sub CopyPVHCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("pvh_copied_records")
    End Sub

    Public Sub CopyPVHFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("structures_pumping")
    End Sub

    'DDD - daily diversions
    Public Sub CopyDDDCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("ddd_copied_records")
    End Sub

    Public Sub CopyDDDFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("structures_daily_ddd")
    End Sub

    'TMX - daily maximum temperature
    Public Sub CopyTMXCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("tmx_copied_records")
    End Sub

    Public Sub CopyTMXFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_daily_tmx")
    End Sub

    'TMN - daily minimum temperature
    Public Sub CopyTMNCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("tmn_copied_records")
    End Sub

    Public Sub CopyTMNFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_daily_tmn")
    End Sub

    'PDY - daily precipitation
    Public Sub CopyPDYCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("pdy_copied_records")
    End Sub

    Public Sub CopyPDYFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_daily_pdy")
    End Sub

    'WND - daily wind speed
    Public Sub CopyWNDCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("wnd_copied_records")
    End Sub

    Public Sub CopyWNDFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_daily_wnd")
    End Sub

    'SOL - daily solar radiation
    Public Sub CopySOLCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("sol_copied_records")
    End Sub

    Public Sub CopySOLFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_daily_sol")
    End Sub

    'VAP - daily vapor pressure
    Public Sub CopyVAPCopiedRecordsFromSourceToTargetDataset()
        CopyTableFromSourceToTargetDataset("vap_copied_records")
    End Sub

    Public Sub CopyVAPFileFromSourceToTargetDataset()
        CopyFileTablesFromSourceToTargetDataset("stations_daily_vap")
    End Sub

End Module
