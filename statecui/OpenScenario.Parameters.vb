' Clears the per-scenario file names, GIS layer names, id-code arrays and adjustment tables, and
' parses single lines read from scenario and GIS list files. GetRCUParameters and GetGISParameters
' split a line into a name and an id and strip "#" comments. SetRCUParameters and SetGISParameters
' then pass the name through addpath or addgispath and store it in the global that matches the id.
' The Set routines assign only on a matching id, so the Initialize routines must run before a new
' scenario is read, or names from the previous scenario carry over. GetOneNumberFromString and
' GetThreeNumbersFromString read leading space-separated numbers with Val.
Option Strict Off
Option Explicit On
Partial Module OpenScenario
	
	''' <summary>
	''' Blanks every data file name and GIS layer name and zeroes the GIS flags. Any file that the
	''' next scenario does not list therefore stays empty instead of keeping an earlier scenario's
	''' value.
	''' </summary>
	Public Sub InitializeScenarioFileNames()
		'Code moved to here from sub InitializeVariables, so we could handle multiple scenarios
		
		ccufile = "" 'File names for RCU files
		clifile = ""
		strFile = ""
		tmpfile = ""
		pptfile = ""
		fdfile = ""
		cchfile = ""
		kbcfile = ""
		cdsfile = ""
		ddhfile = ""
		pvhfile = ""
		ipyfile = ""
		ddrfile = ""
		admfile = ""
		addfile = ""
		dddfile = ""
		drafile = ""
		kpmfile = ""
		tmxfile = ""
		tmnfile = ""
		pdyfile = ""
		solfile = ""
		vapfile = ""
		wndfile = ""
		kmhfile = ""
		
		' Each GIS layer name is paired with a flag, and both are reset together.
		gisfile = ""
		gisflag = 0
		stategis = ""
		stateflag = 0
		divgis = ""
		divflag = 0
		hydrogis = ""
		hydroflag = 0
		strucgis = ""
		strucflag = 0
		climgis = ""
		climflag = 0
		
	End Sub
	
	''' <summary>
	''' Zeroes the record-period years and every element of each id-code array, including index 0,
	''' up to its current UBound, so the loops fit whatever size the arrays were given.
	''' </summary>
	Public Sub InitializeScenarioVariables()
		'Code moved to here from sub InitializeVariables, so we could handle multiple scenarios
		
		intRecBegYr = 0
		intRecEndYr = 0
        Dim i As Short

        For i = 0 To UBound(idcodep)
            idcodep(i) = 0
        Next i

        For i = 0 To UBound(idcodet)
            idcodet(i) = 0
        Next i

        For i = 0 To UBound(idcodef)
            idcodef(i) = 0
        Next i

        For i = 0 To UBound(idcodef)
            idcodef(i) = 0
        Next i

        For i = 0 To UBound(idcodetmx)
            idcodetmx(i) = 0
        Next i

        For i = 0 To UBound(idcodetmn)
            idcodetmn(i) = 0
        Next i

        For i = 0 To UBound(idcodepdy)
            idcodepdy(i) = 0
        Next i

        For i = 0 To UBound(idcodewnd)
            idcodewnd(i) = 0
        Next i

        For i = 0 To UBound(idcodevap)
            idcodevap(i) = 0
        Next i

        For i = 0 To UBound(idcodesol)
            idcodesol(i) = 0
        Next i

        Dim j As Short

		' Bounds are fixed rather than taken from UBound. Both arrays need upper bounds of at
		' least 800 and 5, and row and column 0 are left untouched.
		For i = 1 To 800
			For j = 1 To 5
				OroPptAdj(i, j) = ""
				OroTmpAdj(i, j) = ""
			Next 
		Next 
		
	End Sub
	
    ''' <summary>
    ''' Returns True only when the very first character is "#". A line with leading spaces before
    ''' the "#" returns False, and so does an empty line, because Left returns "". LCase has no
    ''' effect on "#".
    ''' </summary>
    Function CommentLine(ByRef strFileLine As String) As Boolean
        Dim strLeft As String


        strLeft = LCase(Left(strFileLine, 1))
        If strLeft = "#" Then
            CommentLine = True
        Else
            CommentLine = False
        End If


    End Function

    ''' <summary>
    ''' Returns True only when both a non-empty name and a non-empty id were found. On a False
    ''' return the outputs may still hold partial values from the "=" branch.
    ''' </summary>
    Function GetRCUParameters(ByRef strRCUFileLine As String, ByRef rcuName As String, ByRef rcuID As String) As Boolean
        Dim hashsign As String
        Dim commentLoc As Short
        Dim commaLoc As Short

        hashsign = "#"
        ' A "#" in column 1 rejects the whole line. A later "#" cuts the line there, and because
        ' the parameter is ByRef the caller's string is shortened too.
        commentLoc = InStr(1, strRCUFileLine, hashsign)
        If commentLoc = 1 Then
            GetRCUParameters = False : Exit Function
        ElseIf commentLoc <> 0 Then 'remove comments from line
            strRCUFileLine = Left(strRCUFileLine, commentLoc - 1)
        End If

        ' The "=" form puts the id on the left and the name on the right. For example, `ccu = "my
        ' data.ccu"` gives rcuID "ccu" and rcuName "my data.ccu".
        commaLoc = InStr(1, strRCUFileLine, "=")
        If commaLoc <> 0 Then 'will assume name = id
            rcuID = Trim(Mid(strRCUFileLine, 1, commaLoc - 1)) 'order compatible with previous version
            rcuName = Trim(Mid(strRCUFileLine, commaLoc + 1))
            ' A name that starts with a quote is taken up to the next quote, which keeps any
            ' spaces inside it. A quote that is missing its closing partner, or that first appears
            ' after the name's first character, gives False.
            Select Case InStr(1, rcuName, Chr(34)) 'look for "
                Case Is = 0 'none
                    If Len(rcuName) = 0 Or Len(rcuID) = 0 Then
                        GetRCUParameters = False
                    Else
                        GetRCUParameters = True
                    End If
                Case Is = 1 '"name"
                    rcuName = Mid(rcuName, 2)
                    commentLoc = InStr(1, rcuName, Chr(34))
                    Select Case commentLoc
                        Case Is = 0
                            GetRCUParameters = False
                        Case Else
                            rcuName = Mid(rcuName, 1, commentLoc - 1)
                            If Len(rcuName) = 0 Or Len(rcuID) = 0 Then
                                GetRCUParameters = False
                            Else
                                GetRCUParameters = True
                            End If
                    End Select
                Case Else
                    GetRCUParameters = False
            End Select
        Else 'see if name,id
            ' Without "=", the line is read as "name, id" with the name first. The id is cut at
            ' its first space, so "data.ccu, ccu old" gives the name "data.ccu" and the id "ccu".
            ' If there is no comma either, both outputs are cleared.
            commaLoc = InStr(1, strRCUFileLine, ",")
            If commaLoc = 0 Then
                rcuName = ""
                rcuID = ""
                GetRCUParameters = False
            Else
                rcuName = Trim(Mid(strRCUFileLine, 1, commaLoc - 1))
                rcuID = Trim(Mid(strRCUFileLine, commaLoc + 1))
                commaLoc = InStr(1, rcuID, " ")
                If commaLoc = 0 Then

                Else
                    rcuID = Mid(rcuID, 1, commaLoc - 1)
                End If
                If Len(rcuName) = 0 Or Len(rcuID) = 0 Then
                    GetRCUParameters = False
                Else
                    GetRCUParameters = True
                End If
            End If
        End If


    End Function

    ''' <summary>
    ''' Follows the same rules as GetRCUParameters but tries three separators in turn: "=", then
    ''' ",", then ":".
    ''' </summary>
    Function GetGISParameters(ByRef strGISFileLine As String, ByRef gisName As String, ByRef gisID As String) As Boolean
        Dim hashsign As String
        Dim commentLoc As Short
        Dim commaLoc As Short

        hashsign = "#"
        commentLoc = InStr(1, strGISFileLine, hashsign)
        If commentLoc = 1 Then
            GetGISParameters = False : Exit Function
        ElseIf commentLoc <> 0 Then 'remove comments from line
            strGISFileLine = Left(strGISFileLine, commentLoc - 1)
        End If

        commaLoc = InStr(1, strGISFileLine, "=")
        If commaLoc <> 0 Then 'will assume name = id
            gisID = Trim(Mid(strGISFileLine, 1, commaLoc - 1))
            gisName = Trim(Mid(strGISFileLine, commaLoc + 1))
            commentLoc = InStr(1, gisName, Chr(34)) 'look for "
            Select Case commentLoc
                Case 0
                    If Len(gisName) = 0 Or Len(gisID) = 0 Then
                        GetGISParameters = False
                    Else
                        GetGISParameters = True
                    End If
                Case 1 '"gisname"
                    gisName = Mid(gisName, 2)
                    commentLoc = InStr(1, gisName, Chr(34))
                    Select Case commentLoc
                        Case Is = 0
                            GetGISParameters = False
                        Case Else
                            gisName = Mid(gisName, 1, commentLoc - 1)
                            If Len(gisName) = 0 Or Len(gisID) = 0 Then
                                GetGISParameters = False
                            Else
                                GetGISParameters = True
                            End If
                    End Select
                Case Else
                    GetGISParameters = False
            End Select
        Else 'see if name,id
            commaLoc = InStr(1, strGISFileLine, ",")
            If commaLoc = 0 Then
                ' ":" is tried only when the line has neither "=" nor ",". The split happens at
                ' the first colon, so "gis_state: C:\maps\st.shp" gives the id "gis_state" and the
                ' name "C:\maps\st.shp". A drive letter in the "name, id" form is not a problem
                ' because the comma is found first.
                commaLoc = InStr(1, strGISFileLine, ":")
                If commaLoc = 0 Then
                    gisName = ""
                    gisID = ""
                    GetGISParameters = False
                Else
                    gisID = Trim(Mid(strGISFileLine, 1, commaLoc - 1))
                    gisName = Trim(Mid(strGISFileLine, commaLoc + 1))
                    commentLoc = InStr(1, gisName, Chr(34)) 'look for "
                    Select Case commentLoc
                        Case 0
                            If Len(gisName) = 0 Or Len(gisID) = 0 Then
                                GetGISParameters = False
                            Else
                                GetGISParameters = True
                            End If
                        Case 1 '"gisname"
                            gisName = Mid(gisName, 2)
                            commentLoc = InStr(1, gisName, Chr(34))
                            Select Case commentLoc
                                Case Is = 0
                                    GetGISParameters = False
                                Case Else
                                    gisName = Mid(gisName, 1, commentLoc - 1)
                                    If Len(gisName) = 0 Or Len(gisID) = 0 Then
                                        GetGISParameters = False
                                    Else
                                        GetGISParameters = True
                                    End If
                            End Select
                        Case Else
                            GetGISParameters = False
                    End Select
                End If
            Else
                ' As in the RCU "name, id" form, the name keeps its inner spaces, while the id
                ' stops at its first space.
                gisName = Trim(Mid(strGISFileLine, 1, commaLoc - 1))
                gisID = Trim(Mid(strGISFileLine, commaLoc + 1))
                commaLoc = InStr(1, gisID, " ")
                If commaLoc = 0 Then

                Else
                    gisID = Mid(gisID, 1, commaLoc - 1)
                End If
                If Len(gisName) = 0 Or Len(gisID) = 0 Then
                    GetGISParameters = False
                Else
                    GetGISParameters = True
                End If
            End If
        End If


    End Function

    ''' <summary>
    ''' Maps an id to its file-name global. Both the short extension and a long descriptive label
    ''' are accepted for each file type. The value stored is rcuName as it stands after addpath
    ''' returns, since it is passed ByRef. An id that matches no case stores nothing and raises no
    ''' error.
    ''' </summary>
    Sub SetRCUParameters(ByRef rcuName As String, ByRef rcuID As String)
        Dim strID As String

        addpath(rcuName)
        strID = Trim(rcuID) 'rcuID is derived from rcu file name at this point because
        ' old rcu file didn't contain dId
        Select Case strID
            Case "ccu", "CUControl"
                ccufile = rcuName
            Case "cli", "ClimateStation"
                clifile = rcuName
            Case "str", "Structure"
                strFile = rcuName
            Case "tmp", "MeanTemperature_Monthly"
                tmpfile = rcuName
            Case "ppt", "Precipitation_Monthly"
                pptfile = rcuName
            Case "fd", "FrostDate_Yearly"
                fdfile = rcuName
            Case "cch", "CropCharacteristic"
                cchfile = rcuName
            Case "kbc", "Blaney-Criddle_CropCoefficient"
                kbcfile = rcuName
            Case "cds", "CropDistribution_Yearly"
                cdsfile = rcuName
            Case "ddh", "Diversion_Historic_Monthly"
                ddhfile = rcuName
            Case "pvh", "Well_Historic_Monthly"
                pvhfile = rcuName
            Case "ipy", "IrrigationParameter_Yearly"
                ipyfile = rcuName
            Case "ddr", "Diversion_Right"
                ddrfile = rcuName
            Case "adm", "AdministrationDate_Monthly"
                admfile = rcuName
            Case "add", "AdministrationDate_Daily"
                addfile = rcuName
            ' The id "ddy" fills dddfile, so the id and the variable name differ here.
            Case "ddy", "Diversion_Historic_Daily"
                dddfile = rcuName
            Case "kpm", "Penman_CropCoefficient"
                kpmfile = rcuName
            Case "tmx", "MaxTemperature_Daily"
                tmxfile = rcuName
            Case "tmn", "MinTemperature_Daily"
                tmnfile = rcuName
            Case "pdy", "Precipitation_Daily"
                pdyfile = rcuName
            Case "sol", "SolarRadiation_Daily"
                solfile = rcuName
            Case "vap", "VaporPressure_Daily"
                vapfile = rcuName
            Case "wnd", "Wind_Daily"
                wndfile = rcuName
            Case "kmh", "ModifiedHargreaves_CropCoefficient"
                kmhfile = rcuName
            Case "dra", "Drain_Historic_Monthly"
                drafile = rcuName
            ' The GIS layer ids are also accepted here. Only the name variables are set, and the
            ' matching flags are left as they were.
            Case "gis", "GeographicInformation"
                gisfile = rcuName
            Case "gis_state", "stateboundary", "stategis"
                stategis = rcuName
            Case "gis_div", "basin", "divgis", "divisionboundary", "gis_basins"
                divgis = rcuName
            Case "gis_hydro", "hydrogis", "rivers", "gis_rivers"
                hydrogis = rcuName
            Case "gis_str", "strucgis", "diversion", "gis_structures"
                strucgis = rcuName
            Case "gis_clim", "climgis", "gis_climate_stations", "climatestation"
                climgis = rcuName
        End Select


    End Sub

    ''' <summary>
    ''' Accepts only the five GIS layer ids and uses addgispath instead of addpath. The ids "gis"
    ''' and "GeographicInformation" are ignored here and handled only by SetRCUParameters.
    ''' </summary>
    Sub SetGISParameters(ByRef gisName As String, ByRef gisID As String)
        Dim strID As String

        addgispath(gisName)
        strID = Trim(gisID) 'gisID is derived from gis file name at this point because
        ' old rcu file didn't contain dId

        Select Case strID
            Case "gis_state", "stateboundary", "stategis"
                stategis = gisName
            Case "gis_div", "basin", "divgis", "divisionboundary", "gis_basins"
                divgis = gisName
            Case "gis_hydro", "hydrogis", "rivers", "gis_rivers"
                hydrogis = gisName
            Case "gis_str", "strucgis", "diversion", "gis_structures"
                strucgis = gisName
            Case "gis_clim", "climgis", "gis_climate_stations", "climatestation"
                climgis = gisName
        End Select


    End Sub

	''' <summary>
	''' Reads the first three space-separated tokens with Val. For example, "1950 2005 3 # years"
	''' gives 1950, 2005 and 3. With fewer than three tokens it returns False, but any values
	''' already read stay in the ByRef outputs. The input string is also changed in the caller.
	''' </summary>
	Function GetThreeNumbersFromString(ByRef strString As String, ByRef sngValue1 As Single, ByRef sngValue2 As Single, ByRef sngValue3 As Single) As Boolean
		'Gets three numbers from a scenario file, ignoring comments.
		
		Dim hashsign As String
		Dim commentLoc As Short
		Dim firstSpaceLoc As Short
		Dim lastSpaceLoc As Short
		
		hashsign = "#"
		commentLoc = InStr(1, strString, hashsign)
		' A line that starts with "#" is treated as a comment or heading and yields no numbers.
		If commentLoc = 1 Then 'might occur if headings start with #
			GetThreeNumbersFromString = False : Exit Function
		ElseIf commentLoc = 0 Then 'remove comments from line
			'just leave strString as is
		Else
			strString = Mid(strString, 1, commentLoc - 1)
		End If
		
		strString = Trim(strString) '/trims leading and trailing spaces
		
		If Len(strString) = 0 Then GetThreeNumbersFromString = False : Exit Function
		' Only the space character separates tokens. A tab does not split fields, so tab-separated
		' values would be taken as a single token.
		firstSpaceLoc = InStr(1, strString, " ") 'finds first occurence of a space (chr$(32))
		If firstSpaceLoc = 0 Then
			GetThreeNumbersFromString = False : Exit Function
		Else
			sngValue1 = Val(Mid(strString, 1, firstSpaceLoc - 1)) '/assign components
			' The rest of the string is taken from the space onward and then trimmed, so several
			' spaces in a row between numbers still work.
			strString = Mid(strString, firstSpaceLoc)
			strString = Trim(strString) '/trims leading and trailing spaces
			If Len(strString) = 0 Then GetThreeNumbersFromString = False : Exit Function
			firstSpaceLoc = InStr(1, strString, " ")
			If firstSpaceLoc = 0 Then
				GetThreeNumbersFromString = False : Exit Function
			Else
				sngValue2 = Val(Mid(strString, 1, firstSpaceLoc - 1))
				strString = Mid(strString, firstSpaceLoc)
				strString = Trim(strString) '/trims leading and trailing spaces
				If Len(strString) = 0 Then GetThreeNumbersFromString = False : Exit Function
				' The third token ends at its first space, and anything after it is ignored, so "1
				' 2 3 4" gives a third value of 3.
				lastSpaceLoc = InStr(1, strString, " ") 'Typically, only want a single number on this line, extra spaces ignored
				If lastSpaceLoc = 0 Then 'don't have a lastspace
					'just leave string as is
				Else
					strString = Mid(strString, 1, lastSpaceLoc - 1)
				End If
				sngValue3 = Val(strString)
			End If
		End If
		GetThreeNumbersFromString = True
	End Function
	
	''' <summary>
	''' Reads only the first token of the line after removing the comment. For example, "  12.5 cfs
	''' # flow" gives 12.5. It returns True for any non-empty token, so Val("abc") sets 0 and still
	''' reports success.
	''' </summary>
	Function GetOneNumberFromString(ByRef strString As String, ByRef sngValue1 As Single) As Boolean
		'Gets one number from a scenario file, ignoring comments.
		
		Dim hashsign As String
		Dim commentLoc As Short
		Dim lastSpaceLoc As Short
		
		hashsign = "#"
		commentLoc = InStr(1, strString, hashsign)
		If commentLoc = 1 Then 'might occur if headings start with #
			GetOneNumberFromString = False : Exit Function
		ElseIf commentLoc = 0 Then 'remove comments from line
			'just leave strString as is
		Else
			strString = Mid(strString, 1, commentLoc - 1)
		End If
		
		strString = Trim(strString) '/trims leading and trailing spaces
		
		If Len(strString) = 0 Then GetOneNumberFromString = False : Exit Function
		
		lastSpaceLoc = InStr(1, strString, " ") 'Typically, only want a single number on this line, extra spaces ignored
		If lastSpaceLoc = 0 Then 'don't have a lastspace
			'just leave string as is
		Else
			strString = Mid(strString, 1, lastSpaceLoc - 1)
		End If
		' Val reads only the leading numeric part, uses "." as the decimal point and stops at the
		' first invalid character. For example, "1,000" gives 1.
		sngValue1 = Val(strString)
		GetOneNumberFromString = True
	End Function

End Module
