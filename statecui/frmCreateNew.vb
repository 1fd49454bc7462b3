Option Strict Off
Option Explicit On
''' <summary>
''' File > Create new StateCU "subset" scenario: writes a new scenario folder beside the open
''' scenario's folder, holding a .rcu and the scenario's data files with only the chosen climate
''' stations (climate station scenario, iclim = 0) or structures (structure scenario), and offers
''' to open it.
''' </summary>
Friend Class frmCreateNew
    ''' <summary>
    ''' Trimmed ID of each list entry, in list order.
    ''' </summary>
    Dim EntryID As New List(Of String)
    ''' <summary>
    ''' Climate station IDs (StationIDs) and structure IDs (StructureIDs) kept in the new scenario.
    ''' </summary>
    Dim StationIDs As New List(Of String)
    Dim StructureIDs As New List(Of String)

    Private Sub frmCreateNew_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        txtName.Text = ""
        lstEntries.Items.Clear()
        EntryID.Clear()
        If iclim = 0 Then
            Label2.Text = "Climate stations to include in the new scenario:"
            For i = 1 To NumSta
                EntryID.Add(Trim(StaID(i)))
                lstEntries.Items.Add(Trim(StaID(i)) & " - " & Trim(StaName(i)))
            Next i
        Else
            Label2.Text = "Structures to include in the new scenario:"
            For i = 1 To NumStr
                EntryID.Add(Trim(StrID(i)))
                lstEntries.Items.Add(Trim(StrID(i)) & " - " & Trim(StrName(i)))
            Next i
        End If
        Label3.Text = "The new scenario folder is created beside the folder of scenario " & scenario & "."
    End Sub

    Private Sub cmdCreate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreate.Click
        Dim pScenarioName, folder, separator, newFolder, prefix, newRcu, token, fileName, fileType, ext As String
        Dim cut As Integer

        ' The name is checked as the wizard checks it.
        pScenarioName = Trim(txtName.Text)
        If pScenarioName = "" Then
            MsgBox("Missing scenario name.  Enter a new scenario name.")
            txtName.Focus()
            Return
        ElseIf pScenarioName Like "*[/\:*?""<>!@#$%^&()~{}|`=]*" Then
            MsgBox("Scenario name contains illegal characters.  Enter a new scenario name.")
            txtName.Focus()
            Return
        ElseIf (InStr(pScenarioName, " ") > 0) Then
            MsgBox("Scenario name can not contain spaces.  Enter a new scenario name.")
            txtName.Focus()
            Return
        ElseIf (Len(pScenarioName) > 20) Then
            MsgBox("Scenario name too long - limited to 20 characters.  Enter a new scenario name.")
            txtName.Focus()
            Return
        ElseIf lstEntries.CheckedIndices.Count = 0 Then
            MsgBox("Nothing is selected.  Check the " & IIf(iclim = 0, "climate stations", "structures") & " to include in the new scenario.")
            Return
        End If

        ' The new folder sits beside the scenario folder: datapath without its trailing separator,
        ' cut after the separator before the folder name.
        folder = datapath.TrimEnd("\"c, "/"c)
        cut = Math.Max(folder.LastIndexOf("\"c), folder.LastIndexOf("/"c))
        separator = "\"
        If cut >= 0 Then separator = folder.Substring(cut, 1)
        newFolder = folder.Substring(0, cut + 1) & pScenarioName
        prefix = newFolder & separator & pScenarioName & "."
        newRcu = prefix & "rcu"
        If My.Computer.FileSystem.DirectoryExists(newFolder) Then
            MsgBox("Scenario name already exists.  Enter a new scenario name.")
            txtName.Focus()
            Return
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            My.Computer.FileSystem.CreateDirectory(newFolder)

            StationIDs.Clear()
            StructureIDs.Clear()
            For Each i As Integer In lstEntries.CheckedIndices
                If iclim = 0 Then StationIDs.Add(EntryID(i)) Else StructureIDs.Add(EntryID(i))
            Next

            ' The STR file decides which structures stay (and, for a structure scenario, which
            ' climate stations they need), so it is written first.
            WriteSTRSubset(strFile, prefix & "str")

            ' Each file of the open scenario (rows from the file-name variables, missing files
            ' blanked) goes to the new folder as <name>.<extension of its key>; the GIS layers keep
            ' their files.
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            For Each row As DataRow In StateCUSourceDataSet.Tables("scenario_files").Rows
                token = row("token").ToString
                fileName = row("file_name").ToString
                fileType = ""
                ext = ""
                If fileName <> "" And Not token.StartsWith("gis_") And ConvertFileTypeTokenToFileTypeAndExtension(token, fileType, ext) Then
                    Select Case ext
                        Case "str"
                            'written above
                        Case "cli"
                            WriteLineSubset(fileName, prefix & ext, StationIDs, 1)
                        Case "ddr"
                            WriteLineSubset(fileName, prefix & ext, StructureIDs, 37)
                        Case "tmp", "ppt", "fd", "tmx", "tmn", "pdy", "wnd", "vap", "sol", "cds", "ddh", "pvh", "ipy", "ddy"
                            If Not WriteDatasetSubset(ext, fileName, prefix & ext) Then
                                Throw New System.Exception("could not read " & fileName)
                            End If
                        Case Else
                            My.Computer.FileSystem.CopyFile(fileName, prefix & ext)
                    End Select
                    ' Named without folder, relative to the new .rcu, as the wizard writes them.
                    row("file_name") = pScenarioName & "." & ext
                End If
            Next row

            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            CreateRCUFileFromTargetDataset(newRcu, "# Subset of scenario " & scenario & " created by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
            ' Back to the open scenario's file names.
            LoadRCUDataIntoSourceDataSet()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error: could not create the new scenario in " & newFolder & ": " & ex.Message)
            Return
        End Try
        Me.Cursor = Cursors.Default

        If MsgBox("The new scenario was created: " & newRcu & vbCrLf & "Do you want to open it now?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            Me.Close()
            initfm.scenario_open(newRcu)
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies the STR entries to keep, each with its weight lines (their number is in columns
    ''' 84-87), and "#" lines. A structure scenario keeps the chosen structures and then needs the
    ''' climate stations they are weighted to. A climate station scenario keeps the entries of the
    ''' chosen stations and the fields weighted only to chosen stations.
    ''' </summary>
    Private Sub WriteSTRSubset(ByVal src As String, ByVal dst As String)
        Dim record As String
        Dim weights As New List(Of String)
        Dim j, n As Integer
        Dim keep As Boolean

        Using sr As New IO.StreamReader(src), sw As New IO.StreamWriter(dst)
            Do While sr.Peek() >= 0
                record = sr.ReadLine()
                If Mid(record, 1, 1) = "#" Then
                    sw.WriteLine(record)
                ElseIf Trim(record) <> "" Then
                    n = Val(Mid(record, 84, 4))
                    weights.Clear()
                    For j = 1 To n
                        weights.Add(sr.ReadLine())
                    Next j
                    If iclim = 0 Then
                        keep = StationIDs.Contains(Trim(Mid(record, 1, 12))) Or (n > 0 And weights.TrueForAll(Function(w) StationIDs.Contains(Trim(Mid(w, 1, 12)))))
                    Else
                        keep = StructureIDs.Contains(Trim(Mid(record, 1, 12)))
                    End If
                    If keep Then
                        If Not StructureIDs.Contains(Trim(Mid(record, 1, 12))) Then StructureIDs.Add(Trim(Mid(record, 1, 12)))
                        sw.WriteLine(record)
                        For Each w As String In weights
                            sw.WriteLine(w)
                            If Not StationIDs.Contains(Trim(Mid(w, 1, 12))) Then StationIDs.Add(Trim(Mid(w, 1, 12)))
                        Next
                    End If
                End If
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Copies "#" lines and the lines whose ID (12 characters from the given column) is kept: the
    ''' stations of a .cli (column 1), the water rights of the structures of a .ddr (column 37).
    ''' </summary>
    Private Sub WriteLineSubset(ByVal src As String, ByVal dst As String, ByVal ids As List(Of String), ByVal column As Integer)
        Dim record As String
        Using sr As New IO.StreamReader(src), sw As New IO.StreamWriter(dst)
            Do While sr.Peek() >= 0
                record = sr.ReadLine()
                If Mid(record, 1, 1) = "#" Or ids.Contains(Trim(Mid(record, column, 12))) Then sw.WriteLine(record)
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Loads a time-series file into the source dataset, drops the rows of the stations or
    ''' structures left out, and writes the rest through the target dataset.
    ''' </summary>
    Private Function WriteDatasetSubset(ByVal ext As String, ByVal src As String, ByVal dst As String) As Boolean
        Dim comment As String = "# Subset of scenario " & scenario & " created by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name
        Select Case ext
            Case "tmp"
                If Not LoadTMPFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_meantemp")
                CopyTMPCopiedRecordsFromSourceToTargetDataset()
                CopyTMPFileFromSourceToTargetDataset()
                CreateTMPFileFromTargetDataset(dst, comment)
            Case "ppt"
                If Not LoadPPTFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_precip")
                CopyPPTCopiedRecordsFromSourceToTargetDataset()
                CopyPPTFileFromSourceToTargetDataset()
                CreatePPTFileFromTargetDataset(dst, comment)
            Case "fd"
                If Not LoadFDFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_frostdate")
                CopyFDCopiedRecordsFromSourceToTargetDataset()
                CopyFDFileFromSourceToTargetDataset()
                CreateFDFileFromTargetDataset(dst, comment)
            Case "tmx"
                If Not LoadTMXFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_daily_tmx")
                CopyTMXCopiedRecordsFromSourceToTargetDataset()
                CopyTMXFileFromSourceToTargetDataset()
                CreateTMXFileFromTargetDataset(dst, comment)
            Case "tmn"
                If Not LoadTMNFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_daily_tmn")
                CopyTMNCopiedRecordsFromSourceToTargetDataset()
                CopyTMNFileFromSourceToTargetDataset()
                CreateTMNFileFromTargetDataset(dst, comment)
            Case "pdy"
                If Not LoadPDYFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_daily_pdy")
                CopyPDYCopiedRecordsFromSourceToTargetDataset()
                CopyPDYFileFromSourceToTargetDataset()
                CreatePDYFileFromTargetDataset(dst, comment)
            Case "wnd"
                If Not LoadWNDFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_daily_wnd")
                CopyWNDCopiedRecordsFromSourceToTargetDataset()
                CopyWNDFileFromSourceToTargetDataset()
                CreateWNDFileFromTargetDataset(dst, comment)
            Case "vap"
                If Not LoadVAPFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_daily_vap")
                CopyVAPCopiedRecordsFromSourceToTargetDataset()
                CopyVAPFileFromSourceToTargetDataset()
                CreateVAPFileFromTargetDataset(dst, comment)
            Case "sol"
                If Not LoadSOLFileIntoSourceDataset(src) Then Return False
                KeepRows("stations_daily_sol")
                CopySOLCopiedRecordsFromSourceToTargetDataset()
                CopySOLFileFromSourceToTargetDataset()
                CreateSOLFileFromTargetDataset(dst, comment)
            Case "cds"
                If Not LoadCDSFileIntoSourceDataset(src) Then Return False
                KeepRows("structures_to_crops")
                CopyCDSCopiedRecordsFromSourceToTargetDataset()
                CopyCDSFileFromSourceToTargetDataset()
                CreateCDSFileFromTargetDataset(dst, comment)
            Case "ddh"
                If Not LoadDDHFileIntoSourceDataset(src) Then Return False
                KeepRows("structures_diversions")
                CopyDDHCopiedRecordsFromSourceToTargetDataset()
                CopyDDHFileFromSourceToTargetDataset()
                CreateDDHFileFromTargetDataset(dst, comment)
            Case "pvh"
                If Not LoadPVHFileIntoSourceDataset(src) Then Return False
                KeepRows("structures_pumping")
                CopyPVHCopiedRecordsFromSourceToTargetDataset()
                CopyPVHFileFromSourceToTargetDataset()
                CreatePVHFileFromTargetDataset(dst, comment)
            Case "ipy"
                If Not LoadIPYFileIntoSourceDataset(src) Then Return False
                KeepRows("structures_efficiency")
                KeepRows("structures_irrigation_method")
                KeepRows("structures_max_pumping")
                KeepRows("structures_gwmode")
                CopyIPYCopiedRecordsFromSourceToTargetDataset()
                CopyIPYDataFromSourceToTargetDataset()
                CreateIPYFileFromTargetDataset(dst, comment)
            Case "ddy"
                If Not LoadDDDFileIntoSourceDataset(src) Then Return False
                KeepRows("structures_daily_ddd")
                CopyDDDCopiedRecordsFromSourceToTargetDataset()
                CopyDDDFileFromSourceToTargetDataset()
                CreateDDDFileFromTargetDataset(dst, comment)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Drops the rows whose station ("id") or structure ("wdid") is not kept.
    ''' </summary>
    Private Sub KeepRows(ByVal tableName As String)
        Dim ids As List(Of String) = IIf(tableName.StartsWith("structures_"), StructureIDs, StationIDs)
        Dim idColumn As String = IIf(StateCUSourceDataSet.Tables(tableName).Columns.Contains("wdid"), "wdid", "id")
        For Each row As DataRow In StateCUSourceDataSet.Tables(tableName).Select()
            If Not ids.Contains(Trim(row(idColumn).ToString)) Then row.Delete()
        Next
        StateCUSourceDataSet.Tables(tableName).AcceptChanges()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
