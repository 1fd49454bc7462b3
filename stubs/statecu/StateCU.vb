' Stand-in for the model executable statecu.exe (the consumptive-use model that Run > Run Simulation
' starts from statecui.exe's folder, with the scenario name as its one argument and the scenario
' folder as the current folder). It reads <scenario>.rcu and the files it names, and writes
' <scenario>.log: a line " Successful completion ..." when every input read, otherwise the input
' that failed and no such line. The outputs (Results.vb) are computed from that input.
Imports System.Globalization

Module StateCU

    Friend ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Friend Scenario As String
    Friend Where As String = ""
    Friend ReadOnly Log As New List(Of String)
    Friend ReadOnly Files As New Dictionary(Of String, String)
    Friend ReadOnly Titles(2) As String
    Friend BeginYear, EndYear, CuMethod, PrecipMethod, AnalysisType, SupplyOption, SummaryType As Integer
    Friend ReadOnly Stations As New Dictionary(Of String, Station)
    Friend ReadOnly Locations As New List(Of Location)
    Friend ReadOnly Crops As New Dictionary(Of String, Crop)
    Friend ReadOnly CropPattern As New Dictionary(Of String, List(Of CropArea))
    Friend Temperature, Precipitation, Diversion, Pumping, FrostDates, Irrigation As New Dictionary(Of String, Double())

    ' The file keys this model reads, in the short and long forms the program accepts (SetRCUParameters).
    Friend ReadOnly Tokens As String(,) = {{"ccu", "CUControl"}, {"cli", "ClimateStation"}, {"str", "Structure"},
        {"cch", "CropCharacteristic"}, {"kbc", "Blaney-Criddle_CropCoefficient"}, {"kpm", "Penman_CropCoefficient"},
        {"tmp", "MeanTemperature_Monthly"}, {"ppt", "Precipitation_Monthly"}, {"fd", "FrostDate_Yearly"},
        {"cds", "CropDistribution_Yearly"}, {"ddh", "Diversion_Historic_Monthly"}, {"pvh", "Well_Historic_Monthly"},
        {"ipy", "IrrigationParameter_Yearly"}}

    Class InputError
        Inherits Exception
        Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Class Station
        Public Id, Name As String, Lat, Elev As Double
    End Class

    Class Location
        Public Id, Name As String, Lat, Elev As Double
        Public StationIds As New List(Of String), TmpWeights As New List(Of Double), PptWeights As New List(Of Double)
    End Class

    Class Crop
        Public Name, CurveType As String, PlantMo, PlantDay, HarvMo, HarvDay, SpringFrost, FallFrost As Integer
        Public X, K As Double()
    End Class

    Class CropArea
        Public Name As String, Fraction, Acres As Double
    End Class

    Function Main(args As String()) As Integer
        Dim ok As Boolean
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: statecu <scenario>   (in the scenario folder; reads <scenario>.rcu)")
            Return 2
        End If
        Scenario = args(0)
        If Scenario.EndsWith(".rcu", StringComparison.OrdinalIgnoreCase) Then Scenario = Left(Scenario, Len(Scenario) - 4)
        Note("StateCU stand-in run of scenario " & Scenario & " in " & Directory.GetCurrentDirectory() & ", " & DateTime.Now.ToString("yyyy-MM-dd HH:mm", Inv))
        Try
            ReadInputs()
            Simulate()
            Note("Output files written: " & String.Join(", ", WriteOutputs()))
            Log.Add(" Successful completion of scenario " & Scenario)
            ok = True
        Catch ex As InputError
            Note("Error: " & ex.Message)
        Catch ex As Exception
            Note("Error: " & If(Where <> "", Where & ": ", "") & ex.Message)
        End Try
        If Not ok Then Note("Stopped: scenario " & Scenario & " was not simulated.")
        File.WriteAllLines(Scenario & ".log", Log)
        Console.WriteLine(String.Join(Environment.NewLine, Log.Skip(Log.Count - If(ok, 1, 2))))
        Return If(ok, 0, 1)
    End Function

    Sub Note(text As String)
        Log.Add(" " & text)
    End Sub

    Sub Warn(text As String)
        Note("Warning: " & text)
    End Sub

    Sub ReadInputs()
        ReadResponseFile(Scenario & ".rcu")
        ReadControl(Need("ccu"))
        ReadStations(Need("cli"))
        ReadLocations(Need("str"))
        ReadCropCharacteristics(Need("cch"))
        ReadCoefficients(Need(If(CuMethod = 1, "kbc", "kpm")))
        Temperature = ReadMonthly(Need("tmp"), "temperature")
        If PrecipMethod > 0 Then Precipitation = ReadMonthly(Need("ppt"), "precipitation")
        FrostDates = ReadFrostDates(Need("fd"))
        ReadCropPattern(Need("cds"))
        If AnalysisType <> 0 AndAlso SupplyOption > 0 Then
            Diversion = ReadMonthly(Need("ddh"), "diversion")
            Irrigation = ReadIrrigation(Need("ipy"))
            If Files.ContainsKey("pvh") Then Pumping = ReadMonthly(Need("pvh"), "well pumping")
        End If
        Where = ""
    End Sub

    ' The file named under a key; an input the run needs that is not named or not there stops it.
    Function Need(key As String) As String
        Dim longName As String = key
        For t = 0 To Tokens.GetUpperBound(0)
            If Tokens(t, 0) = key Then longName = Tokens(t, 1)
        Next
        If Not Files.ContainsKey(key) Then Throw New InputError("no " & longName & " (" & key & ") file is named in " & Scenario & ".rcu")
        If Not File.Exists(Files(key)) Then Throw New InputError(longName & " file " & Files(key) & " does not exist")
        Note("Reading " & longName & " file " & Files(key))
        Return Files(key)
    End Function

    ' "Key = file" (the file may be quoted) or "file, Key"; '#' starts a comment. Names are relative
    ' to the scenario folder, which is the current folder.
    Sub ReadResponseFile(name As String)
        If Not File.Exists(name) Then Throw New InputError("response file " & name & " does not exist in " & Directory.GetCurrentDirectory())
        Note("Reading response file " & name)
        For Each line In File.ReadAllLines(name)
            Dim key As String = "", value As String = ""
            If line.Contains("#") Then line = line.Substring(0, line.IndexOf("#"c))
            If line.Contains("=") Then
                key = line.Substring(0, line.IndexOf("="c)).Trim()
                value = line.Substring(line.IndexOf("="c) + 1).Trim()
                If value.StartsWith("""") Then
                    value = If(value.IndexOf(""""c, 1) > 0, value.Substring(1, value.IndexOf(""""c, 1) - 1), "")
                ElseIf value.Contains("""") Then
                    value = ""
                End If
            ElseIf line.Contains(",") Then
                value = line.Substring(0, line.IndexOf(","c)).Trim()
                key = line.Substring(line.IndexOf(","c) + 1).Trim().Split(" "c)(0)
            End If
            For t = 0 To Tokens.GetUpperBound(0)
                If value <> "" AndAlso (key = Tokens(t, 0) OrElse key = Tokens(t, 1)) Then Files(Tokens(t, 0)) = value.Replace("\"c, Path.DirectorySeparatorChar)
            Next
        Next
    End Sub

    ' The lines of a data file that are neither comments ('#' in column 1) nor blank; Where names the line.
    Iterator Function DataLines(name As String) As IEnumerable(Of String)
        Dim n As Integer = 0
        For Each line In File.ReadAllLines(name)
            n += 1
            Where = name & " line " & n
            If Not line.StartsWith("#") AndAlso line.Trim() <> "" Then Yield line
        Next
    End Function

    Function Fld(line As String, start As Integer, length As Integer) As String
        Return If(line.Length < start, "", Mid(line, start, length))
    End Function

    Function Num(text As String, what As String) As Double
        Dim v As Double
        If Not Double.TryParse(text.Trim(), NumberStyles.Float, Inv, v) Then Throw New InputError(Where & ": " & what & " """ & text.Trim() & """ is not a number")
        Return v
    End Function

    Function Words(line As String) As String()
        Return line.Split({" "c, ControlChars.Tab, ","c}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Function Key(id As String, year As Integer) As String
        Return id & "|" & year
    End Function

    ' CCU: three titles, the years, CU method, precipitation method, analysis type; a structure
    ' scenario goes on with the supply option and the summary type.
    Sub ReadControl(name As String)
        Dim rec As Integer = 0
        For Each line In DataLines(name)
            rec += 1
            Select Case rec
                Case 1 To 3 : Titles(rec - 1) = line.Trim()
                Case 4
                    Dim w = Words(line)
                    If w.Length < 2 Then Throw New InputError(Where & ": begin and end year expected")
                    BeginYear = CInt(Num(w(0), "begin year")) : EndYear = CInt(Num(w(1), "end year"))
                Case 5 : CuMethod = CInt(Num(Fld(line, 1, 4), "consumptive use method"))
                Case 6 : PrecipMethod = CInt(Num(Fld(line, 1, 4), "effective precipitation method"))
                Case 7 : AnalysisType = CInt(Num(Fld(line, 1, 4), "analysis type"))
                Case 8 : SupplyOption = CInt(Num(Fld(line, 1, 4), "water supply option"))
                Case 9 : SummaryType = CInt(Num(Fld(line, 1, 4), "summary type"))
            End Select
            If rec = 7 AndAlso AnalysisType = 0 Then Exit For
        Next
        If rec < 7 OrElse (AnalysisType <> 0 AndAlso rec < 8) Then Throw New InputError(name & " ends after record " & rec)
        If EndYear < BeginYear Then Throw New InputError(name & ": end year " & EndYear & " is before begin year " & BeginYear)
        If CuMethod <> 1 AndAlso CuMethod <> 5 Then Throw New InputError(name & ": consumptive use method " & CuMethod & " is neither 1 (Blaney-Criddle) nor 5 (Penman-Monteith)")
        If AnalysisType <> 0 AndAlso Array.IndexOf({0, 1, 2, 4}, SupplyOption) < 0 Then Throw New InputError(name & ": water supply option " & SupplyOption & " is not 0, 1, 2 or 4")
    End Sub

    Sub ReadStations(name As String)
        For Each line In DataLines(name)
            Dim s As New Station With {.Id = Fld(line, 1, 12).PadRight(12), .Lat = Num(Fld(line, 14, 5), "latitude"), .Elev = Num(Fld(line, 19, 9), "elevation"), .Name = Fld(line, 60, 24).Trim()}
            Stations(s.Id) = s
        Next
        If Stations.Count = 0 Then Throw New InputError(name & " holds no climate station")
    End Sub

    ' STR: each location line is followed by its climate station weight lines.
    Sub ReadLocations(name As String)
        Dim e = DataLines(name).GetEnumerator()
        While e.MoveNext()
            Dim line As String = e.Current
            Dim loc As New Location With {.Id = Fld(line, 1, 12).PadRight(12), .Lat = Num(Fld(line, 14, 5), "latitude"), .Elev = Num(Fld(line, 19, 9), "elevation"), .Name = Fld(line, 60, 24).Trim()}
            Dim count As Integer = CInt(Num(Fld(line, 84, 4), "number of climate stations"))
            For i = 1 To count
                If Not e.MoveNext() Then Throw New InputError(name & ": " & loc.Id.Trim() & " lacks its climate station lines")
                Dim id As String = Fld(e.Current, 1, 12).PadRight(12)
                If Not Stations.ContainsKey(id) Then Throw New InputError(Where & ": climate station " & id.Trim() & " is not in the climate station file")
                loc.StationIds.Add(id)
                loc.TmpWeights.Add(Num(Fld(e.Current, 14, 5), "temperature weight"))
                loc.PptWeights.Add(Num(Fld(e.Current, 19, 9), "precipitation weight"))
            Next
            If count = 0 Then Warn(loc.Id.Trim() & " has no climate station, so no crop water use")
            Locations.Add(loc)
        End While
        If Locations.Count = 0 Then Throw New InputError(name & " holds no CU location")
    End Sub

    ' CCH: name, number, then 5-character fields every 6 columns from 39 (planting and harvest
    ' month and day are the first four, the spring and fall frost flags the 14th and 15th).
    Sub ReadCropCharacteristics(name As String)
        For Each line In DataLines(name)
            Dim c As New Crop With {.Name = Fld(line, 1, 30).Trim()}
            c.PlantMo = CInt(Num(Fld(line, 39, 5), "planting month")) : c.PlantDay = CInt(Num(Fld(line, 45, 5), "planting day"))
            c.HarvMo = CInt(Num(Fld(line, 51, 5), "harvest month")) : c.HarvDay = CInt(Num(Fld(line, 57, 5), "harvest day"))
            c.SpringFrost = CInt(Val(Fld(line, 117, 5))) : c.FallFrost = CInt(Val(Fld(line, 123, 5)))
            If c.PlantMo < 1 OrElse c.PlantMo > 12 OrElse c.HarvMo < 1 OrElse c.HarvMo > 12 Then Throw New InputError(Where & ": planting or harvest month of " & c.Name & " is not 1-12")
            Crops(c.Name) = c
        Next
    End Sub

    ' KBC (method 1): title, crop count, then per crop "n NAME Day|Percent flag" and 25 or 21 points.
    ' KPM (method 5): the same preamble, "n NAME" and 33 (alfalfa), 11 (grass) or 22 points.
    Sub ReadCoefficients(name As String)
        Dim e = DataLines(name).GetEnumerator()
        If Not (e.MoveNext() AndAlso e.MoveNext()) Then Throw New InputError(name & " lacks its title and crop count lines")
        While e.MoveNext()
            Dim w = Words(e.Current)
            If w.Length < 2 Then Throw New InputError(Where & ": crop number and name expected")
            Dim curve As String = If(w.Length > 2, w(2), "Percent")
            Dim n As Integer
            If CuMethod = 1 Then
                n = If(curve = "Day", 25, If(curve = "Percent", 21, 0))
                If n = 0 Then Throw New InputError(Where & ": curve type Day or Percent expected after " & w(1))
            Else
                n = If(w(1).ToLower().StartsWith("alfal"), 33, If(w(1).ToLower().StartsWith("grass"), 11, 22))
            End If
            Dim x(n - 1), k(n - 1) As Double
            For i = 0 To n - 1
                If Not e.MoveNext() Then Throw New InputError(name & ": the curve of " & w(1) & " has fewer than " & n & " points")
                Dim p = Words(e.Current)
                x(i) = Num(p(0), "curve point") : k(i) = Num(If(p.Length > 1, p(1), ""), "crop coefficient")
            Next
            If Crops.ContainsKey(w(1)) Then
                Crops(w(1)).CurveType = curve : Crops(w(1)).X = x : Crops(w(1)).K = k
            End If
        End While
    End Sub

    ' TMP, PPT, DDH, PVH: header (year type CYR, WYR or IYR at 33-35), then year, ID (6-17) and 12
    ' values of 8 characters from column 18. Stored by calendar year and month.
    Function ReadMonthly(name As String, what As String) As Dictionary(Of String, Double())
        Dim data As New Dictionary(Of String, Double())
        Dim header As Boolean = True, startMonth As Integer = 1
        For Each line In DataLines(name)
            If header Then
                startMonth = If(Fld(line, 33, 3) = "WYR", 10, If(Fld(line, 33, 3) = "IYR", 11, 1))
                header = False : Continue For
            End If
            Dim year As Integer = CInt(Num(Fld(line, 1, 4), "year"))
            Dim id As String = Fld(line, 6, 12).PadRight(12)
            For c = 0 To 11
                Dim m As Integer = (startMonth - 1 + c) Mod 12 + 1
                Dim y As Integer = If(startMonth > 1 AndAlso m >= startMonth, year - 1, year)
                If Not data.ContainsKey(Key(id, y)) Then data(Key(id, y)) = Enumerable.Repeat(-999.0, 12).ToArray()
                data(Key(id, y))(m - 1) = Num(Fld(line, 18 + 8 * c, 8), what)
            Next
        Next
        Return data
    End Function

    ' FD: year, ID, then the last spring 28/32 F and first fall 32/28 F dates (MM/DD) as days of the
    ' year; a missing date (-999.0) is -1.
    Function ReadFrostDates(name As String) As Dictionary(Of String, Double())
        Dim data As New Dictionary(Of String, Double())
        Dim header As Boolean = True
        For Each line In DataLines(name)
            If header Then header = False : Continue For
            Dim year As Integer = CInt(Num(Fld(line, 1, 4), "year"))
            Dim days(3) As Double
            For i = 0 To 3
                Dim d = Fld(line, 18 + 8 * i, 8).Trim().Split("/"c)
                days(i) = If(d.Length = 2, New DateTime(year, CInt(Num(d(0), "frost month")), CInt(Num(d(1), "frost day"))).DayOfYear, -1)
            Next
            data(Key(Fld(line, 6, 12).PadRight(12), year)) = days
        Next
        Return data
    End Function

    ' CDS: header, then per year and location "year ID ... total acres, crop count" followed by
    ' lines starting with a blank: crop name (6-35), fraction (36-45), acres (46-55).
    Sub ReadCropPattern(name As String)
        Dim header As Boolean = True, current As List(Of CropArea) = Nothing
        For Each line In DataLines(name)
            If header Then header = False : Continue For
            If Not line.StartsWith(" ") Then
                current = New List(Of CropArea)
                CropPattern(Key(Fld(line, 6, 12).PadRight(12), CInt(Num(Fld(line, 1, 4), "year")))) = current
            ElseIf current Is Nothing Then
                Throw New InputError(Where & ": crop line before the first location line")
            Else
                Dim crop As String = Fld(line, 6, 30).Trim()
                If Not Crops.ContainsKey(crop) Then Throw New InputError(Where & ": crop " & crop & " is not in the crop characteristics file")
                If Crops(crop).X Is Nothing Then Throw New InputError(Where & ": crop " & crop & " has no coefficients in the crop coefficient file")
                current.Add(New CropArea With {.Name = crop, .Fraction = Num(Fld(line, 36, 10), "crop fraction"), .Acres = Num(Fld(line, 46, 10), "crop acreage")})
            End If
        Next
    End Sub

    ' IPY: conveyance, flood and sprinkler efficiencies (18-35), then the acreage of surface water
    ' flood and sprinkler and of surface plus ground water flood and sprinkler (36-67); lines
    ' shorter than 80 characters hold the older layout (SW+GW total, SW+GW sprinkler).
    Function ReadIrrigation(name As String) As Dictionary(Of String, Double())
        Dim data As New Dictionary(Of String, Double())
        Dim header As Boolean = True
        For Each line In DataLines(name)
            If header Then header = False : Continue For
            Dim v(6) As Double
            For i = 0 To 2
                v(i) = Num(Fld(line, 18 + 6 * i, 6), "efficiency")
                If v(i) > 1 Then v(i) /= 100
            Next
            If line.Length >= 80 Then
                For i = 0 To 3 : v(3 + i) = Num(Fld(line, 36 + 8 * i, 8), "acreage") : Next
            Else
                v(6) = Num(Fld(line, 44, 8), "acreage") : v(5) = Num(Fld(line, 36, 8), "acreage") - v(6)
            End If
            data(Key(Fld(line, 6, 12).PadRight(12), CInt(Num(Fld(line, 1, 4), "year")))) = v
        Next
        Return data
    End Function

End Module
