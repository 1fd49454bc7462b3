' Stand-in for the model executable statecu.exe: the computation and the output files. Monthly
' Blaney-Criddle potential ET (TR-21 temperature coefficient, crop curve, daylight share from the
' latitude), effective precipitation (SCS or USBR), IWR = potential ET - effective precipitation,
' and for structure scenarios with supply the use of the diversions and pumping. Writes .sum,
' .obc/.opm, .dwb/.4wb/.swb and the binary .bd1 that the report generator reads.
Module Results

    ' Time-series fields after Year, Month Index and Structure Index (long names of the output tokens).
    Friend ReadOnly CropFields As String() = {"Total Irrigated Acreage", "Potential Crop ET", "Effective Precip", "Irrigation Water Reqt"}
    Friend ReadOnly SupplyFields As String() = {"River Diversion", "Conveyance Loss", "Farm Headgate Delivery", "SW to CU",
        "GW Diversion", "GW CU", "Total Crop CU", "CU Shortage", "SW_Non_Consumed", "GW_Non_Consumed", "SW & GW Non_Consumed"}
    Friend ReadOnly MonthNames As String() = {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}
    Friend Fields As New List(Of String)
    Friend Supply As Boolean
    Friend Result As Double(,,,)  ' location, year, month, field
    Friend Temp, Prec As Double(,,)

    Sub Simulate()
        Supply = AnalysisType <> 0 AndAlso SupplyOption > 0
        Fields.AddRange(CropFields)
        If Supply Then Fields.AddRange(SupplyFields)
        Dim ny As Integer = EndYear - BeginYear + 1
        ReDim Result(Locations.Count - 1, ny - 1, 11, Fields.Count - 1), Temp(Locations.Count - 1, ny - 1, 11), Prec(Locations.Count - 1, ny - 1, 11)
        ' Climate-station scenarios hold crop fractions of a unit area: depths in inches; structures: acre-feet.
        Dim scale As Double = If(AnalysisType = 0, 1.0, 1.0 / 12.0)
        For l = 0 To Locations.Count - 1
            Dim loc = Locations(l)
            Dim p = DaylightPercent(loc.Lat)
            For y = 0 To ny - 1
                Dim year As Integer = BeginYear + y
                Dim area As List(Of CropArea) = Nothing
                If Not CropPattern.TryGetValue(Key(loc.Id, year), area) Then
                    Warn("no crop distribution for " & loc.Id.Trim() & " in " & year & ": no crops that year")
                    area = New List(Of CropArea)
                End If
                Dim ipy As Double() = Nothing
                If Supply AndAlso Not Irrigation.TryGetValue(Key(loc.Id, year), ipy) Then
                    Warn("no irrigation parameters for " & loc.Id.Trim() & " in " & year & ": efficiencies of 1 used")
                    ipy = {1.0, 1.0, 1.0, 0, 0, 0, 0}
                End If
                Dim frost = StationFrost(loc, year)
                For m = 0 To 11
                    Temp(l, y, m) = Weighted(Temperature, loc, loc.TmpWeights, year, m, "temperature")
                    If PrecipMethod > 0 Then Prec(l, y, m) = Weighted(Precipitation, loc, loc.PptWeights, year, m, "precipitation")
                    For Each c In area
                        ' Crop ET here always comes from the monthly Blaney-Criddle formula,
                        ' whatever CuMethod is, so in this stub method 5 changes only which
                        ' coefficient curves are read and the output extension. StateCU's own
                        ' Penman-Monteith method differs: it works from daily climate data such as
                        ' humidity, wind and solar radiation, which this stub never reads.
                        Dim et As Double = CropET(Crops(c.Name), year, m + 1, Temp(l, y, m), p(m), frost)
                        Dim re As Double = EffectivePrecip(Prec(l, y, m), et)
                        Result(l, y, m, 0) += c.Acres
                        Result(l, y, m, 1) += c.Acres * et * scale
                        Result(l, y, m, 2) += c.Acres * re * scale
                        Result(l, y, m, 3) += c.Acres * Math.Max(0, et - re) * scale
                    Next
                    If Supply Then Budget(l, y, m, ipy, Monthly(Diversion, loc.Id, year, m), Monthly(Pumping, loc.Id, year, m))
                Next
            Next
        Next
    End Sub

    ' Share (%) of the year's daylight hours in each month at a latitude.
    Function DaylightPercent(lat As Double) As Double()
        Dim hours(11), total As Double
        For d = 1 To 365
            Dim decl As Double = 0.409 * Math.Sin(2 * Math.PI * d / 365 - 1.39)
            Dim n As Double = 24 / Math.PI * Math.Acos(Math.Max(-1, Math.Min(1, -Math.Tan(lat * Math.PI / 180) * Math.Tan(decl))))
            hours(New DateTime(2001, 1, 1).AddDays(d - 1).Month - 1) += n
            total += n
        Next
        Return hours.Select(Function(h) 100 * h / total).ToArray()
    End Function

    Function Weighted(data As Dictionary(Of String, Double()), loc As Location, weights As List(Of Double), year As Integer, m As Integer, what As String) As Double
        Dim sum As Double = 0
        For i = 0 To loc.StationIds.Count - 1
            Dim v As Double() = Nothing
            If Not data.TryGetValue(Key(loc.StationIds(i), year), v) OrElse v(m) <= -998 Then
                Throw New InputError(what & " of climate station " & loc.StationIds(i).Trim() & " for " & MonthNames(m) & " " & year & " is missing")
            End If
            sum += weights(i) * v(m)
        Next
        Return sum
    End Function

    Function Monthly(data As Dictionary(Of String, Double()), id As String, year As Integer, m As Integer) As Double
        Dim v As Double() = Nothing
        Return If(data.TryGetValue(Key(id, year), v) AndAlso v(m) > -998, v(m), 0)
    End Function

    ' Frost dates of the location's station with the largest temperature weight.
    Function StationFrost(loc As Location, year As Integer) As Double()
        Dim frost As Double() = Nothing
        If loc.StationIds.Count = 0 Then Return Nothing
        Dim best As Integer = loc.TmpWeights.IndexOf(loc.TmpWeights.Max())
        Return If(FrostDates.TryGetValue(Key(loc.StationIds(best), year), frost), frost, Nothing)
    End Function

    ' Potential ET (inches) of a crop in a month: the season runs from planting to harvest, after
    ' the last spring frost and before the first fall frost the crop's frost flags name (1 = 28 F,
    ' 2 = 32 F); u = kc * kt * t * p / 100 over the month's days in the season.
    Function CropET(c As Crop, year As Integer, month As Integer, t As Double, p As Double, frost As Double()) As Double
        Dim first As Double = DayOfYear(year, c.PlantMo, c.PlantDay), last As Double = DayOfYear(year, c.HarvMo, c.HarvDay)
        If frost IsNot Nothing Then
            If c.SpringFrost = 1 AndAlso frost(0) > 0 Then first = Math.Max(first, frost(0) + 1)
            If c.SpringFrost = 2 AndAlso frost(1) > 0 Then first = Math.Max(first, frost(1) + 1)
            If c.FallFrost = 2 AndAlso frost(2) > 0 Then last = Math.Min(last, frost(2) - 1)
            If c.FallFrost = 1 AndAlso frost(3) > 0 Then last = Math.Min(last, frost(3) - 1)
        End If
        Dim days As Integer = DateTime.DaysInMonth(year, month)
        Dim d1 As Double = Math.Max(first, DayOfYear(year, month, 1)), d2 As Double = Math.Min(last, DayOfYear(year, month, days))
        If d2 < d1 OrElse t <= 0 Then Return 0
        Dim x As Double = (d1 + d2) / 2
        If c.CurveType <> "Day" Then x = c.X(0) + (x - first) / Math.Max(1, last - first) * (c.X(c.X.Length - 1) - c.X(0))
        Dim kt As Double = Math.Max(0.3, 0.0173 * t - 0.314)
        Return Math.Max(0, Interpolate(c.X, c.K, x) * kt * t * p / 100) * (d2 - d1 + 1) / days
    End Function

    Function DayOfYear(year As Integer, month As Integer, day As Integer) As Integer
        Return New DateTime(year, month, Math.Max(1, Math.Min(day, DateTime.DaysInMonth(year, month)))).DayOfYear
    End Function

    Function Interpolate(x As Double(), k As Double(), at As Double) As Double
        If at <= x(0) Then Return k(0)
        For i = 1 To x.Length - 1
            If at <= x(i) Then Return k(i - 1) + (k(i) - k(i - 1)) * (at - x(i - 1)) / Math.Max(0.000001, x(i) - x(i - 1))
        Next
        Return k(x.Length - 1)
    End Function

    ' Effective precipitation (inches): method 2 takes decreasing shares of each inch (USBR); the
    ' others the SCS monthly formula for a 3-inch net depth. Never more than precipitation or ET.
    Function EffectivePrecip(p As Double, et As Double) As Double
        Dim re As Double = 0
        If p <= 0 OrElse et <= 0 Then Return 0
        If PrecipMethod = 2 Then
            Dim shares = {0.95, 0.9, 0.82, 0.65, 0.45, 0.25, 0.05}
            Dim rest As Double = p
            For i = 0 To shares.Length - 1
                Dim part As Double = If(i = shares.Length - 1, rest, Math.Min(rest, 1))
                re += part * shares(i) : rest -= part
            Next
        Else
            re = (0.70917 * p ^ 0.82416 - 0.11556) * 10 ^ (0.02426 * et)
        End If
        Return Math.Max(0, Math.Min(re, Math.Min(p, et)))
    End Function

    ' Diversions reach the farm through the canal efficiency and meet the IWR through the
    ' application efficiency (flood and sprinkler weighted by acreage); pumping covers what is left.
    Sub Budget(l As Integer, y As Integer, m As Integer, ipy As Double(), div As Double, pump As Double)
        Dim sprinkler As Double = ipy(4) + ipy(6), all As Double = ipy(3) + ipy(4) + ipy(5) + ipy(6)
        Dim appEff As Double = If(all > 0, (ipy(1) * (all - sprinkler) + ipy(2) * sprinkler) / all, ipy(1))
        Dim iwr As Double = Result(l, y, m, 3), farm As Double = div * ipy(0)
        Dim swCu As Double = Math.Min(iwr, farm * appEff)
        Dim gwCu As Double = Math.Min(iwr - swCu, pump * appEff)
        Dim v = {div, div - farm, farm, swCu, pump, gwCu, swCu + gwCu, iwr - swCu - gwCu, farm - swCu, pump - gwCu, farm - swCu + pump - gwCu}
        For i = 0 To v.Length - 1
            Result(l, y, m, CropFields.Length + i) = v(i)
        Next
    End Sub

    Function F(v As Double, width As Integer, Optional decimals As Integer = 2) As String
        Return v.ToString("F" & decimals, Inv).PadLeft(width)
    End Function

    Function Units(field As Integer) As String
        Return If(field = 0, If(AnalysisType = 0, "FRACTION", "ACRES"), If(AnalysisType = 0, "INCH", "ACFT"))
    End Function

    Function WriteOutputs() As List(Of String)
        Dim written As New List(Of String)
        Dim ext As New List(Of String) From {".sum", If(CuMethod = 1, ".obc", ".opm")}
        If Supply Then ext.AddRange({".dwb", ".4wb", ".swb"})
        For Each e In ext
            Using w As New StreamWriter(Scenario & e)
                w.WriteLine("StateCU stand-in output (" & e & ") of scenario " & Scenario)
                For Each t In Titles : w.WriteLine(t) : Next
                w.WriteLine()
                Select Case e
                    Case ".sum" : WriteSummary(w)
                    Case ".obc", ".opm" : WriteTable(w, {-2, -1, 1, 2, 3}, Enumerable.Range(0, Locations.Count))
                    Case ".dwb" : WriteTable(w, Enumerable.Range(3, Fields.Count - 3).ToArray(), Enumerable.Range(0, Locations.Count))
                    Case ".swb" : WriteTable(w, Enumerable.Range(3, Fields.Count - 3).ToArray(), {-1})
                    Case ".4wb" : WriteFourCategories(w)
                End Select
            End Using
            written.Add(Scenario & e)
        Next
        WriteBd1(Scenario & ".bd1")
        written.Add(Scenario & ".bd1")
        Return written
    End Function

    Sub WriteSummary(w As StreamWriter)
        Dim names = {"", "Blaney-Criddle (monthly, TR-21 temperature coefficient)", "", "", "", "Penman-Monteith crop curves on the monthly temperature method"}
        w.WriteLine("Period " & BeginYear & " - " & EndYear)
        w.WriteLine("CU method " & CuMethod & ": " & names(CuMethod) & "; effective precipitation method " & PrecipMethod & If(PrecipMethod = 0, " (none)", If(PrecipMethod = 2, " (USBR)", " (SCS)")))
        w.WriteLine("Analysis type " & AnalysisType & If(AnalysisType = 0, " (climate stations)", " (structures), water supply option " & SupplyOption))
        w.WriteLine() : w.WriteLine("Input files")
        For Each k In Files.Keys : w.WriteLine("  " & k.PadRight(5) & Files(k)) : Next
        w.WriteLine() : w.WriteLine("Climate stations: " & Stations.Count)
        For Each s In Stations.Values : w.WriteLine("  " & s.Id & " " & s.Name.PadRight(24) & F(s.Lat, 8) & F(s.Elev, 10)) : Next
        w.WriteLine() : w.WriteLine("CU locations: " & Locations.Count & "   (station, temperature weight, precipitation weight)")
        For Each loc As Location In Locations
            w.WriteLine("  " & loc.Id & " " & loc.Name.PadRight(24) & F(loc.Lat, 8) & F(loc.Elev, 10))
            For i = 0 To loc.StationIds.Count - 1 : w.WriteLine("      " & loc.StationIds(i) & F(loc.TmpWeights(i), 8) & F(loc.PptWeights(i), 8)) : Next
        Next
        w.WriteLine() : w.WriteLine("Crops (planting, harvest, frost flags, coefficient curve)")
        For Each c In Crops.Values
            w.WriteLine("  " & c.Name.PadRight(30) & F(c.PlantMo, 3, 0) & "/" & c.PlantDay.ToString("00") & F(c.HarvMo, 4, 0) & "/" & c.HarvDay.ToString("00") & F(c.SpringFrost, 3, 0) & F(c.FallFrost, 2, 0) & "  " & If(c.X Is Nothing, "none", c.CurveType & " " & c.X.Length & " points"))
        Next
        w.WriteLine() : w.WriteLine("Crop distribution (" & Units(0) & ")")
        For y = BeginYear To EndYear
            For Each loc As Location In Locations
                Dim area As List(Of CropArea) = Nothing
                If CropPattern.TryGetValue(Key(loc.Id, y), area) Then w.WriteLine("  " & y & " " & loc.Id & F(area.Sum(Function(a) a.Acres), 12, 3) & "  " & String.Join(", ", area.Select(Function(a) a.Name & " " & a.Acres.ToString("F3", Inv))))
            Next
        Next
        If SummaryType = 1 Then
            w.WriteLine() : w.WriteLine("Station-weighted monthly climate")
            WriteTable(w, {-2, -1}, Enumerable.Range(0, Locations.Count))
        End If
    End Sub

    ' Monthly rows and an annual row per location (or, for location -1, the sum of all) and year;
    ' columns are fields, -2 the weighted temperature and -1 the weighted precipitation.
    Sub WriteTable(w As StreamWriter, columns As Integer(), places As IEnumerable(Of Integer))
        For Each l In places
            w.WriteLine(If(l < 0, "Scenario total of " & Locations.Count & " locations", Locations(l).Id & " " & Locations(l).Name))
            w.WriteLine("  Year Mon" & String.Concat(columns.Select(Function(c) If(c = -2, "Temperature", If(c = -1, "Precipitation", Fields(c))).PadLeft(24))))
            w.WriteLine("         " & String.Concat(columns.Select(Function(c) If(c = -2, "DEGF", If(c = -1, "INCH", Units(c))).PadLeft(24))))
            For y = 0 To EndYear - BeginYear
                Dim total(columns.Length - 1) As Double
                For m = 0 To 12
                    Dim row As String = "  " & (BeginYear + y) & " " & If(m < 12, MonthNames(m), "TOT")
                    For i = 0 To columns.Length - 1
                        Dim v As Double = If(m < 12, Value(l, y, m, columns(i)), If(columns(i) = -2 OrElse columns(i) = 0, total(i) / 12, total(i)))
                        If m < 12 Then total(i) += v
                        row &= F(v, 24)
                    Next
                    w.WriteLine(row)
                Next
            Next
            w.WriteLine()
        Next
    End Sub

    Function Value(l As Integer, y As Integer, m As Integer, c As Integer) As Double
        If l < 0 Then Return Enumerable.Range(0, Locations.Count).Sum(Function(i) Value(i, y, m, c))
        Return If(c = -2, Temp(l, y, m), If(c = -1, Prec(l, y, m), Result(l, y, m, c)))
    End Function

    ' Annual IWR, CU and shortage of each structure shared over the four land categories of its
    ' irrigation parameters by their acreage.
    Sub WriteFourCategories(w As StreamWriter)
        Dim cats = {"SW only flood", "SW only sprinkler", "SW and GW flood", "SW and GW sprinkler"}
        For l = 0 To Locations.Count - 1
            w.WriteLine(Locations(l).Id & " " & Locations(l).Name)
            w.WriteLine("  Year Land category          Acres   IWR(ACFT)    CU(ACFT) Short(ACFT)")
            For y = 0 To EndYear - BeginYear
                Dim ipy As Double() = Nothing
                If Not Irrigation.TryGetValue(Key(Locations(l).Id, BeginYear + y), ipy) Then Continue For
                Dim all As Double = ipy(3) + ipy(4) + ipy(5) + ipy(6)
                For c = 0 To 3
                    Dim share As Double = If(all > 0, ipy(3 + c) / all, 0)
                    w.WriteLine("  " & (BeginYear + y) & " " & cats(c).PadRight(20) & F(ipy(3 + c), 9, 1) & F(share * Annual(l, y, 3), 12) & F(share * Annual(l, y, Fields.IndexOf("Total Crop CU")), 12) & F(share * Annual(l, y, Fields.IndexOf("CU Shortage")), 12))
                Next
            Next
            w.WriteLine()
        Next
    End Sub

    Function Annual(l As Integer, y As Integer, c As Integer) As Double
        Return Enumerable.Range(0, 12).Sum(Function(m) Result(l, y, m, c))
    End Function

    ' Binary time series for the report generator (read with FileGet): five Integers (structures,
    ' time steps, structure and time-series variable counts, steps per year), the structure
    ' variable descriptors (type, length, 24-byte name, report flag, 60-byte header), the time-series
    ' descriptors (type, length, name, flag, 10-byte units), each structure's ID and name, then per
    ' structure and month Year, Month Index, Structure Index and the fields.
    Sub WriteBd1(name As String)
        Using w As New BinaryWriter(File.Create(name))
            Dim ny As Integer = EndYear - BeginYear + 1
            For Each n In {Locations.Count, ny * 12, 2, 3 + Fields.Count, 12} : w.Write(n) : Next
            For Each d In {Tuple.Create("Structure ID", 12), Tuple.Create("Structure Name", 24)}
                w.Write(CByte(AscW("C"c))) : w.Write(d.Item2) : Padded(w, d.Item1, 24) : w.Write(1) : Padded(w, d.Item1, 60)
            Next
            For i = 0 To 2 + Fields.Count
                w.Write(CByte(AscW(If(i < 3, "I"c, "R"c)))) : w.Write(4)
                Padded(w, If(i < 3, {"Year", "Month Index", "Structure Index"}(Math.Min(i, 2)), Fields(Math.Max(0, i - 3))), 24)
                w.Write(1) : Padded(w, If(i < 3, "", Units(i - 3)), 10)
            Next
            For Each loc As Location In Locations
                Padded(w, loc.Id, 12) : Padded(w, loc.Name, 24)
            Next
            For l = 0 To Locations.Count - 1
                For y = 0 To ny - 1
                    For m = 0 To 11
                        w.Write(BeginYear + y) : w.Write(m + 1) : w.Write(l + 1)
                        For c = 0 To Fields.Count - 1 : w.Write(CSng(Result(l, y, m, c))) : Next
                    Next
                Next
            Next
        End Using
    End Sub

    Sub Padded(w As BinaryWriter, s As String, length As Integer)
        w.Write(System.Text.Encoding.ASCII.GetBytes(s.PadRight(length).Substring(0, length)))
    End Sub

End Module
