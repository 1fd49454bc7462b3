' Writes StateCU input text files: a crop characteristics file from crop records fetched over a
' web service, and response, climate station and structure files from tables in
' StateCUTargetDataSet. Each writer opens a StreamWriter on the target path, which replaces any
' existing file, and builds one fixed-width line per record by formatting each value and padding
' it with Space to its column width. The dataset writers add a '#' header, then the notes from
' table_list rows whose name matches their section, then a dashed separator.
' CompleteStateCUFileName resolves a bare name against Dimensions.datapath; in the code shown only
' the response writer calls it, so the other writers use the path exactly as given.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module PublicFunctions
	
	'****************************************************************************************************
	'DATASETS
	'****************************************************************************************************
	'****************************************************************************************************
	
	
	Public Sub CreateCCHFileFromHydroBaseWebService(ByVal myFileName As String)
		
		Dim i As Integer
        Dim cHBWebService As New us.co.state.zalmenex.www.StateCU

        Dim objLogin As New us.co.state.zalmenex.www.Login
        Dim hbAuth As New us.co.state.zalmenex.www.HbAuthenticationHeader

        Dim cropCCHs() As us.co.state.zalmenex.www.CropCCH
        ' Spring frost method code written to the record, chosen per crop from the trimmed method
        ' text below.
        Dim ccharray As Integer
        ' Fall frost method code, chosen the same way as the spring code.
        Dim fallfrostarray As Integer

        Dim daystofirstcut As Integer
        Dim daysbetweencuts As Integer

        ' Login to hbWebService
        objLogin = cHBWebService.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        ' The user number and session ID from the login are copied into the authentication header
        ' and attached to the service object, so the later GetCropsAll call carries them; the
        ' login must come first.
        hbAuth.UserNum = objLogin.userNum
        hbAuth.SessionID = objLogin.sessionId.ToString
        cHBWebService.HbAuthenticationHeaderValue = hbAuth

        ' Get the Crop Coefficent data in the database
        cropCCHs = cHBWebService.GetCropsAll

        ' Opening the writer replaces any existing file at this path; if GetCropsAll returns no
        ' crops, only the three header lines are written.
        Using outFile1 As New IO.StreamWriter(myFileName)

        'Write out header information
        outFile1.WriteLine("# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)
        outFile1.WriteLine("# (called HydroBase web service GetCropsAll() ")
        outFile1.WriteLine("# ------------------------------------------------ ")

        For i = 0 To cropCCHs.Length - 1
            Dim springmethodtrimmed As String = Trim(cropCCHs(i).springfrostmethod.ToString)

            ' Maps the method text to a code: "monthly-mean" gives 0, "28-deg" gives 1, "32-deg"
            ' gives 2, and any other text also gives 0, so unrecognized methods are written as if
            ' they were monthly-mean.
            Select Case springmethodtrimmed
                Case "monthly-mean"
                    ccharray = 0
                Case "28-deg"
                    ccharray = 1
                Case "32-deg"
                    ccharray = 2
                Case Else
                    ccharray = 0
            End Select

            Dim fallmethodtrimmed As String = Trim(cropCCHs(i).fallfrostmethod.ToString)

            ' Uses the same mapping as the spring method, with unknown text again falling back to
            ' 0.
            Select Case fallmethodtrimmed
                Case "monthly-mean"
                    fallfrostarray = 0
                Case "28-deg"
                    fallfrostarray = 1
                Case "32-deg"
                    fallfrostarray = 2
                Case Else
                    fallfrostarray = 0
            End Select


            ' Null values for Daysbetweencut and daystofirstcut will result in 0
            If cropCCHs(i).daystofirstcut = -999 Then
                ' A zero here is later formatted with "##", which drops insignificant zeros and
                ' yields an empty string, so a missing or zero cut value prints as six blanks
                ' rather than "0".
                daystofirstcut = 0
            Else
                daystofirstcut = cropCCHs(i).daystofirstcut
            End If

            If cropCCHs(i).daysbetweencuts = -999 Then
                daysbetweencuts = 0
            Else
                daysbetweencuts = cropCCHs(i).daysbetweencuts
            End If


            ' Builds one record: the crop name padded to 30 characters and a space, then
            ' 6-character right-justified fields for the 1-based sequence number, planting and
            ' harvest month and day, whole-number crop values, four values with one decimal, the
            ' two frost codes and the two cut values. For example, the first crop with planting
            ' month 4 starts its numeric part as "     1     4".
            outFile1.WriteLine(cropCCHs(i).cropname & Space(30 - Len(cropCCHs(i).cropname)) & " " & Space(6 - Len(Format((i + 1), "#0"))) & Format((i + 1), "#0") & Space(6 - Len(Format(cropCCHs(i).plantingmon, "#0"))) & Format(cropCCHs(i).plantingmon, "#0") & Space(6 - Len(Format(cropCCHs(i).plantingday, "#0"))) & Format(cropCCHs(i).plantingday, "#0") & Space(6 - Len((Format(cropCCHs(i).harvestmon, "#0")))) & Format(cropCCHs(i).harvestmon, "#0") & Space(6 - Len((Format(cropCCHs(i).harvestday, "#0")))) & Format(cropCCHs(i).harvestday, "#0") & Space(6 - Len((Format(cropCCHs(i).daystofullcover, "##0")))) & Format(cropCCHs(i).daystofullcover, "##0") & Space(6 - Len((Format(cropCCHs(i).lengthofseason, "##0")))) & Format(cropCCHs(i).lengthofseason, "##0") & Space(6 - Len((Format(cropCCHs(i).tempearlymoisture, "##0")))) & Format(cropCCHs(i).tempearlymoisture, "##0") & Space(6 - Len((Format(cropCCHs(i).templatemoisture, "##0")))) & Format(cropCCHs(i).templatemoisture, "##0") & Space(6 - Len((Format(cropCCHs(i).madlevel, "##0")))) & Format(cropCCHs(i).madlevel, "##0") & Space(6 - Len((Format(cropCCHs(i).initialroot, "0.0")))) & Format(cropCCHs(i).initialroot, "0.0") & Space(6 - Len((Format(cropCCHs(i).maxroot, "0.0")))) & Format(cropCCHs(i).maxroot, "0.0") & Space(6 - Len((Format(cropCCHs(i).AvailWaterHoldingCap, "0.0")))) & Format(cropCCHs(i).AvailWaterHoldingCap, "0.0") & Space(6 - Len((Format(cropCCHs(i).maxappdepth, "0.0")))) & Format(cropCCHs(i).maxappdepth, "0.0") & Space(6 - Len((Format(ccharray, "#0")))) & Format(ccharray, "#0") & Space(6 - Len((Format(fallfrostarray, "#0")))) & Format(fallfrostarray, "#0") & Space(6 - Len((Format(daystofirstcut, "##")))) & Format(daystofirstcut, "##") & Space(6 - Len((Format(daysbetweencuts, "##")))) & Format(daysbetweencuts, "##"))


        Next i
        outFile1.Close()
        End Using

    End Sub
	
	
	''' <summary>
	''' Writes the response file: the caller's comment record, the scenario notes, the stored
	''' records copied as they are, then one "token = file name" line for each scenario file that
	''' has a name.
	''' </summary>
	Public Sub CreateRCUFileFromTargetDataset(ByVal myFileName As String, ByRef myCommentRecord As String)
		
		' A name without a folder (the editors pass rcufile) is the scenario's file in datapath.
		CompleteStateCUFileName(myFileName)
		' The name is completed and file_backup is called before the StreamWriter opens, and so
		' truncates, the file; the backup call therefore sees the file as it was before this
		' write.
		file_backup(myFileName)
		
		
		Dim myDataRows(), aRow As DataRow
		Dim i As Short
		Using OutStream As New IO.StreamWriter(myFileName)
		
		' The comment record goes out as the very first line, exactly as passed, with no "#"
		' added.
		OutStream.WriteLine(myCommentRecord)
		
		'Get the comments
		myDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'scenario_files'")
		' Notes come from table_list rows named scenario_files; if none match, the loop writes
		' nothing and only the separator follows.
		For i = 1 To myDataRows.Length
			OutStream.WriteLine("# " & myDataRows(i - 1).Item("note").ToString)
		Next 
		
		OutStream.WriteLine("# ------------------------------------------------ ")
		
		'Loop through the rcu_copied_records table
		For	Each aRow In StateCUTargetDataSet.Tables("rcu_copied_records").Rows
			' Copied records are written verbatim and always come before the file assignments.
			OutStream.WriteLine(aRow("record_text"))
		Next aRow
		
		'Loop through the scenario_files table
		For	Each aRow In StateCUTargetDataSet.Tables("scenario_files").Rows
			With aRow
				' Rows with an empty file name are skipped, so tokens with no assigned file never
				' appear in the output.
				If .Item("file_name") <> "" Then
                    ' For example, a row with token "abc" and file name "run.xyz" is written as
                    ' "abc = run.xyz".
                    OutStream.WriteLine(.Item("token") & " = " & .Item("file_name"))
				End If
			End With
		Next 
		
		OutStream.Close()
		End Using
		
	End Sub
	
	Public Sub CreateCLIFileFromTargetDataset(ByVal myFileName As String)
		'Purpose:  Create a CLI file from rcu_FILEnumber_scenario_files table.
		'Created:11/16/99
		'History: 11/17/99 Added region1 and region2 descriptors to stations file
		
		
		Dim myDataRows() As DataRow
		Dim myRow As DataRow
		Dim i As Integer
		' The path is used as given; unlike the response writer, no datapath is prepended here.
		Using OutStream As New IO.StreamWriter(myFileName)
		
		
		OutStream.WriteLine("# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)
		
		'Get the comments
		myDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'climate_stations'")
		For i = 1 To myDataRows.Length
			OutStream.WriteLine("# " & myDataRows(i - 1).Item("note").ToString)
		Next 
		OutStream.WriteLine("# ------------------------------------------------ ")
		
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#>  StateCU Climate Stations File")
		OutStream.WriteLine("#>")
		' The format line documents the columns the loop below produces: ID in 12, latitude in 6,
		' elevation in 9, two blanks, Region1 in 20, Region2 in 8, two blanks, name in 24.
		OutStream.WriteLine("#>  Record format (a12,f6.2,f9.2,2x,a20,a8,2x,a24)")
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#>  StationID:  Station identifier (e.g., 3951)")
		OutStream.WriteLine("#>        Lat:  Latitude (decimal degrees)")
		OutStream.WriteLine("#>       Elev:  Elevation (feet)")
		OutStream.WriteLine("#>    Region1:  Region1 (e.g., County)")
		OutStream.WriteLine("#>    Region2:  Region2 (e.g., Hydrologic Unit Code, HUC)")
		OutStream.WriteLine("#>StationName:  Station name")
		OutStream.WriteLine("#>")
		
		OutStream.WriteLine("#> StationID  Lat   Elev            Region1      Region2        StationName")
		OutStream.WriteLine("#>---------eb----eb-------exxb------------------eb------exxb----------------------e")

		
		For	Each myRow In StateCUTargetDataSet.Tables("climate_stations").Rows
			With myRow
				' The ID is left-justified and padded to 12, and latitude is formatted "#0.00",
				' cut to 6 characters and right-justified. For example, latitude 39.5 becomes "
				' 39.50" and elevation 5280 becomes "  5280.00". The region and name fields are
				' truncated with Left and then padded, so each line has the same width.
				OutStream.WriteLine(.Item("id") & Space(12 - Len(.Item("id"))) & Space(6 - Len(VB.Left(Format(.Item("latitude"), "#0.00"), 6))) & VB.Left(Format(.Item("latitude"), "#0.00"), 6) & Space(9 - Len(Format(.Item("elevation"), "###0.00"))) & Format(.Item("elevation"), "###0.00") & Space(2) & VB.Left(.Item("region1"), 20) & Space(20 - Len(VB.Left(.Item("region1"), 20))) & VB.Left(.Item("region2"), 8) & Space(8 - Len(VB.Left(.Item("region2"), 8))) & Space(2) & VB.Left(.Item("name"), 24) & Space(24 - Len(VB.Left(.Item("name"), 24))))
			End With
		Next 
		
		OutStream.Close()
		End Using
		
	End Sub
	
	''' <summary>
	''' Writes the structure file: for each structures row, one location record followed by one line
	''' for each related row in structures_to_climate_stations.
	''' </summary>
	Public Sub CreateSTRFileFromTargetDataset(ByVal myFileName As String)
		
		'Purpose: Create an STR file from target dataset.
		'Created:12/22/99
		
		Dim myDataRows() As DataRow
		Dim mySubDataRows() As DataRow
		Dim myRow As DataRow, mySubRow As DataRow
		
		Dim i As Integer
		Dim j As Integer
		Using OutStream As New IO.StreamWriter(myFileName)
		
		OutStream.WriteLine("# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)
		
		'Get the comments
		myDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures'")
		For i = 1 To myDataRows.Length
			OutStream.WriteLine("# " & myDataRows(i - 1).Item("note").ToString)
		Next 
		OutStream.WriteLine("#------------------------------------------------")
		
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#>  StateCU CU Locations (STR) File")
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#>  Record 1 format (a12,f6.2,11x,a10,10x,i8,2x,a24,i4,f8.4)")
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#>  ID       base_id:  CU Location identifier")
		OutStream.WriteLine("#>  Latitude    blat:  Latitude (decimal degrees)")
		OutStream.WriteLine("#>  Elevation   elev:  Elevation (feet)")
		OutStream.WriteLine("#>  Region1  ttcount:  Region1 (e.g., County)")
		OutStream.WriteLine("#>  Region2    tthuc:  Region2 (e.g., Hydrologic Unit)")
		OutStream.WriteLine("#>                     Optional")
		OutStream.WriteLine("#>  Name     base_id:  CU Location name")
		OutStream.WriteLine("#>  NCli            :  Number of climate stations")
		OutStream.WriteLine("#>  AWC             :  Available water content (fraction)")
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#>  Record 2+ format (a12,f6.2,3f9.2)")
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#>  ClimID          :  Climate station identifier")
		OutStream.WriteLine("#>  TmpWT           :  Temperature station weight (fraction)")
		OutStream.WriteLine("#>  PptWT           :  Precipitation station weight (fraction)")
		OutStream.WriteLine("#>                     Weights for each type should add to 1.0")
		OutStream.WriteLine("#>  OroTmpAdj       :  Orographic temperature station adjustment (DEGF/1000 FT)")
		OutStream.WriteLine("#>  OroPptAdj       :  Orographic precipitation station adjustment (fraction)")
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#>    ID     Lat  Elevation   Region1             Region2       Name               NCli  AWC")
		OutStream.WriteLine("#>---------eb----eb-------bxxb--------exxxxxxxxxxb------exxb----------------------eb--eb------e")
		OutStream.WriteLine("#>")
		OutStream.WriteLine("#> ClimID    TmpWT  PptWt  OroTmpAdj OroPptAdj")
		OutStream.WriteLine("#>---------eb----eb-------eb-------eb-------e")
		
		For	Each myRow In StateCUTargetDataSet.Tables("structures").Rows
			With myRow
				' The location record uses the same layout as a climate station line, followed by
				' the station count right-justified in 4 and the available water content as
				' "#0.0000" in 8. The count comes from the row's climate_station_count column, not
				' from the number of related lines written after it.
				OutStream.WriteLine(VB.Left(.Item("wdid"), 12) & Space(12 - Len(VB.Left(.Item("wdid"), 12))) & Space(6 - Len(VB.Left(Format(.Item("latitude"), "#0.00"), 6))) & VB.Left(Format(.Item("latitude"), "#0.00"), 6) & Space(9 - Len(Format(.Item("elevation"), "###0.00"))) & Format(.Item("elevation"), "###0.00") & Space(2) & VB.Left(.Item("region1"), 20) & Space(20 - Len(VB.Left(.Item("region1"), 20))) & VB.Left(.Item("region2"), 8) & Space(8 - Len(VB.Left(.Item("region2"), 8))) & Space(2) & VB.Left(.Item("name"), 24) & Space(24 - Len(VB.Left(.Item("name"), 24))) & Space(4 - Len(Format(.Item("climate_station_count"), "#0"))) & Format(.Item("climate_station_count"), "#0") & Space(8 - Len(Format(.Item("avail_water_content"), "#0.0000"))) & Format(.Item("avail_water_content"), "#0.0000"))
				
				'Loop through the climate stations related records
				mySubDataRows = StateCUTargetDataSet.Tables("structures_to_climate_stations").Select("wdid = '" & Replace(CStr(.Item("wdid")), "'", "''") & "'")
				' Select returns an empty array when nothing matches, so UBound is -1 and no
				' station lines are written for that structure.
				For j = 0 To UBound(mySubDataRows)
					With mySubDataRows(j)
						' Station line: the ID padded to 12, temperature weight "#0.00" in 6, then
						' precipitation weight and both orographic adjustments "#0.00" in 9 each.
						' For example, a weight of 0.5 is written as "  0.50".
						OutStream.WriteLine(VB.Left(.Item("id"), 12) & Space(12 - Len(VB.Left(.Item("id"), 12))) & Space(6 - Len(Format(.Item("temp_weight"), "#0.00"))) & Format(.Item("temp_weight"), "#0.00") & Space(9 - Len(Format(.Item("precip_weight"), "#0.00"))) & Format(.Item("precip_weight"), "#0.00") & Space(9 - Len(Format(.Item("temp_adj"), "#0.00"))) & Format(.Item("temp_adj"), "#0.00") & Space(9 - Len(Format(.Item("precip_adj"), "#0.00"))) & Format(.Item("precip_adj"), "#0.00"))
					End With
				Next 
			End With
		Next 
		
		
		OutStream.Close()
		End Using
		
	End Sub
	
	
	
	
	
	'****************************************************************************************************
	'WARNING MESSAGES
	'****************************************************************************************************
	
	'****************************************************************************************************
	'MISCELLANEOUS
	'****************************************************************************************************
	
	Public Sub CompleteStateCUFileName(ByRef myFileName As String)
		
		'***************************************************************************************************************************************************
		'Purpose: Append datapath or workingdirectry if the input parameter "myFileName" is not a completely qualified filename
		'***************************************************************************************************************************************************
		If Mid(myFileName, 2, 1) = ":" Or Mid(myFileName, 1, 1) = "\" Or Mid(myFileName, 1, 1) = "/" Then
			'The user has passed in a complete filename
		ElseIf VB.Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then 
			' A name is treated as complete when its second character is ":" or it starts with "\"
			' or "/"; otherwise datapath is prepended. Because the parameter is ByRef, the
			' caller's variable is updated, and this is how the response writer opens the resolved
			' path.
			myFileName = Dimensions.datapath & myFileName
		Else
			' A separator is added only when datapath lacks a trailing "\"; for example, datapath
			' "D:\data" and the name "x.rcu" give "D:\data\x.rcu".
			myFileName = Dimensions.datapath & "\" & myFileName
		End If
		
		
	End Sub
	
	'****************************************************************************************************
	
End Module
