Partial Friend Class frmClimWts
	Inherits System.Windows.Forms.Form
#Region "#Functions"
	''' <summary>
	''' Validates the weighted-station form and, only if every check passes, writes the station and
	''' up to five weight rows into the shared station arrays. Returns True only after all writes. A
	''' failed check, Cancel on a warning, or a runtime error returns False.
	''' </summary>
	Private Function GetClimateWtsFormData() As Boolean
		Dim kk As Short
		Dim LocToSaveString, iAllStrID As String
		Dim iAllStrElev, iAllStrLoc1, iAllStrLoc2, iAllStrName As String
        Dim iAllStrLat As String
		Dim tmpStrLoc1, tmpStrLoc2 As String
		Dim iStaIndex, iStrIndex, iTempIndex, iWtIndex As Short
		Dim ind As Short
		Dim iclimID$
		
		' Any runtime error below jumps to ErrHandler, and the function then returns False.
		On Error GoTo ErrHandler
		
		' Every Exit Function before the end relies on this default, so each rejected check
		' reports False.
		GetClimateWtsFormData = False
		'**********************************************************************************
		'Error checking
		If Trim(txtID.Text) = "" Then
            MyMsgBoxPrompt = "Specify a Weighted Climate Station ID."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			txtID.Focus()
			Exit Function
		End If
		
		' The text is trimmed first, so leading and trailing spaces are allowed and dropped; only
		' an inner space is rejected. The stored ID is space-padded and compared after Trim, so
		' spaces may only be padding.
		If InStr(1, Trim(txtID.Text), " ") > 0 Then
            MyMsgBoxPrompt = "Climate Station ID may NOT contain a space."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			txtID.Focus()
			Exit Function
		End If
		
		If Trim(txtName.Text) = "" Then
            MyMsgBoxPrompt = "Specify a Weighted Climate Station Name."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			txtName.Focus()
			Exit Function
		End If
		
		'ClimStaExists values:  0 new weighted station
		'                       1 existing weighted station to be editted
		'                       2 existing weighted station to be used for a structure
		If ClimStaExists = 0 And iclim = 0 Then
			'New weighted climate station OR existing weighted station used for a structure
			For iStaIndex = 1 To NumSta
				' Uniqueness is checked only when creating a new station (ClimStaExists = 0 and
				' iclim = 0). Both sides are trimmed, so "A1" and "A1   " collide.
				If Trim(txtID.Text) = Trim(StaID(iStaIndex)) Then
                    MyMsgBoxPrompt = "ID already exists for a climate station, select a new ID."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Provide Information"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					txtID.Focus()
					Exit Function
				End If
			Next iStaIndex
			' A new weighted station is stored in the StrID arrays below, so its ID must be free
			' among both climate stations and structures.
			For iStrIndex = 1 To NumStr
				If Trim(txtID.Text) = Trim(StrID(iStrIndex)) Then
                    MyMsgBoxPrompt = "ID already exists for a structure, select a new ID."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Provide Information"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					txtID.Focus()
					Exit Function
				End If
			Next iStrIndex
			
			For iStaIndex = 1 To NumSta
				If Trim(txtName.Text) = Trim(StaName(iStaIndex)) Then
                    MyMsgBoxPrompt = "Name already exists for a climate station, select a new Name."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Provide Information"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					txtName.Focus()
					Exit Function
				End If
			Next iStaIndex
			For iStrIndex = 1 To NumStr
				If Trim(txtName.Text) = Trim(StrName(iStrIndex)) Then
                    MyMsgBoxPrompt = "Name already exists for a structure, select a new Name."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Provide Information"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					txtName.Focus()
					Exit Function
				End If
			Next iStrIndex
		End If 'ClimStaExists=0 & iclim=0
		
		'Check that at least one weight has been given
20:
		' Val reads non-numeric text as 0, so a box holding only letters counts as no weight.
		' Weights that cancel, such as 0.5 and -0.5, also fail this check.
		If Val(txtTmpWt1.Text) + Val(txtTmpWt2.Text) + Val(txtTmpWt3.Text) + Val(txtTmpWt4.Text) + Val(txtTmpWt5.Text) = 0 Then
            MyMsgBoxPrompt = "Provide a temperature weight for the selected Climate Station(s)."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Exit Function
		End If
		
		If Val(txtPptWt1.Text) + Val(txtPptWt2.Text) + Val(txtPptWt3.Text) + Val(txtPptWt4.Text) + Val(txtPptWt5.Text) = 0 Then
            MyMsgBoxPrompt = "Provide a precipitation weight for the selected Climate Station(s)."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Exit Function
		End If
		
		'Check that temp or ppt weight assigned with ID assigned
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If (Combo1.Text = "" And (Val(txtTmpWt1.Text) <> 0 Or Val(txtPptWt1.Text) <> 0)) Or (Combo2.Text = "" And (Val(txtTmpWt2.Text) <> 0 Or Val(txtPptWt2.Text) <> 0)) Or (Combo3.Text = "" And (Val(txtTmpWt3.Text) <> 0 Or Val(txtPptWt3.Text) <> 0)) Or (Combo4.Text = "" And (Val(txtTmpWt4.Text) <> 0 Or Val(txtPptWt4.Text) <> 0)) Or (Combo5.Text = "" And (Val(txtTmpWt5.Text) <> 0 Or Val(txtPptWt5.Text) <> 0)) Then
22:
            ' A weight in a row whose combo is empty would otherwise be dropped without notice,
            ' because rows are stored only when the combo has text.
            MyMsgBoxPrompt = "There is a Climate Station Temp Wt or Precip Wt specified without an ID/Name selected."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information or Remove the Temp Wt or Precip Wt."
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Exit Function
		End If
		
		'Check that ID assigned with temp or ppt weight assigned
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
23:
		' This is the reverse case, a selected station with both weights 0. Either weight being
		' nonzero is enough for the row to pass.
		If (Val(txtTmpWt1.Text) = 0 And Val(txtPptWt1.Text) = 0 And Combo1.Text <> "") Or (Val(txtTmpWt2.Text) = 0 And Val(txtPptWt2.Text) = 0 And Combo2.Text <> "") Or (Val(txtTmpWt3.Text) = 0 And Val(txtPptWt3.Text) = 0 And Combo3.Text <> "") Or (Val(txtTmpWt4.Text) = 0 And Val(txtPptWt4.Text) = 0 And Combo4.Text <> "") Or (Val(txtTmpWt5.Text) = 0 And Val(txtPptWt5.Text) = 0 And Combo5.Text <> "") Then
24:
            MyMsgBoxPrompt = "There is a Climate Station ID/Name selected without a specified Temp Wt or Precip Wt."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information or Remove the Climate Station ID/Name."
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Exit Function
		End If
		
		'Check that sum of wts assigned does not equal 1
25:
		' This is only a warning, and OK keeps the weights as entered. The sum is rounded to two
		' places, as the stored text is, before it is compared to 1.
		If System.Math.Round(Val(txtTmpWt1.Text) + Val(txtTmpWt2.Text) + Val(txtTmpWt3.Text) + Val(txtTmpWt4.Text) + Val(txtTmpWt5.Text), 2) <> 1 Then
			'Prompt user that wts do not sum to 1
            MyMsgBoxPrompt = "The temperature weight fractions do not sum to 1.0.  Select the OK button to continue or the Cancel button to change a value."
            MyMsgBoxStyle = MsgBoxStyle.OkCancel
            MyMsgBoxTitle = "Warning"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            ' Cancel, or closing the box, leaves the function False before anything is written.
            If MyMsgBoxResponse <> MsgBoxResult.Ok Then
                Exit Function
			End If
		End If
		
30:
		If System.Math.Round(Val(txtPptWt1.Text) + Val(txtPptWt2.Text) + Val(txtPptWt3.Text) + Val(txtPptWt4.Text) + Val(txtPptWt5.Text), 2) <> 1 Then
			'Prompt user that wts do not sum to 1
            MyMsgBoxPrompt = "The precipitation weight fractions do not sum to 1.0.  Select the OK button to continue or the Cancel button to change a value."
            MyMsgBoxStyle = MsgBoxStyle.OkCancel
            MyMsgBoxTitle = "Warning"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            If MyMsgBoxResponse <> MsgBoxResult.Ok Then
				Exit Function
			End If
		End If
		
		'Check that temp data are available for any station with a specified temp wt
60:
		' Each filled combo is matched against every Sta_IDName, and a combo entry that matches
		' none passes these checks. For ioption = 1 a station needs idcodet (temperature) or
		' idcodep (precipitation) nonzero. For ioption = 5 it needs both idcodetmx and idcodetmn,
		' or idcodepdy. Other ioption values skip the data checks.
		For iWtIndex = 1 To NumSta
			' And binds tighter than Or, so the last clause reads (ioption = 1 And ...) Or
			' (ioption = 5 And ...).
			If (txtTmpWt1.Text <> "" And Val(txtTmpWt1.Text) <> 0) And Combo1.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodet(iWtIndex) = 0 Or ioption = 5 And (idcodetmx(iWtIndex) = 0 Or idcodetmn(iWtIndex) = 0)) Then
                MyMsgBoxPrompt = "Temperature data are not available for " & Combo1.Text & ".  This climate station cannot be used in the temperature weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
			
			If (txtTmpWt2.Text <> "" And Val(txtTmpWt2.Text) <> 0) And Combo2.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodet(iWtIndex) = 0 Or ioption = 5 And (idcodetmx(iWtIndex) = 0 Or idcodetmn(iWtIndex) = 0)) Then
                MyMsgBoxPrompt = "Temperature data are not available for " & Combo2.Text & ".  This climate station cannot be used in the temperature weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
			
			If (txtTmpWt3.Text <> "" And Val(txtTmpWt3.Text) <> 0) And Combo3.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodet(iWtIndex) = 0 Or ioption = 5 And (idcodetmx(iWtIndex) = 0 Or idcodetmn(iWtIndex) = 0)) Then
                MyMsgBoxPrompt = "Temperature data are not available for " & Combo3.Text & ".  This climate station cannot be used in the temperature weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
			
			If (txtTmpWt4.Text <> "" And Val(txtTmpWt4.Text) <> 0) And Combo4.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodet(iWtIndex) = 0 Or ioption = 5 And (idcodetmx(iWtIndex) = 0 Or idcodetmn(iWtIndex) = 0)) Then
                MyMsgBoxPrompt = "Temperature data are not available for " & Combo4.Text & ".  This climate station cannot be used in the temperature weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
			
			If (txtTmpWt5.Text <> "" And Val(txtTmpWt5.Text) <> 0) And Combo5.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodet(iWtIndex) = 0 Or ioption = 5 And (idcodetmx(iWtIndex) = 0 Or idcodetmn(iWtIndex) = 0)) Then
                MyMsgBoxPrompt = "Temperature data are not available for " & Combo5.Text & ".  This climate station cannot be used in the temperature weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
		
			'Check that ppt data are available for any station with a specified ppt wt
			If (txtPptWt1.Text <> "" And Val(txtPptWt1.Text) <> 0) And Combo1.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodep(iWtIndex) = 0 Or ioption = 5 And idcodepdy(iWtIndex) = 0) Then
                MyMsgBoxPrompt = "Precipitation data are not available for " & Combo1.Text & ".  This climate station cannot be used in the precipitation weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
			
			If (txtPptWt2.Text <> "" And Val(txtPptWt2.Text) <> 0) And Combo2.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodep(iWtIndex) = 0 Or ioption = 5 And idcodepdy(iWtIndex) = 0) Then
                MyMsgBoxPrompt = "Precipitation data are not available for " & Combo2.Text & ".  This climate station cannot be used in the precipitation weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
			
			If (txtPptWt3.Text <> "" And Val(txtPptWt3.Text) <> 0) And Combo3.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodep(iWtIndex) = 0 Or ioption = 5 And idcodepdy(iWtIndex) = 0) Then
                MyMsgBoxPrompt = "Precipitation data are not available for " & Combo3.Text & ".  This climate station cannot be used in the precipitation weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
			
			If (txtPptWt4.Text <> "" And Val(txtPptWt4.Text) <> 0) And Combo4.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodep(iWtIndex) = 0 Or ioption = 5 And idcodepdy(iWtIndex) = 0) Then
                MyMsgBoxPrompt = "Precipitation data are not available for " & Combo4.Text & ".  This climate station cannot be used in the precipitation weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
			
			If (txtPptWt5.Text <> "" And Val(txtPptWt5.Text) <> 0) And Combo5.Text = Sta_IDName(iWtIndex) And (ioption = 1 And idcodep(iWtIndex) = 0 Or ioption = 5 And idcodepdy(iWtIndex) = 0) Then
                MyMsgBoxPrompt = "Precipitation data are not available for " & Combo5.Text & ".  This climate station cannot be used in the precipitation weighting."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Function
			End If
		Next iWtIndex
		'END error checking
		'**********************************************************************************
		
		'**********************************************************************************
		'Assign variables with data from form
		'Weighted climate station ID
		LocToSaveString = Trim(txtID.Text)
		' Pads the ID to 12 characters. The loop runs from Len to 11 and adds 12 - Len spaces, so
		' "ABC" gets 9. An ID of 12 or more characters gets no padding and is not cut.
		For kk = Len(Trim(txtID.Text)) To 11
			LocToSaveString = LocToSaveString & " "
		Next kk
		iAllStrID = LocToSaveString
		
		'Weighted climate station name
		LocToSaveString = Trim(txtName.Text)
		' The same padding is applied to the name, to 24 characters. Lat below pads to 5,
		' elevation to 9, Loc1 to 20 and Loc2 to 8.
		For kk = Len(Trim(txtName.Text)) To 23
			LocToSaveString = LocToSaveString & " "
		Next kk
		iAllStrName = LocToSaveString
		
		'Weighted climate station lat
		LocToSaveString = Trim(txtLat.Text)
		For kk = Len(Trim(txtLat.Text)) To 4
			LocToSaveString = LocToSaveString & " "
		Next kk
		iAllStrLat = LocToSaveString
		
		'Weighted climate station elev
		LocToSaveString = Trim(txtElev.Text)
		For kk = Len(Trim(txtElev.Text)) To 8
			LocToSaveString = LocToSaveString & " "
		Next kk
		iAllStrElev = LocToSaveString
		
		'Weighted climate station Loc1
		tmpStrLoc1 = Trim(TempStrLoc1)
		' TempStrLoc1 is not local. It is overwritten here with its trimmed, padded form and keeps
		' that value after the function returns. TempStrLoc2 below is treated the same way.
		TempStrLoc1 = tmpStrLoc1
		For kk = Len(Trim(tmpStrLoc1)) To 19
			TempStrLoc1 = TempStrLoc1 & " "
		Next kk
		iAllStrLoc1 = TempStrLoc1
		
		'Weighted climate station Loc2
		tmpStrLoc2 = Trim(TempStrLoc2)
		TempStrLoc2 = tmpStrLoc2
		For kk = Len(Trim(tmpStrLoc2)) To 7
			TempStrLoc2 = TempStrLoc2 & " "
		Next kk
		iAllStrLoc2 = TempStrLoc2
		
		Select Case iclim
			Case 0 'Climate station
				Select Case ClimStaExists
					Case 0 'New weighted station
						' The station is appended at index NumStr after the increment, so the
						' arrays are used from index 1 and must have room for one more entry.
						NumStr = NumStr + 1
						StrID(NumStr) = iAllStrID
						StrName(NumStr) = iAllStrName
						
						' The combined field is the padded 12-character ID followed by the padded
						' 24-character name. Mid(ComboN.Text, 1, 12) below takes the first 12
						' characters of the selected entry as the weighted station's ID.
						Str_IDName(NumStr) = iAllStrID & iAllStrName
						StrLat(NumStr) = iAllStrLat
						StrElev(NumStr) = iAllStrElev
						' StrLoc1 and StrLoc2 are written only here, for a new station. On edit
						' the padded Loc values are built, but these arrays keep their old
						' content.
						StrLoc1(NumStr) = iAllStrLoc1
						StrLoc2(NumStr) = iAllStrLoc2
						' The ID is taken from the row just appended so the lookup below finds it.
						iclimID$ = Trim(StrID(NumStr))
					' Cases 1 and 2, and the structure case below, read the ID from column 1 of
					' the selected list row. With no row selected, SelectedItems(0) raises and
					' ErrHandler runs.
					Case 1 'Editting an existing weighted climate station
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						iclimID$ = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
					Case 2 'Adding an existing weighted climate station to list of climate stations used with a project
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						iclimID$ = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
				End Select
				
			Case 1 'Structure
				'UPGRADE_WARNING: Couldn't resolve default property of object frmStrucInfo.ListView2.SelectedItems(0).SubItems. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				iclimID$ = Trim(frmStrucInfo.ListView2.SelectedItems(0).SubItems(1).Text)
		End Select
		
		' The loop does not stop at a match, so if two entries trim to the same ID the last one is
		' used. The writes below land on the right entry only when iclimID$ is present in
		' StrID(1..NumStr).
		For iTempIndex = 1 To NumStr
			If Trim(StrID(iTempIndex)) = Trim(iclimID$) Then ind = iTempIndex
		Next iTempIndex
		
		'Assign weighted climate info loaded from form to the climate info
		StrID(ind) = iAllStrID
		' On edit this replaces the stored ID and name with the form values, and the duplicate
		' checks above did not run for this case.
		StrName(ind) = iAllStrName
		Str_IDName(ind) = iAllStrID & iAllStrName
		StrLat(ind) = iAllStrLat
		StrElev(ind) = iAllStrElev
		
		
		'**********************************************************************************
		'Initialize the number of weighting pieces as 0
		NumWts(ind) = CStr(0#)
		
		'Clear the wt climate id, temp wt, ppt wt, tmp oro adj, and ppt oro adj for the selected weighted climate station
		Call ClearWtdClimID(ind)
		
		'**********************************************************************************
		'Wt1
		If Combo1.Text <> "" Then
			'Increment the number of wts
			NumWts(ind) = CStr(CDbl(NumWts(ind)) + 1#)
			
			'Wt'ed climate station
			'UPGRADE_WARNING: Couldn't resolve default property of object Combo1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			WtdClimID(ind, CInt(NumWts(ind))) = Mid(Combo1.Text, 1, 12)
            'Temperature wt
			If txtTmpWt1.Text <> "" Then
                ' NumWts counts only the filled combos, so the column is the next free one, not
                ' the combo number. With Combo1 empty and Combo2 and Combo4 filled, they go to
                ' columns 1 and 2. Weights are stored as text rounded to two places, so 0.333
                ' becomes "0.33".
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtTmpWt1.Text), "#0.00")
			Else
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If
			'Precipitation wt
			If txtPptWt1.Text <> "" Then
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtPptWt1.Text), "#0.00")
			Else
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If
			'Check if using orographic adjustment.
			'  If checkbox checked, user selectable values in the textboxes or default values of 0 and 1.
			'  If checkbox not checked, set values to "" or to 0 and 1 assuming no impacts
			If Check1.CheckState <> 0 Then
				' With the box checked, filling either adjustment is enough and the blank one gets
				' its default. Precipitation 0.9 alone stores temperature "0.00" and precipitation
				' "0.90".
				If Trim(txtOroTmpAdj1.Text) <> "" Or Trim(txtOroPptAdj1.Text) <> "" Then
					'Temperature adjustment
					If Trim(txtOroTmpAdj1.Text) <> "" Then
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroTmpAdj1.Text), "####0.00"))
					Else
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(0#, "####0.00"))
					End If
					'Precipitation adjustment
					If Trim(txtOroPptAdj1.Text) <> "" Then
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroPptAdj1.Text), "####0.00"))
					Else
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(1#, "####0.00"))
					End If
				Else
                    ' A checked box with both adjustments blank stores the same "" as an unchecked
                    ' box, not the 0 and 1 defaults.
                    OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                    OroPptAdj(ind, CInt(NumWts(ind))) = ""
				End If
			Else
                OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                OroPptAdj(ind, CInt(NumWts(ind))) = ""
			End If
		End If
		
		'**********************************************************************************
		'Wt2
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If Combo2.Text <> "" Then
			'Increment the number of wts
			NumWts(ind) = CStr(CDbl(NumWts(ind)) + 1#)
			
			'Wt'ed climate station
			'UPGRADE_WARNING: Couldn't resolve default property of object Combo2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			WtdClimID(ind, CInt(NumWts(ind))) = Mid(Combo2.Text, 1, 12)
			'Temperature wt
			If txtTmpWt2.Text <> "" Then
                ' Same layout as Wt1. The column is whatever NumWts has reached, so it is 1 when
                ' Combo1 was empty.
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtTmpWt2.Text), "#0.00")
			Else
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If
			'Precipitation wt
			If txtPptWt2.Text <> "" Then
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtPptWt2.Text), "#0.00")
			Else
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If

			'Check if using orographic adjustment.
			'  If checkbox checked, user selectable values in the textboxes or default values of 0 and 1.
			'  If checkbox not checked, set values to "" or to 0 and 1 assuming no impacts
			If Check2.CheckState <> 0 Then
				If Trim(txtOroTmpAdj2.Text) <> "" Or Trim(txtOroPptAdj2.Text) <> "" Then
					'Temperature adjustment
					If Trim(txtOroTmpAdj2.Text) <> "" Then
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroTmpAdj2.Text), "####0.00"))
					Else
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(0#, "####0.00"))
					End If
					'Precipitation adjustment
					If Trim(txtOroPptAdj2.Text) <> "" Then
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroPptAdj2.Text), "####0.00"))
					Else
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(1#, "####0.00"))
					End If
				Else
                    OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                    OroPptAdj(ind, CInt(NumWts(ind))) = ""
				End If
			Else
                OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                OroPptAdj(ind, CInt(NumWts(ind))) = ""
			End If
		End If
		
		'**********************************************************************************
		'Wt3
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If Combo3.Text <> "" Then
			'Increment the number of wts
			NumWts(ind) = CStr(CDbl(NumWts(ind)) + 1#)
			
			'Wt'ed climate station
			'UPGRADE_WARNING: Couldn't resolve default property of object Combo3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			WtdClimID(ind, CInt(NumWts(ind))) = Mid(Combo3.Text, 1, 12)
			'Temperature wt
			If txtTmpWt3.Text <> "" Then
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtTmpWt3.Text), "#0.00")
			Else
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If
			'Precipitation wt
			If txtPptWt3.Text <> "" Then
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtPptWt3.Text), "#0.00")
			Else
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If

			'Check if using orographic adjustment.
			'  If checkbox checked, user selectable values in the textboxes or default values of 0 and 1.
			'  If checkbox not checked, set values to "" or to 0 and 1 assuming no impacts
			If Check3.CheckState <> 0 Then
				If Trim(txtOroTmpAdj3.Text) <> "" Or Trim(txtOroPptAdj3.Text) <> "" Then
					'Temperature adjustment
					If Trim(txtOroTmpAdj3.Text) <> "" Then
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroTmpAdj3.Text), "####0.00"))
					Else
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(0#, "####0.00"))
					End If
					'Precipitation adjustment
					If Trim(txtOroPptAdj3.Text) <> "" Then
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroPptAdj3.Text), "####0.00"))
					Else
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(1#, "####0.00"))
					End If
				Else
                    OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                    OroPptAdj(ind, CInt(NumWts(ind))) = ""
				End If
			Else
                OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                OroPptAdj(ind, CInt(NumWts(ind))) = ""
			End If
		End If
		
		'**********************************************************************************
		'Wt4
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If Combo4.Text <> "" Then
			'Increment the number of wts
			NumWts(ind) = CStr(CDbl(NumWts(ind)) + 1#)
			
			'Wt'ed climate station
			'UPGRADE_WARNING: Couldn't resolve default property of object Combo4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			WtdClimID(ind, CInt(NumWts(ind))) = Mid(Combo4.Text, 1, 12)
			'Temperature wt
			If txtTmpWt4.Text <> "" Then
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtTmpWt4.Text), "#0.00")
			Else
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If
			'Precipitation wt
			If txtPptWt4.Text <> "" Then
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtPptWt4.Text), "#0.00")
			Else
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If

			'Check if using orographic adjustment.
			'  If checkbox checked, user selectable values in the textboxes or default values of 0 and 1.
			'  If checkbox not checked, set values to "" or to 0 and 1 assuming no impacts
			If Check4.CheckState <> 0 Then
				If Trim(txtOroTmpAdj4.Text) <> "" Or Trim(txtOroPptAdj4.Text) <> "" Then
					'Temperature adjustment
					If Trim(txtOroTmpAdj4.Text) <> "" Then
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroTmpAdj4.Text), "####0.00"))
					Else
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(0#, "####0.00"))
					End If
					'Precipitation adjustment
					If Trim(txtOroPptAdj4.Text) <> "" Then
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroPptAdj4.Text), "####0.00"))
					Else
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(1#, "####0.00"))
					End If
				Else
                    OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                    OroPptAdj(ind, CInt(NumWts(ind))) = ""
				End If
			Else
                OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                OroPptAdj(ind, CInt(NumWts(ind))) = ""
			End If
		End If
		
		'**********************************************************************************
		'Wt5
		'UPGRADE_WARNING: Couldn't resolve default property of object Combo5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If Combo5.Text <> "" Then
			'Increment the number of wts
			NumWts(ind) = CStr(CDbl(NumWts(ind)) + 1#)
			
			'Wt'ed climate station
			'UPGRADE_WARNING: Couldn't resolve default property of object Combo5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			WtdClimID(ind, CInt(NumWts(ind))) = Mid(Combo5.Text, 1, 12)
			'Temperature wt
			If txtTmpWt5.Text <> "" Then
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtTmpWt5.Text), "#0.00")
			Else
                TmpWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If
			'Precipitation wt
			If txtPptWt5.Text <> "" Then
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(Val(txtPptWt5.Text), "#0.00")
			Else
                PptWt(ind, CInt(NumWts(ind))) = Compatibility.VB6.Format(0#, "#0.00")
			End If

			'Check if using orographic adjustment.
			'  If checkbox checked, user selectable values in the textboxes or default values of 0 and 1.
			'  If checkbox not checked, set values to "" or to 0 and 1 assuming no impacts
			If Check5.CheckState <> 0 Then
				If Trim(txtOroTmpAdj5.Text) <> "" Or Trim(txtOroPptAdj5.Text) <> "" Then
					'Temperature adjustment
					If Trim(txtOroTmpAdj5.Text) <> "" Then
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroTmpAdj5.Text), "####0.00"))
					Else
                        OroTmpAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(0#, "####0.00"))
					End If
					'Precipitation adjustment
					If Trim(txtOroPptAdj5.Text) <> "" Then
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(Val(txtOroPptAdj5.Text), "####0.00"))
					Else
                        OroPptAdj(ind, CInt(NumWts(ind))) = Trim(Compatibility.VB6.Format(1#, "####0.00"))
					End If
				Else
                    OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                    OroPptAdj(ind, CInt(NumWts(ind))) = ""
				End If
			Else
                OroTmpAdj(ind, CInt(NumWts(ind))) = ""
                OroPptAdj(ind, CInt(NumWts(ind))) = ""
			End If
		End If
		
		' Reached only after every check has passed and every row has been written.
		GetClimateWtsFormData = True
		Exit Function
		
ErrHandler: 
		'User pressed Cancel button
        If Err.Number = 32755 Then
            ' Both branches leave the function False. Array writes made before the error, such as
            ' the NumStr increment for a new station, are not undone.
            Exit Function
        ElseIf Err.Number > 0 Then
            MyMsgBoxPrompt = Err.Description
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "StateCUI"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If
		
	End Function
#End Region 'END FUNCTIONS
End Class
