Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Module PublicFunctions

    '****************************************************************************************************
    'CROP CHARACTERISTICS (CCH) AND BLANEY-CRIDDLE CROP COEFFICIENTS (KBC) FOR THE WIZARD
    '****************************************************************************************************

    ''' <summary>
    ''' Fills the source dataset's crop_characteristics table with every crop GetCropsAll returns,
    ''' numbered 1, 2, ... in the order received, and notes the source in table_list. Earlier crop
    ''' rows and cch_copied_records are removed. Values are mapped as in
    ''' CreateCCHFileFromHydroBaseWebService: frost methods become 0, 1 or 2 and null (-999) cutting
    ''' intervals become 0.
    ''' </summary>
    Public Sub ImportCCHFileFromHydroBaseWebService()

        Dim i As Integer
        Dim cHBWebService As New us.co.state.zalmenex.www.StateCU

        Dim objLogin As New us.co.state.zalmenex.www.Login
        Dim hbAuth As New us.co.state.zalmenex.www.HbAuthenticationHeader

        Dim cropCCHs() As us.co.state.zalmenex.www.CropCCH
        Dim mNewRow As DataRow

        ' Login to hbWebService
        objLogin = cHBWebService.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        ' GetCropsAll carries the session of this login in its authentication header.
        hbAuth.UserNum = objLogin.userNum
        hbAuth.SessionID = objLogin.sessionId.ToString
        cHBWebService.HbAuthenticationHeaderValue = hbAuth

        ' Get the crop characteristics in the database
        cropCCHs = cHBWebService.GetCropsAll

        StateCUSourceDataSet.Tables("cch_copied_records").Clear()
        StateCUSourceDataSet.Tables("crop_characteristics").Clear()
        SetSourceTableListNote("crop_characteristics", "created by StateCU wizard using crops from HydroBase web service GetCropsAll()")

        With StateCUSourceDataSet.Tables("crop_characteristics")
            For i = 0 To cropCCHs.Length - 1
                mNewRow = .NewRow
                mNewRow.Item("crop_index") = i + 1
                mNewRow.Item("crop_name") = Trim(cropCCHs(i).cropname)
                mNewRow.Item("PlantingMonth") = cropCCHs(i).plantingmon
                mNewRow.Item("PlantingDay") = cropCCHs(i).plantingday
                mNewRow.Item("HarvestMonth") = cropCCHs(i).harvestmon
                mNewRow.Item("HarvestDay") = cropCCHs(i).harvestday
                mNewRow.Item("DaysToFullCover") = cropCCHs(i).daystofullcover
                mNewRow.Item("SeasonLength") = cropCCHs(i).lengthofseason
                mNewRow.Item("EarlyMoistureTempF") = cropCCHs(i).tempearlymoisture
                mNewRow.Item("LateMoistureTempF") = cropCCHs(i).templatemoisture
                mNewRow.Item("MADLevel") = cropCCHs(i).madlevel
                mNewRow.Item("RootZoneInit") = cropCCHs(i).initialroot
                mNewRow.Item("RootZoneMax") = cropCCHs(i).maxroot
                mNewRow.Item("AWHCapacity") = cropCCHs(i).AvailWaterHoldingCap
                mNewRow.Item("MaxApplDepth") = cropCCHs(i).maxappdepth
                mNewRow.Item("SpringFrostDateFlag") = FrostMethodCode(cropCCHs(i).springfrostmethod)
                mNewRow.Item("FallFrostDateFlag") = FrostMethodCode(cropCCHs(i).fallfrostmethod)
                ' The two cutting intervals sit where the CCH loader reads AlfalfaCut2Days and
                ' AlfalfaCut3Days (columns 129 and 135).
                If cropCCHs(i).daystofirstcut = -999 Then
                    mNewRow.Item("AlfalfaCut2Days") = 0
                Else
                    mNewRow.Item("AlfalfaCut2Days") = cropCCHs(i).daystofirstcut
                End If
                If cropCCHs(i).daysbetweencuts = -999 Then
                    mNewRow.Item("AlfalfaCut3Days") = 0
                Else
                    mNewRow.Item("AlfalfaCut3Days") = cropCCHs(i).daysbetweencuts
                End If
                .Rows.Add(mNewRow)
            Next i
        End With

    End Sub

    ''' <summary>
    ''' Fills the source dataset's blaney_criddle_crop_coefficient_list (one row per crop, in the
    ''' order first received, numbered 1, 2, ...) and blaney_criddle_crop_coefficients (one row per
    ''' curve point) from GetCropBcCoeffs, and notes the source in table_list. Earlier rows and
    ''' kbc_copied_records are removed.
    ''' </summary>
    Public Sub ImportKBCFileFromHydroBaseWebService()

        Dim i As Integer
        Dim cHBWebService As New us.co.state.zalmenex.www.StateCU

        Dim objLogin As New us.co.state.zalmenex.www.Login
        Dim hbAuth As New us.co.state.zalmenex.www.HbAuthenticationHeader

        Dim cropKBCs() As us.co.state.zalmenex.www.CropKBC
        Dim myCropRows() As DataRow
        Dim mNewRow As DataRow
        Dim cropIndex As Integer

        ' Login to hbWebService
        objLogin = cHBWebService.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        ' GetCropBcCoeffs carries the session of this login in its authentication header.
        hbAuth.UserNum = objLogin.userNum
        hbAuth.SessionID = objLogin.sessionId.ToString
        cHBWebService.HbAuthenticationHeaderValue = hbAuth

        ' Get the Blaney-Criddle crop coefficients in the database, one entry per curve point
        cropKBCs = cHBWebService.GetCropBcCoeffs

        StateCUSourceDataSet.Tables("kbc_copied_records").Clear()
        StateCUSourceDataSet.Tables("blaney_criddle_crop_coefficients").Clear()
        StateCUSourceDataSet.Tables("blaney_criddle_crop_coefficient_list").Clear()
        SetSourceTableListNote("blaney_criddle_crop_coefficient_list", "created by StateCU wizard using crop coefficients from HydroBase web service GetCropBcCoeffs()")

        For i = 0 To cropKBCs.Length - 1
            With StateCUSourceDataSet.Tables("blaney_criddle_crop_coefficient_list")
                myCropRows = .Select("crop_name = '" & Replace(Trim(cropKBCs(i).cropname), "'", "''") & "'")
                If myCropRows.Length = 0 Then
                    cropIndex = .Rows.Count + 1
                    mNewRow = .NewRow
                    mNewRow.Item("crop_index") = cropIndex
                    mNewRow.Item("crop_name") = Trim(cropKBCs(i).cropname)
                    mNewRow.Item("coefficient_type") = Trim(cropKBCs(i).growthCurveType)
                    mNewRow.Item("cu_method_flag") = cropKBCs(i).cuMethodFlag
                    .Rows.Add(mNewRow)
                Else
                    cropIndex = myCropRows(0).Item("crop_index")
                End If
            End With

            With StateCUSourceDataSet.Tables("blaney_criddle_crop_coefficients")
                mNewRow = .NewRow
                mNewRow.Item("crop_index") = cropIndex
                mNewRow.Item("growth_curve_x") = cropKBCs(i).curveValue
                mNewRow.Item("growth_curve_y") = cropKBCs(i).coefficient
                .Rows.Add(mNewRow)
            End With
        Next i

    End Sub

    ''' <summary>
    ''' Writes the crop characteristics file from the target dataset: a header, the table_list
    ''' notes, the copied records, then one record per crop in crop_index order laid out as
    ''' LoadCCHFileIntoSourceDataset reads it (name in 1-30, crop number in 32-37, then 6-column
    ''' right-justified fields from column 38). An existing file of that name is replaced.
    ''' </summary>
    Public Sub CreateCCHFileFromTargetDataset(ByVal myFileName As String)

        Dim myDataRows() As DataRow
        Dim myRow As DataRow
        Dim i As Integer
        Dim OutStream As New IO.StreamWriter(myFileName)

        OutStream.WriteLine("# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)

        'Get the comments
        myDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'crop_characteristics'")
        For i = 1 To myDataRows.Length
            OutStream.WriteLine("# " & myDataRows(i - 1).Item("note").ToString)
        Next
        OutStream.WriteLine("# ------------------------------------------------ ")

        For Each myRow In StateCUTargetDataSet.Tables("cch_copied_records").Rows
            OutStream.WriteLine(myRow("record_text"))
        Next

        For Each myRow In StateCUTargetDataSet.Tables("crop_characteristics").Select("", "crop_index")
            With myRow
                ' The formats are those of CreateCCHFileFromHydroBaseWebService. The cutting
                ' intervals are written for every crop and are blank when 0 or unset.
                OutStream.WriteLine(VB.Left(.Item("crop_name"), 30) & Space(30 - Len(VB.Left(.Item("crop_name"), 30))) & " " & _
                    cch_field(.Item("crop_index"), "#0") & _
                    cch_field(.Item("PlantingMonth"), "#0") & cch_field(.Item("PlantingDay"), "#0") & _
                    cch_field(.Item("HarvestMonth"), "#0") & cch_field(.Item("HarvestDay"), "#0") & _
                    cch_field(.Item("DaysToFullCover"), "##0") & cch_field(.Item("SeasonLength"), "##0") & _
                    cch_field(.Item("EarlyMoistureTempF"), "##0") & cch_field(.Item("LateMoistureTempF"), "##0") & _
                    cch_field(.Item("MADLevel"), "##0") & _
                    cch_field(.Item("RootZoneInit"), "0.0") & cch_field(.Item("RootZoneMax"), "0.0") & _
                    cch_field(.Item("AWHCapacity"), "0.0") & cch_field(.Item("MaxApplDepth"), "0.0") & _
                    cch_field(.Item("SpringFrostDateFlag"), "#0") & cch_field(.Item("FallFrostDateFlag"), "#0") & _
                    cch_field(.Item("AlfalfaCut2Days"), "##") & cch_field(.Item("AlfalfaCut3Days"), "##"))
            End With
        Next

        OutStream.Close()

    End Sub

    ''' <summary>
    ''' Writes the Blaney-Criddle crop coefficient file from the target dataset in the layout of
    ''' frmCropCoef.SaveKBCfile, which GetCropListFromKBCfile reads: "#" comment lines, a title
    ''' line, the crop count, then per crop "n NAME Day|Percent flag" followed by its curve points
    ''' "x  coefficient" in growth_curve_x order. An existing file of that name is replaced.
    ''' </summary>
    Public Sub CreateKBCFileFromTargetDataset(ByVal myFileName As String)

        Dim myDataRows() As DataRow
        Dim myCropRows() As DataRow
        Dim myRow As DataRow
        Dim i, j As Integer
        Dim OutStream As New IO.StreamWriter(myFileName)

        OutStream.WriteLine("# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)

        'Get the comments
        myDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'blaney_criddle_crop_coefficient_list'")
        For i = 1 To myDataRows.Length
            OutStream.WriteLine("# " & myDataRows(i - 1).Item("note").ToString)
        Next
        OutStream.WriteLine("# ------------------------------------------------ ")

        For Each myRow In StateCUTargetDataSet.Tables("kbc_copied_records").Rows
            OutStream.WriteLine(myRow("record_text"))
        Next

        ' The reader skips the title and the count line; crops follow until the end of the file.
        OutStream.WriteLine("Crop Coefficient Curves")
        myCropRows = StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficient_list").Select("", "crop_index")
        OutStream.WriteLine(Format(myCropRows.Length, "##"))

        For j = 1 To myCropRows.Length
            With myCropRows(j - 1)
                OutStream.WriteLine(Format(j, "##") & " " & .Item("crop_name") & " " & .Item("coefficient_type") & " " & .Item("cu_method_flag"))
                ' As in SaveKBCfile the curve value starts in column 1 and the coefficient in
                ' column 8.
                For Each myRow In StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficients").Select("crop_index = " & .Item("crop_index"), "growth_curve_x")
                    OutStream.WriteLine(Format(myRow.Item("growth_curve_x"), "##0").PadRight(7) & Format(myRow.Item("growth_curve_y"), "0.00##"))
                Next
            End With
        Next j

        OutStream.Close()

    End Sub

    ''' <summary>
    ''' Frost date method as the CCH file codes it: 0 monthly-mean, 1 28-deg, 2 32-deg; any other
    ''' text, blank included, gives 0.
    ''' </summary>
    Private Function FrostMethodCode(ByVal myMethod As String) As Integer

        Select Case Trim(myMethod)
            Case "monthly-mean"
                FrostMethodCode = 0
            Case "28-deg"
                FrostMethodCode = 1
            Case "32-deg"
                FrostMethodCode = 2
            Case Else
                FrostMethodCode = 0
        End Select

    End Function

    ''' <summary>
    ''' One right-justified 6-column CCH field. An unset value (DBNull) is written as 0.
    ''' </summary>
    Private Function cch_field(ByVal myValue As Object, ByVal myFormat As String) As String

        If IsDBNull(myValue) Then myValue = 0
        cch_field = right_justify(Format(myValue, myFormat), 6)

    End Function

    ''' <summary>
    ''' Replaces the source table_list row of one table with a row holding the given note.
    ''' </summary>
    Private Sub SetSourceTableListNote(ByVal myTableName As String, ByVal myNote As String)

        Dim myRow As DataRow

        With StateCUSourceDataSet.Tables("table_list")
            For Each myRow In .Select("name = '" & myTableName & "'")
                .Rows.Remove(myRow)
            Next
            myRow = .NewRow
            myRow.Item("name") = myTableName
            myRow.Item("note") = myNote
            .Rows.Add(myRow)
        End With

    End Sub

End Module
