' Stand-in for the remote database web service: its database, read from the CSV files of the data
' folder (first line the column names; lines starting with # are comments; no commas inside
' values), and the queries its operations run. Every answer is computed from these files by the
' caller's filters; periods of record and counts come from the time series themselves.
Imports System.Globalization
Imports System.IO
Imports us.co.state.zalmenex.www

Namespace HydroBaseStandIn

    Public Class HydroBaseData

        Private ReadOnly tables As New Dictionary(Of String, List(Of Dictionary(Of String, String)))

        Public Sub New(ByVal folder As String)
            For Each name As String In New String() {"users", "counties", "water_districts", "climate_stations", "precipitation_monthly",
                                                     "temperature_monthly", "frost_dates", "structures", "measurement_types",
                                                     "diversions_monthly", "crop_irrigation", "crops", "crop_coefficients"}
                tables(name) = ReadTable(Path.Combine(folder, name & ".csv"))
            Next
        End Sub

        Private Shared Function ReadTable(ByVal fileName As String) As List(Of Dictionary(Of String, String))
            Dim rows As New List(Of Dictionary(Of String, String))
            Dim columns() As String = Nothing
            For Each line As String In File.ReadAllLines(fileName)
                If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
                Dim values() As String = line.Split(","c)
                If columns Is Nothing Then
                    columns = values
                Else
                    Dim row As New Dictionary(Of String, String)
                    For i As Integer = 0 To columns.Length - 1
                        row(columns(i).Trim()) = If(i < values.Length, values(i).Trim(), "")
                    Next
                    rows.Add(row)
                End If
            Next
            Return rows
        End Function

        Private Shared Function Number(ByVal text As String) As Decimal
            If text = "" Then Return 0
            Return Decimal.Parse(text, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Whole(ByVal text As String) As Integer
            If text = "" Then Return -999
            Return Integer.Parse(text, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function InYears(ByVal row As Dictionary(Of String, String), ByVal firstYear As Integer, ByVal lastYear As Integer) As Boolean
            Dim year As Integer = CInt(row("year"))
            Return (firstYear = 0 OrElse year >= firstYear) AndAlso (lastYear = 0 OrElse year <= lastYear)
        End Function

        ''' <summary>
        ''' The user with this name (any case) and exactly this password, else Nothing.
        ''' </summary>
        Public Function User(ByVal userName As String, ByVal password As String) As Dictionary(Of String, String)
            Return tables("users").FirstOrDefault(Function(u) String.Equals(u("user_name"), Trim(userName), StringComparison.OrdinalIgnoreCase) _
                                                        AndAlso u("password") = password AndAlso userName <> "")
        End Function

        Public Function Counties() As County()
            Return tables("counties").Select(Function(r) New County With {.county = r("county")}).ToArray()
        End Function

        Public Function WaterDistricts() As WaterDistrict()
            Return tables("water_districts").OrderBy(Function(r) CInt(r("wd"))) _
                .Select(Function(r) New WaterDistrict With {.wd = CInt(r("wd")), .div = CInt(r("div")), .wd_name = r("wd_name")}).ToArray()
        End Function

        ''' <summary>
        ''' The stations that pass the filter, with the first and last year and the number of values
        ''' (months; for frost dates, years) of their temperature, precipitation and frost series.
        ''' </summary>
        Public Function Stations(ByVal filter As Func(Of Dictionary(Of String, String), Boolean)) As ClimateStation()
            Dim found As New List(Of ClimateStation)
            For Each r In tables("climate_stations").Where(filter)
                Dim s As New ClimateStation With {
                    .stationNum = CInt(r("station_num")), .stationID = r("station_id"), .stationName = r("name"),
                    .div = CInt(r("div")), .wd = CInt(r("wd")), .county = r("county"), .state = r("state"), .HUC = r("huc"),
                    .elev = Number(r("elev")), .UTM_x = Number(r("utm_x")), .UTM_y = Number(r("utm_y")),
                    .latdecdeg = Number(r("lat")), .longdecdeg = Number(r("lon")), .dataSource = r("data_source"),
                    .meanTempId = CInt(r("meantemp_id")), .precipId = CInt(r("precip_id")), .frostId = CInt(r("frost_id"))}
                Period(tables("temperature_monthly").Where(Function(t) t("meantemp_id") = r("meantemp_id") AndAlso t("meantemp_f") <> ""), s.meanTempStart, s.meanTempEnd, s.meanTempCount)
                Period(tables("precipitation_monthly").Where(Function(t) t("precip_id") = r("precip_id") AndAlso t("precip_in") <> ""), s.precipStart, s.precipEnd, s.precipCount)
                Period(tables("frost_dates").Where(Function(t) t("frost_id") = r("frost_id")), s.frostStart, s.frostEnd, s.frostCount)
                found.Add(s)
            Next
            Return found.ToArray()
        End Function

        Private Shared Sub Period(ByVal series As IEnumerable(Of Dictionary(Of String, String)), ByRef firstYear As Integer, ByRef lastYear As Integer, ByRef count As Integer)
            Dim years = series.Select(Function(t) CInt(t("year"))).ToList()
            count = years.Count
            If count > 0 Then
                firstYear = years.Min()
                lastYear = years.Max()
            End If
        End Sub

        Public Function Precipitation(ByVal precipId As Integer, ByVal firstYear As Integer, ByVal lastYear As Integer) As MonthlyPrecip()
            Return tables("precipitation_monthly").Where(Function(t) CInt(t("precip_id")) = precipId AndAlso t("precip_in") <> "" AndAlso InYears(t, firstYear, lastYear)) _
                .Select(Function(t) New MonthlyPrecip With {.calYear = CInt(t("year")), .calMonth = CInt(t("month")), .totalPrecip = Number(t("precip_in")), .measUnit = "IN"}).ToArray()
        End Function

        Public Function Temperature(ByVal meanTempId As Integer, ByVal firstYear As Integer, ByVal lastYear As Integer) As MonthlyTemp()
            Return tables("temperature_monthly").Where(Function(t) CInt(t("meantemp_id")) = meanTempId AndAlso t("meantemp_f") <> "" AndAlso InYears(t, firstYear, lastYear)) _
                .Select(Function(t) New MonthlyTemp With {.calYear = CInt(t("year")), .calMonth = CInt(t("month")), .meanTemp = Number(t("meantemp_f")), .measUnit = "DEGF"}).ToArray()
        End Function

        ''' <summary>
        ''' A blank month or day is answered as -999 (missing).
        ''' </summary>
        Public Function FrostDates(ByVal frostId As Integer, ByVal firstYear As Integer, ByVal lastYear As Integer) As FrostDate()
            Return tables("frost_dates").Where(Function(t) CInt(t("frost_id")) = frostId AndAlso InYears(t, firstYear, lastYear)) _
                .Select(Function(t) New FrostDate With {.calYear = CInt(t("year")),
                    .calMonthLast28Frost = Whole(t("last28_month")), .calDayLast28Frost = Whole(t("last28_day")),
                    .calMonthLast32Frost = Whole(t("last32_month")), .calDayLast32Frost = Whole(t("last32_day")),
                    .calMonthFirst32Frost = Whole(t("first32_month")), .calDayFirst32Frost = Whole(t("first32_day")),
                    .calMonthFirst28Frost = Whole(t("first28_month")), .calDayFirst28Frost = Whole(t("first28_day"))}).ToArray()
        End Function

        Public Function Structures(ByVal filter As Func(Of Dictionary(Of String, String), Boolean)) As [Structure]()
            Return tables("structures").Where(filter).Select(Function(r) New [Structure] With {
                .wdid = r("wdid"), .structureName = r("name"), .structureType = r("structure_type"), .div = CInt(r("div")),
                .county = r("county"), .elev = Number(r("elev")), .latdecdeg = Number(r("lat")), .longdecdeg = Number(r("lon")),
                .UTM_x = Number(r("utm_x")), .UTM_y = Number(r("utm_y")), .ciu = r("ciu")}).ToArray()
        End Function

        ''' <summary>
        ''' The structure's measurement types in file order (its DivTotal first), each with the
        ''' years and number of its monthly values.
        ''' </summary>
        Public Function MeasurementTypes(ByVal wdid As String) As StructureMeasurementType()
            Dim found As New List(Of StructureMeasurementType)
            For Each r In tables("measurement_types").Where(Function(m) m("wdid") = wdid)
                Dim m As New StructureMeasurementType With {
                    .measurementNum = CInt(r("measurement_num")), .measurementType = r("measurement_type"), .identifier = r("identifier"),
                    .quality = r("quality"), .type = r("type"), .timeStep = r("time_step"), .source = r("source")}
                Period(tables("diversions_monthly").Where(Function(d) d("measurement_num") = r("measurement_num")), m.startYear, m.endYear, m.measurementCount)
                found.Add(m)
            Next
            Return found.ToArray()
        End Function

        ''' <summary>
        ''' The monthly series of one measurement, if it is of the type given.
        ''' </summary>
        Public Function MeasurementDiversions(ByVal measurementNum As Integer, ByVal measurementType As String) As StructureDiversionsTS()
            If Not tables("measurement_types").Any(Function(m) CInt(m("measurement_num")) = measurementNum AndAlso String.Equals(m("measurement_type"), measurementType, StringComparison.OrdinalIgnoreCase)) Then
                Return New StructureDiversionsTS() {}
            End If
            Return tables("diversions_monthly").Where(Function(d) CInt(d("measurement_num")) = measurementNum) _
                .Select(Function(d) New StructureDiversionsTS With {.calYear = CInt(d("year")), .calMonth = CInt(d("month")),
                    .irrYear = CInt(d("year")), .irrMonth = CInt(d("month")), .amount = CSng(Number(d("amount_af")))}).ToArray()
        End Function

        ''' <summary>
        ''' The structure's total diversions: the series of its DivTotal measurement.
        ''' </summary>
        Public Function DivTotalDiversions(ByVal wdid As String) As StructureDiversionsTS()
            Dim total = tables("measurement_types").FirstOrDefault(Function(m) m("wdid") = wdid AndAlso m("measurement_type") = "DivTotal")
            If total Is Nothing Then Return New StructureDiversionsTS() {}
            Return MeasurementDiversions(CInt(total("measurement_num")), "DivTotal")
        End Function

        ''' <summary>
        ''' The structure's irrigated acreage by crop for one year; year 0 gives its latest year.
        ''' </summary>
        Public Function CropIrrigation(ByVal wdid As String, ByVal calYear As Integer) As CropIrrigationSummary()
            Dim rows = tables("crop_irrigation").Where(Function(c) c("wdid") = wdid).ToList()
            If calYear = 0 AndAlso rows.Count > 0 Then calYear = rows.Max(Function(c) CInt(c("year")))
            Return rows.Where(Function(c) CInt(c("year")) = calYear) _
                .Select(Function(c) New CropIrrigationSummary With {.calYear = calYear, .landUse = c("land_use"), .acresTotal = CSng(Number(c("acres")))}).ToArray()
        End Function

        ''' <summary>
        ''' Crop characteristics; a blank cutting interval is answered as -999 (null).
        ''' </summary>
        Public Function CropCharacteristics() As CropCCH()
            Return tables("crops").Select(Function(c) New CropCCH With {
                .CU_method_crop_num = CInt(c("crop_num")), .cropname = c("cropname"),
                .plantingmon = CInt(c("plantingmon")), .plantingday = CInt(c("plantingday")),
                .harvestmon = CInt(c("harvestmon")), .harvestday = CInt(c("harvestday")),
                .daystofullcover = CInt(c("daystofullcover")), .lengthofseason = CInt(c("lengthofseason")),
                .tempearlymoisture = CSng(Number(c("tempearlymoisture"))), .templatemoisture = CSng(Number(c("templatemoisture"))),
                .madlevel = CSng(Number(c("madlevel"))), .initialroot = CSng(Number(c("initialroot"))), .maxroot = CSng(Number(c("maxroot"))),
                .AvailWaterHoldingCap = CSng(Number(c("awc"))), .maxappdepth = CSng(Number(c("maxappdepth"))),
                .springfrostmethod = c("springfrostmethod"), .fallfrostmethod = c("fallfrostmethod"),
                .daystofirstcut = Whole(c("daystofirstcut")), .daysbetweencuts = Whole(c("daysbetweencuts"))}).ToArray()
        End Function

        ''' <summary>
        ''' One entry per curve point of each crop's Blaney-Criddle curve, in crop and point order.
        ''' </summary>
        Public Function CropCoefficients() As CropKBC()
            Dim found As New List(Of CropKBC)
            For Each c In tables("crops").Where(Function(r) r("blaney_criddle_curve") <> "")
                For Each p In tables("crop_coefficients").Where(Function(k) k("crop_num") = c("crop_num")).OrderBy(Function(k) CInt(k("curve_value")))
                    found.Add(New CropKBC With {.CU_method_crop_num = CInt(c("crop_num")), .cropname = c("cropname"),
                        .growthCurveType = c("blaney_criddle_curve"), .cuMethodFlag = CInt(c("cu_method_flag")),
                        .curveValue = CInt(p("curve_value")), .coefficient = CSng(Number(p("coefficient")))})
                Next
            Next
            Return found.ToArray()
        End Function

    End Class

End Namespace
