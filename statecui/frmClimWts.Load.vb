' Fills the climate-station weighting form when it loads, using shared structure arrays (StrID,
' StrLat, StrElev, WtdClimID, TmpWt, PptWt, OroTmpAdj, OroPptAdj) and station arrays (StaID,
' Sta_IDName, StaLat, StaElev). iclim picks the path first: it decides whether the selected row
' comes from frmClimInfo_Alternative or from frmStrucInfo. For iclim 0, ClimStaExists then decides
' how much of the form can be edited. Each of the five slots pairs a station combo with
' temperature and precipitation weights, plus an orographic check box with two adjustment boxes.
' ok_to_validate is held False during the fill and set True on every way out, and a missing
' structure, a missing first station in the read-only case, or an unknown mode value shows a
' message and closes the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmClimWts
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs once when the form loads and leaves CurrentStrIndex, TempStrLoc1/2 and the
	''' Combo1ListIndex to Combo5ListIndex globals set as a side effect of whichever branch runs.
	''' </summary>
	Private Sub frmClimWts_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		ReserveCheck (strFile)
		
		' When flgFN is 1 the Save menu is turned off; nothing in this method turns it back on.
		If flgFN = 1 Then
			mnuSave.Enabled = False
		End If
		
		' Held False while the controls are filled below, and set back to True at the end and
		' before every early Exit Sub, so it is never left False once the method returns.
		ok_to_validate = False
		
		' The header starts blank and locked; each branch below unlocks only the boxes its case
		' lets the user edit.
		txtID.Text = ""
		txtName.Text = ""
		txtLat.Text = ""
		txtElev.Text = ""
		
		txtID.Enabled = False
		txtName.Enabled = False
		txtLat.Enabled = False
		txtElev.Enabled = False
		
		' All five station combos start enabled; only the read-only case turns Combo1 off.
		Combo1.Enabled = True
		Combo2.Enabled = True
		Combo3.Enabled = True
		Combo4.Enabled = True
		Combo5.Enabled = True
		
		txtTmpWt1.Text = ""
		txtTmpWt2.Text = ""
		txtTmpWt3.Text = ""
		txtTmpWt4.Text = ""
		txtTmpWt5.Text = ""
		txtPptWt1.Text = ""
		txtPptWt2.Text = ""
		txtPptWt3.Text = ""
		txtPptWt4.Text = ""
		txtPptWt5.Text = ""
		
		' A slot's check box is enabled later only when both the structure elevation and that
		' slot's station elevation are present.
		Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
		Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
		Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
		Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
		Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
		
		Check1.Enabled = False
		Check2.Enabled = False
		Check3.Enabled = False
		Check4.Enabled = False
		Check5.Enabled = False
		
		txtOroTmpAdj1.Text = ""
		txtOroTmpAdj2.Text = ""
		txtOroTmpAdj3.Text = ""
		txtOroTmpAdj4.Text = ""
		txtOroTmpAdj5.Text = ""
		txtOroPptAdj1.Text = ""
		txtOroPptAdj2.Text = ""
		txtOroPptAdj3.Text = ""
		txtOroPptAdj4.Text = ""
		txtOroPptAdj5.Text = ""
		
		' Each combo gets a blank entry at index 0 and station j at index j, so a combo's
		' SelectedIndex equals the index into StaID, StaLat, StaElev and Sta_IDName, and 0 means
		' no station. Example: with NumSta 3 the items are "", Sta_IDName(1), Sta_IDName(2),
		' Sta_IDName(3).
		Combo1.Items.Clear()
		Combo2.Items.Clear()
		Combo3.Items.Clear()
		Combo4.Items.Clear()
		Combo5.Items.Clear()
		
		Combo1.Items.Insert(0, "")
		Combo2.Items.Insert(0, "")
		Combo3.Items.Insert(0, "")
		Combo4.Items.Insert(0, "")
		Combo5.Items.Insert(0, "")
		
		Dim j As Short
		' With NumSta 0 this loop does not run and each combo holds only the blank entry.
		For j = 1 To NumSta
			Combo1.Items.Insert(j, Sta_IDName(j))
			Combo2.Items.Insert(j, Sta_IDName(j))
			Combo3.Items.Insert(j, Sta_IDName(j))
			Combo4.Items.Insert(j, Sta_IDName(j))
			Combo5.Items.Insert(j, Sta_IDName(j))
		Next j
		
		' Repeats the check-box reset and also disables the adjustment boxes, so every slot starts
		' with its orographic inputs locked.
		Check1.Enabled = False
		Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
		txtOroTmpAdj1.Enabled = False
		txtOroPptAdj1.Enabled = False
		Check2.Enabled = False
		Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
		txtOroTmpAdj2.Enabled = False
		txtOroPptAdj2.Enabled = False
		Check3.Enabled = False
		Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
		txtOroTmpAdj3.Enabled = False
		txtOroPptAdj3.Enabled = False
		Check4.Enabled = False
		Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
		txtOroTmpAdj4.Enabled = False
		txtOroPptAdj4.Enabled = False
		Check5.Enabled = False
		Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
		txtOroTmpAdj5.Enabled = False
		txtOroPptAdj5.Enabled = False
		
		' Reset to 0 on load; the error exits below also leave it at 0.
		ExitFlagfrmClimWts = 0
		
		' StaIndex is a 1-based station index where 0 means none, q holds the match found by a
		' scan, and isStaWild holds the type marker read from the selected list row.
		Dim i, k As Short
		Dim tmpStaName As String
		Dim tmpStaSheet As String
		Dim q As Short
		Dim StaIndex As Short
		Dim isStaWild As String
		
		' iclim selects where the selected row comes from: 0 reads
		' frmClimInfo_Alternative.ListView1, 1 reads frmStrucInfo.ListView2, and any other value
		' closes the form.
		Select Case iclim
			Case 0 'climate data by structure
				
				Label3.Text = "Field ID:"
				Label4.Text = "Field Name:"
				
				' Ensures that SelectedItems.Item(0) below returns a row; the list must hold at
				' least one item or Items(0) throws.
				If frmClimInfo_Alternative.ListView1.SelectedItems.Count = 0 Then
					frmClimInfo_Alternative.ListView1.Items(0).Selected = True
				End If
				
				' ClimStaExists picks the editing level. With 0, a new entry is built with
				' identity and location open. With 1, an existing structure is loaded with its
				' location editable. With 2, it is loaded read-only. Any other value closes the
				' form.
				Select Case ClimStaExists
					
					Case 0 'climate station does not exist in the datasets
						
						txtID.Enabled = True
						txtID.Text = ""
						txtName.Enabled = True
						txtName.Text = ""
						txtLat.Enabled = True
						txtElev.Enabled = True
						
						Combo1.Enabled = True
						
						txtTmpWt1.Enabled = True
						txtPptWt1.Enabled = True
						' The new entry is indexed one past the last loaded structure, so it does
						' not share an index with any StrID entry from 1 to NumStr.
						CurrentStrIndex = NumStr + 1
						
						isStaWild = ""
						' Reads the third column of the selected row as the type marker; if that
						' column is missing, the exception is caught and the marker stays empty,
						' which routes to the structure case.
						Try 
							isStaWild = frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(2).Text
						Catch excep As Exception
							isStaWild = ""
						End Try
						
						' The marker decides where location comes from: "*" takes it from the
						' matching structure, while "+" and anything else take it from the
						' matching station.
						Select Case isStaWild
							
							Case "*" 'wildcard station
								
								' Matches the row's second column against StrID; there is no early
								' exit, so with duplicate IDs the last match wins.
								q = 0
								For i = 1 To NumStr
									If Trim(StrID(i)) = Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text) Then
										q = i
									End If
								Next i
								
								If q > 0 Then
									' Location comes from the matching structure, and its first
									' weighted station, WtdClimID(q, 1), is looked up so Combo1
									' starts on it; if that ID is not in StaID, StaIndex stays 0
									' and Combo1 shows the blank entry.
									txtLat.Text = Trim(StrLat(q))
									txtElev.Text = Trim(StrElev(q))
									TempStrLoc1 = Trim(StrLoc1(q))
									TempStrLoc2 = Trim(StrLoc2(q))
									StaIndex = 0
									For j = 1 To NumSta
										If Trim(StaID(j)) = Trim(WtdClimID(q, 1)) Then
											StaIndex = j
										End If
									Next j
									Combo1.SelectedIndex = StaIndex
									Combo1ListIndex = Combo1.SelectedIndex
								Else
									txtLat.Text = ""
									txtElev.Text = ""
									TempStrLoc1 = ""
									TempStrLoc2 = ""
									' With no matching structure, the first station, if any,
									' is preselected.
									Combo1.SelectedIndex = IIf(NumSta > 0, 1, 0)
									Combo1ListIndex = Combo1.SelectedIndex
								End If
								
								' A new entry starts with full weight on its one selected station:
								' VB6.Format(1#, "#0.00") gives "1.00" for both temperature and
								' precipitation.
								txtTmpWt1.Text = Trim(VB6.Format(1#, "#0.00"))
								txtPptWt1.Text = Trim(VB6.Format(1#, "#0.00"))
								
							Case "+" 'station
								
								' Here the row's second column is treated as a station ID and
								' matched against StaID, again keeping the last match.
								q = 0
								For j = 1 To NumSta
									If Trim(StaID(j)) = Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text) Then
										q = j
									End If
								Next j
								
								' An unknown ID falls back to the first station rather than the
								' blank entry, so location data is filled whenever a station is loaded.
								If q > 0 Then
									StaIndex = q
								ElseIf NumSta > 0 Then
									StaIndex = 1
								Else
									StaIndex = 0
								End If
								
								' Location fields and TempStrLoc1/2 are copied from the chosen
								' station; with no stations at all they are cleared and Combo1
								' stays on the blank entry.
								If StaIndex > 0 Then
									txtLat.Text = Trim(StaLat(StaIndex))
									txtElev.Text = Trim(StaElev(StaIndex))
									TempStrLoc1 = Trim(StaLoc1(StaIndex))
									TempStrLoc2 = Trim(StaLoc2(StaIndex))
								Else
									txtLat.Text = ""
									txtElev.Text = ""
									TempStrLoc1 = ""
									TempStrLoc2 = ""
								End If
								' Because of the list layout built above, Combo1's index equals
								' StaIndex; Combo1ListIndex keeps a copy of it.
								Combo1.SelectedIndex = StaIndex
								Combo1ListIndex = Combo1.SelectedIndex
								
								txtTmpWt1.Text = Trim(VB6.Format(1#, "#0.00"))
								txtPptWt1.Text = Trim(VB6.Format(1#, "#0.00"))
								
							Case Else 'structure
								
								' Same StaID lookup and fallback to station 1 as in the station
								' case.
								q = 0
								For j = 1 To NumSta
									If Trim(StaID(j)) = Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text) Then
										q = j
									End If
								Next j
								
								If q > 0 Then
									StaIndex = q
								ElseIf NumSta > 0 Then
									StaIndex = 1
								Else
									StaIndex = 0
								End If
								
								' Example: a row ID matching StaID(4) gives StaIndex 4, so
								' latitude, elevation and TempStrLoc1/2 come from entry 4 and
								' Combo1 shows item 4.
								txtLat.Text = Trim(StaLat(StaIndex))
								txtElev.Text = Trim(StaElev(StaIndex))
								TempStrLoc1 = Trim(StaLoc1(StaIndex))
								TempStrLoc2 = Trim(StaLoc2(StaIndex))
								Combo1.SelectedIndex = StaIndex
								Combo1ListIndex = Combo1.SelectedIndex
								
								' Same single-station default weights as the other two marker
								' cases.
								txtTmpWt1.Text = Trim(VB6.Format(1#, "#0.00"))
								txtPptWt1.Text = Trim(VB6.Format(1#, "#0.00"))
								
						End Select
						
						' Orographic adjustment needs two elevations: the structure's, taken from
						' txtElev, and that of the station now selected in Combo1. An empty value
						' or "-999" counts as missing, and when either is missing the check box is
						' disabled and the adjustment boxes are cleared and locked.
						If (Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999") Then
							StaIndex = Combo1.SelectedIndex
							If StaIndex > 0 Then
								If (Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999") Then
									Check1.Enabled = True
									If ClimStaExists > 0 And ((Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 1)) <> "")) Then 'station exists in some current datasources
										Check1.CheckState = System.Windows.Forms.CheckState.Checked
										txtOroTmpAdj1.Enabled = True
										txtOroPptAdj1.Enabled = True
										If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Then
											txtOroTmpAdj1.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 1), "#0.00"))
										Else
											txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
										End If
										If Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
											txtOroPptAdj1.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 1), "#0.00"))
										Else
											txtOroPptAdj1.Text = Trim(VB6.Format(1#, "#0.00"))
										End If
									Else
										Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
										txtOroTmpAdj1.Text = ""
										txtOroPptAdj1.Text = ""
										txtOroTmpAdj1.Enabled = False
										txtOroPptAdj1.Enabled = False
									End If
								Else
									Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
									Check1.Enabled = False
									txtOroTmpAdj1.Text = ""
									txtOroPptAdj1.Text = ""
									txtOroTmpAdj1.Enabled = False
									txtOroPptAdj1.Enabled = False
								End If
							Else
								Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
								Check1.Enabled = False
								txtOroTmpAdj1.Text = ""
								txtOroPptAdj1.Text = ""
								txtOroTmpAdj1.Enabled = False
								txtOroPptAdj1.Enabled = False
							End If
						Else
							Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
							Check1.Enabled = False
							txtOroTmpAdj1.Text = ""
							txtOroPptAdj1.Text = ""
							txtOroTmpAdj1.Enabled = False
							txtOroPptAdj1.Enabled = False
						End If
						
						' A new entry starts with only slot 1 filled; slots 2 to 5 show the blank
						' station with empty, locked weight boxes, while their combos stay
						' selectable.
						Combo2.Enabled = True
						txtTmpWt2.Enabled = False
						txtPptWt2.Enabled = False
						Combo2.SelectedIndex = 0
						Combo2ListIndex = Combo2.SelectedIndex
						txtTmpWt2.Text = ""
						txtPptWt2.Text = ""
						
						Combo3.Enabled = True
						txtTmpWt3.Enabled = False
						txtPptWt3.Enabled = False
						Combo3.SelectedIndex = 0
						Combo3ListIndex = Combo3.SelectedIndex
						txtTmpWt3.Text = ""
						txtPptWt3.Text = ""
						
						Combo4.Enabled = True
						txtTmpWt4.Enabled = False
						txtPptWt4.Enabled = False
						Combo4.SelectedIndex = 0
						Combo4ListIndex = Combo4.SelectedIndex
						txtTmpWt4.Text = ""
						txtPptWt4.Text = ""
						
						Combo5.Enabled = True
						txtTmpWt5.Enabled = False
						txtPptWt5.Enabled = False
						Combo5.SelectedIndex = 0
						Combo5ListIndex = Combo5.SelectedIndex
						txtTmpWt5.Text = ""
						txtPptWt5.Text = ""
						
					Case 1 'climate station exists in some current datasources, but not the structure datasource
						
						' The row's second column is treated as a structure ID and matched against
						' StrID; the last match wins, and 0 means not found, which closes the
						' form.
						tmpStaName = frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text
						txtID.Enabled = False
						txtName.Enabled = False
						txtLat.Enabled = True
						txtElev.Enabled = True
						
						CurrentStrIndex = 0
						For i = 1 To NumStr
							If Trim(StrID(i)) = Trim(tmpStaName) Then
								CurrentStrIndex = i
							End If
						Next i
						
						If CurrentStrIndex > 0 Then
							
							txtID.Enabled = False
							' Identity is shown locked, while latitude and elevation stay
							' editable.
							txtID.Text = Trim(StrID(CurrentStrIndex))
							txtName.Enabled = False
							txtName.Text = Trim(StrName(CurrentStrIndex))
							txtLat.Enabled = True
							txtLat.Text = Trim(StrLat(CurrentStrIndex))
							' This second assignment replaces the StrLat value, so the box ends up
							' showing the global tmpLat; txtElev likewise ends up with trimmed
							' tmpElev.
							txtLat.Text = tmpLat 'global variable for storing latitude
							txtElev.Enabled = True
							txtElev.Text = Trim(StrElev(CurrentStrIndex))
							txtElev.Text = Trim(tmpElev) 'global variable for storing elevation
							
							' Every combo is reset to the blank entry first, so a slot whose
							' WtdClimID value matches no station stays blank with its weight boxes
							' locked.
							Combo1.Enabled = True
							Combo1.SelectedIndex = 0
							Combo1ListIndex = Combo1.SelectedIndex
							Combo2.Enabled = True
							Combo2.SelectedIndex = 0
							Combo2ListIndex = Combo2.SelectedIndex
							Combo3.Enabled = True
							Combo3.SelectedIndex = 0
							Combo3ListIndex = Combo3.SelectedIndex
							Combo4.Enabled = True
							Combo4.SelectedIndex = 0
							Combo4ListIndex = Combo4.SelectedIndex
							Combo5.Enabled = True
							Combo5.SelectedIndex = 0
							Combo5ListIndex = Combo5.SelectedIndex
							
							' Each slot n repeats one pattern using WtdClimID(CurrentStrIndex, n):
							' find the station, show it in the combo, load the weights and, when
							' both elevations are present, load the orographic adjustments.
							StaIndex = 0
							For k = 1 To NumSta
								If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 1)) Then 'station exists
									StaIndex = k
								End If
							Next k
							If StaIndex > 0 Then
								Combo1.Text = Sta_IDName(StaIndex)
								txtTmpWt1.Enabled = True
								txtPptWt1.Enabled = True
								' The temperature weight is shown as stored, while the
								' precipitation weight goes through Val and "#0.00": "0.5" gives
								' "0.50", and a blank or non-numeric value gives Val 0 and so
								' "0.00".
								txtTmpWt1.Text = TmpWt(CurrentStrIndex, 1)
								txtPptWt1.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 1)), "#0.00")
								' Both elevations must be present, as for a new entry; if not,
								' Check1 and its boxes keep the cleared, disabled state set at the
								' start.
								If (Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999") Then
									If (Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999") Then
										Check1.Enabled = True
										' The check is ticked when either adjustment is stored,
										' and a missing one gets a default: temperature 3.6 shown
										' as "3.60", precipitation 1 shown as "1.00". Example:
										' OroTmpAdj blank and OroPptAdj "0.8" give "3.60" and
										' "0.80".
										If (Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 1)) <> "") Then
											Check1.CheckState = System.Windows.Forms.CheckState.Checked
											txtOroTmpAdj1.Enabled = True
											txtOroPptAdj1.Enabled = True
											If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Then
												txtOroTmpAdj1.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 1), "#0.00"))
											Else
												txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
											End If
											If Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
												txtOroPptAdj1.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 1), "#0.00"))
											Else
												txtOroPptAdj1.Text = Trim(VB6.Format(1#, "#0.00"))
											End If
										Else
											Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
											txtOroTmpAdj1.Text = ""
											txtOroPptAdj1.Text = ""
											txtOroTmpAdj1.Enabled = False
											txtOroPptAdj1.Enabled = False
										End If
									End If
								End If
							End If
							
							' Slot 2 follows the same rules as slot 1, using column 2 of
							' WtdClimID, TmpWt, PptWt, OroTmpAdj and OroPptAdj.
							StaIndex = 0
							For k = 1 To NumSta
								If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 2)) Then 'station exists
									StaIndex = k
								End If
							Next k
							If StaIndex > 0 Then
								Combo2.Text = Sta_IDName(StaIndex)
								txtTmpWt2.Enabled = True
								txtPptWt2.Enabled = True
								txtTmpWt2.Text = TmpWt(CurrentStrIndex, 2)
								txtPptWt2.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 2)), "#0.00")
								If (Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999") Then
									If (Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999") Then
										Check2.Enabled = True
										If (Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 2)) <> "") Then
											Check2.CheckState = System.Windows.Forms.CheckState.Checked
											txtOroTmpAdj2.Enabled = True
											txtOroPptAdj2.Enabled = True
											If Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "" Then
												txtOroTmpAdj2.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 2), "#0.00"))
											Else
												txtOroTmpAdj2.Text = Trim(VB6.Format(3.6, "#0.00"))
											End If
											If Trim(OroPptAdj(CurrentStrIndex, 2)) <> "" Then
												txtOroPptAdj2.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 2), "#0.00"))
											Else
												txtOroPptAdj2.Text = Trim(VB6.Format(1#, "#0.00"))
											End If
										Else
											Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
											txtOroTmpAdj2.Text = ""
											txtOroPptAdj2.Text = ""
											txtOroTmpAdj2.Enabled = False
											txtOroPptAdj2.Enabled = False
										End If
									End If
								End If
							End If
							
							' Slot 3, using column 3 of the same arrays.
							StaIndex = 0
							For k = 1 To NumSta
								If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 3)) Then 'station exists
									StaIndex = k
								End If
							Next k
							If StaIndex > 0 Then
								Combo3.Text = Sta_IDName(StaIndex)
								txtTmpWt3.Enabled = True
								txtPptWt3.Enabled = True
								txtTmpWt3.Text = TmpWt(CurrentStrIndex, 3)
								txtPptWt3.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 3)), "#0.00")
								If (Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999") Then
									If (Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999") Then
										Check3.Enabled = True
										If (Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 3)) <> "") Then
											Check3.CheckState = System.Windows.Forms.CheckState.Checked
											txtOroTmpAdj3.Enabled = True
											txtOroPptAdj3.Enabled = True
											If Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "" Then
												txtOroTmpAdj3.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 3), "#0.00"))
											Else
												txtOroTmpAdj3.Text = Trim(VB6.Format(3.6, "#0.00"))
											End If
											If Trim(OroPptAdj(CurrentStrIndex, 3)) <> "" Then
												txtOroPptAdj3.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 3), "#0.00"))
											Else
												txtOroPptAdj3.Text = Trim(VB6.Format(1#, "#0.00"))
											End If
										Else
											Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
											txtOroTmpAdj3.Text = ""
											txtOroPptAdj3.Text = ""
											txtOroTmpAdj3.Enabled = False
											txtOroPptAdj3.Enabled = False
										End If
									End If
								End If
							End If
							
							' Slot 4, using column 4 of the same arrays.
							StaIndex = 0
							For k = 1 To NumSta
								If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 4)) Then 'station exists
									StaIndex = k
								End If
							Next k
							If StaIndex > 0 Then
								Combo4.Text = Sta_IDName(StaIndex)
								txtTmpWt4.Enabled = True
								txtPptWt4.Enabled = True
								txtTmpWt4.Text = TmpWt(CurrentStrIndex, 4)
								txtPptWt4.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 4)), "#0.00")
								If (Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999") Then
									If (Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999") Then
										Check4.Enabled = True
										If (Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 4)) <> "") Then
											Check4.CheckState = System.Windows.Forms.CheckState.Checked
											txtOroTmpAdj4.Enabled = True
											txtOroPptAdj4.Enabled = True
											If Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "" Then
												txtOroTmpAdj4.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 4), "#0.00"))
											Else
												txtOroTmpAdj4.Text = Trim(VB6.Format(3.6, "#0.00"))
											End If
											If Trim(OroPptAdj(CurrentStrIndex, 4)) <> "" Then
												txtOroPptAdj4.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 4), "#0.00"))
											Else
												txtOroPptAdj4.Text = Trim(VB6.Format(1#, "#0.00"))
											End If
										Else
											Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
											txtOroTmpAdj4.Text = ""
											txtOroPptAdj4.Text = ""
											txtOroTmpAdj4.Enabled = False
											txtOroPptAdj4.Enabled = False
										End If
									End If
								End If
							End If
							
							' Slot 5, using column 5 of the same arrays.
							StaIndex = 0
							For k = 1 To NumSta
								If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 5)) Then 'station exists
									StaIndex = k
								End If
							Next k
							If StaIndex > 0 Then
								Combo5.Text = Sta_IDName(StaIndex)
								txtTmpWt5.Enabled = True
								txtPptWt5.Enabled = True
								txtTmpWt5.Text = TmpWt(CurrentStrIndex, 5)
								txtPptWt5.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 5)), "#0.00")
								If (Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999") Then
									If (Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999") Then
										Check5.Enabled = True
										If (Trim(OroTmpAdj(CurrentStrIndex, 5)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 5)) <> "") Then
											Check5.CheckState = System.Windows.Forms.CheckState.Checked
											txtOroTmpAdj5.Enabled = True
											txtOroPptAdj5.Enabled = True
											If Trim(OroTmpAdj(CurrentStrIndex, 5)) <> "" Then
												txtOroTmpAdj5.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 5), "#0.00"))
											Else
												txtOroTmpAdj5.Text = Trim(VB6.Format(3.6, "#0.00"))
											End If
											If Trim(OroPptAdj(CurrentStrIndex, 5)) <> "" Then
												txtOroPptAdj5.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 5), "#0.00"))
											Else
												txtOroPptAdj5.Text = Trim(VB6.Format(1#, "#0.00"))
											End If
										Else
											Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
											txtOroTmpAdj5.Text = ""
											txtOroPptAdj5.Text = ""
											txtOroTmpAdj5.Enabled = False
											txtOroPptAdj5.Enabled = False
										End If
									End If
								End If
							End If
							
						Else
							' Exit Sub is needed after Close so that none of the remaining fill
							' code runs on a form that is closing; ok_to_validate is raised before
							' leaving so it is not left False.
							MsgBox("Error in frmClimWts - structure index not found.  StateCU GUI will exit.")
							ExitFlagfrmClimWts = 0
							Me.Close()
							ok_to_validate = True
							Exit Sub
						End If
						
					Case 2 'station and structure exist in datasources
						
						' Read-only view of an existing structure: the structure lookup is the
						' same as in the editable case, but all header boxes, Combo1 and every
						' weight box are locked.
						tmpStaName = frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text
						txtID.Enabled = False
						txtName.Enabled = False
						txtLat.Enabled = True
						txtElev.Enabled = True
						
						CurrentStrIndex = 0
						For i = 1 To NumStr
							If Trim(StrID(i)) = Trim(tmpStaName) Then
								CurrentStrIndex = i
							End If
						Next i
						
						If CurrentStrIndex > 0 Then
							
							txtID.Enabled = False
							txtID.Text = StrID(CurrentStrIndex)
							txtName.Enabled = False
							txtName.Text = StrName(CurrentStrIndex)
							txtLat.Enabled = False
							txtLat.Text = StrLat(CurrentStrIndex)
							txtElev.Enabled = False
							txtElev.Text = StrElev(CurrentStrIndex)
							
							' Combo2 to Combo5 keep the enabled state set near the top of the
							' method.
							Combo1.Enabled = False
							txtTmpWt1.Enabled = False
							txtPptWt1.Enabled = False
							txtTmpWt2.Enabled = False
							txtPptWt2.Enabled = False
							txtTmpWt3.Enabled = False
							txtPptWt3.Enabled = False
							txtTmpWt4.Enabled = False
							txtPptWt4.Enabled = False
							txtTmpWt5.Enabled = False
							txtPptWt5.Enabled = False
							
							' Only slot 1 is loaded here, and unlike the editable case, a first
							' station that cannot be found is an error that closes the form.
							StaIndex = 0
							For k = 1 To NumSta
								If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 1)) Then 'station exists
									StaIndex = k
								End If
							Next k
							If StaIndex > 0 Then
								Combo1.Text = Sta_IDName(StaIndex)
								txtTmpWt1.Text = TmpWt(CurrentStrIndex, 1)
								txtPptWt1.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 1)), "#0.00")
								' AndAlso skips the station elevation test when the structure
								' elevation is missing; the outcome matches the nested tests used
								' in the editable case.
								If ((Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999")) AndAlso ((Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999")) Then
									Check1.Enabled = True
									If (Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 1)) <> "") Then
										Check1.CheckState = System.Windows.Forms.CheckState.Checked
										txtOroTmpAdj1.Enabled = True
										txtOroPptAdj1.Enabled = True
										If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Then
											txtOroTmpAdj1.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 1), "#0.00"))
										Else
											txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
										End If
										If Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
											txtOroPptAdj1.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 1), "#0.00"))
										Else
											txtOroPptAdj1.Text = Trim(VB6.Format(1#, "#0.00"))
										End If
									Else
										Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
										txtOroTmpAdj1.Text = ""
										txtOroPptAdj1.Text = ""
										txtOroTmpAdj1.Enabled = False
										txtOroPptAdj1.Enabled = False
									End If
								End If
							Else
								' Same closing sequence as for a missing structure.
								MsgBox("Error in frmClimWts - station index not found.  StateCU GUI will exit.")
								ExitFlagfrmClimWts = 0
								Me.Close()
								ok_to_validate = True
								Exit Sub
							End If
							
						Else
							MsgBox("Error in frmClimWts - structure index not found.  StateCU GUI will exit.")
							ExitFlagfrmClimWts = 0
							Me.Close()
							ok_to_validate = True
							Exit Sub
						End If
						
					Case Else
						' Any ClimStaExists value other than 0, 1 or 2 ends the load here.
						MsgBox("Error in frmClimWts - invalid value of ClimStaExists variable.  StateCU GUI will exit.")
						ExitFlagfrmClimWts = 0
						Me.Close()
						ok_to_validate = True
						Exit Sub
				End Select
				
			Case 1 'climate data by station
				
				' In this mode the header boxes are labelled as structure identifiers, not field
				' identifiers.
				Label3.Text = "Structure ID:"
				Label4.Text = "Structure Name:"
				
				' Requires a selected row in frmStrucInfo.ListView2; unlike the other mode, no row
				' is selected here by default.
				tmpStaName = frmStrucInfo.ListView2.SelectedItems.Item(0).SubItems(1).Text
				
				CurrentStrIndex = 0
				For i = 1 To NumStr
					If Trim(StrID(i)) = Trim(tmpStaName) Then
						CurrentStrIndex = i
					End If
				Next i
				
				' All header boxes are locked; latitude and elevation end up with the globals
				' tmpLat and tmpElev, which replace the StrLat and StrElev values just written.
				If CurrentStrIndex > 0 Then
					
					txtID.Enabled = False
					txtID.Text = StrID(CurrentStrIndex)
					txtName.Enabled = False
					txtName.Text = StrName(CurrentStrIndex)
					txtLat.Enabled = False
					txtLat.Text = StrLat(CurrentStrIndex)
					txtLat.Text = tmpLat
					txtElev.Enabled = False
					txtElev.Text = StrElev(CurrentStrIndex)
					txtElev.Text = tmpElev
					
					' All five combos are reset to the blank entry, and the ComboNListIndex
					' globals are set to 0 directly, before each slot is filled.
					Combo1.Enabled = True
					Combo1.SelectedIndex = 0
					Combo1ListIndex = 0
					Combo2.Enabled = True
					Combo2.SelectedIndex = 0
					Combo2ListIndex = 0
					Combo3.Enabled = True
					Combo3.SelectedIndex = 0
					Combo3ListIndex = 0
					Combo4.Enabled = True
					Combo4.SelectedIndex = 0
					Combo4ListIndex = 0
					Combo5.Enabled = True
					Combo5.SelectedIndex = 0
					Combo5ListIndex = 0
					
					' The five slots below follow the same lookup, weight loading and elevation
					' rules as the editable case; a slot whose station is not found keeps the
					' blank entry and locked weights.
					StaIndex = 0
					For k = 1 To NumSta
						If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 1)) Then 'station exists
							StaIndex = k
						End If
					Next k
					
					If StaIndex > 0 Then
						Combo1.Text = Sta_IDName(StaIndex)
						txtTmpWt1.Enabled = True
						txtPptWt1.Enabled = True
						txtTmpWt1.Text = TmpWt(CurrentStrIndex, 1)
						txtPptWt1.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 1)), "#0.00")
						' The structure elevation is tested first, and AndAlso skips the station
						' elevation test when it fails.
						If ((Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999")) AndAlso ((Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999")) Then
							Check1.Enabled = True
							If (Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 1)) <> "") Then
								Check1.CheckState = System.Windows.Forms.CheckState.Checked
								txtOroTmpAdj1.Enabled = True
								txtOroPptAdj1.Enabled = True
								If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Then
									txtOroTmpAdj1.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 1), "#0.00"))
								Else
									txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
								End If
								If Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
									txtOroPptAdj1.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 1), "#0.00"))
								Else
									txtOroPptAdj1.Text = Trim(VB6.Format(1#, "#0.00"))
								End If
							Else
								Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj1.Text = ""
								txtOroPptAdj1.Text = ""
								txtOroTmpAdj1.Enabled = False
								txtOroPptAdj1.Enabled = False
							End If
						End If
					End If
					
					StaIndex = 0
					For k = 1 To NumSta
						If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 2)) Then 'station exists
							StaIndex = k
						End If
					Next k
					
					If StaIndex > 0 Then
						Combo2.Text = Sta_IDName(StaIndex)
						txtTmpWt2.Enabled = True
						txtPptWt2.Enabled = True
						txtTmpWt2.Text = TmpWt(CurrentStrIndex, 2)
						txtPptWt2.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 2)), "#0.00")
						If ((Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999")) AndAlso ((Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999")) Then
							Check2.Enabled = True
							If (Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 2)) <> "") Then
								Check2.CheckState = System.Windows.Forms.CheckState.Checked
								txtOroTmpAdj2.Enabled = True
								txtOroPptAdj2.Enabled = True
								If Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "" Then
									txtOroTmpAdj2.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 2), "#0.00"))
								Else
									txtOroTmpAdj2.Text = Trim(VB6.Format(3.6, "#0.00"))
								End If
								If Trim(OroPptAdj(CurrentStrIndex, 2)) <> "" Then
									txtOroPptAdj2.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 2), "#0.00"))
								Else
									txtOroPptAdj2.Text = Trim(VB6.Format(1#, "#0.00"))
								End If
							Else
								Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj2.Text = ""
								txtOroPptAdj2.Text = ""
								txtOroTmpAdj2.Enabled = False
								txtOroPptAdj2.Enabled = False
							End If
						End If
					End If
					
					StaIndex = 0
					For k = 1 To NumSta
						If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 3)) Then 'station exists
							StaIndex = k
						End If
					Next k
					
					If StaIndex > 0 Then
						Combo3.Text = Sta_IDName(StaIndex)
						txtTmpWt3.Enabled = True
						txtPptWt3.Enabled = True
						txtTmpWt3.Text = TmpWt(CurrentStrIndex, 3)
						txtPptWt3.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 3)), "#0.00")
						If ((Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999")) AndAlso ((Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999")) Then
							Check3.Enabled = True
							If (Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 3)) <> "") Then
								Check3.CheckState = System.Windows.Forms.CheckState.Checked
								txtOroTmpAdj3.Enabled = True
								txtOroPptAdj3.Enabled = True
								If Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "" Then
									txtOroTmpAdj3.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 3), "#0.00"))
								Else
									txtOroTmpAdj3.Text = Trim(VB6.Format(3.6, "#0.00"))
								End If
								If Trim(OroPptAdj(CurrentStrIndex, 3)) <> "" Then
									txtOroPptAdj3.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 3), "#0.00"))
								Else
									txtOroPptAdj3.Text = Trim(VB6.Format(1#, "#0.00"))
								End If
							Else
								Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj3.Text = ""
								txtOroPptAdj3.Text = ""
								txtOroTmpAdj3.Enabled = False
								txtOroPptAdj3.Enabled = False
							End If
						End If
					End If
					
					StaIndex = 0
					For k = 1 To NumSta
						If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 4)) Then 'station exists
							StaIndex = k
						End If
					Next k
					
					If StaIndex > 0 Then
						Combo4.Text = Sta_IDName(StaIndex)
						txtTmpWt4.Enabled = True
						txtPptWt4.Enabled = True
						txtTmpWt4.Text = TmpWt(CurrentStrIndex, 4)
						txtPptWt4.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 4)), "#0.00")
						If ((Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999")) AndAlso ((Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999")) Then
							Check4.Enabled = True
							If (Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 4)) <> "") Then
								Check4.CheckState = System.Windows.Forms.CheckState.Checked
								txtOroTmpAdj4.Enabled = True
								txtOroPptAdj4.Enabled = True
								If Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "" Then
									txtOroTmpAdj4.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 4), "#0.00"))
								Else
									txtOroTmpAdj4.Text = Trim(VB6.Format(3.6, "#0.00"))
								End If
								If Trim(OroPptAdj(CurrentStrIndex, 4)) <> "" Then
									txtOroPptAdj4.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 4), "#0.00"))
								Else
									txtOroPptAdj4.Text = Trim(VB6.Format(1#, "#0.00"))
								End If
							Else
								Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj4.Text = ""
								txtOroPptAdj4.Text = ""
								txtOroTmpAdj4.Enabled = False
								txtOroPptAdj4.Enabled = False
							End If
						End If
					End If
					
					StaIndex = 0
					For k = 1 To NumSta
						If Trim(StaID(k)) = Trim(WtdClimID(CurrentStrIndex, 5)) Then 'station exists
							StaIndex = k
						End If
					Next k
					
					If StaIndex > 0 Then
						Combo5.Text = Sta_IDName(StaIndex)
						txtTmpWt5.Enabled = True
						txtPptWt5.Enabled = True
						txtTmpWt5.Text = TmpWt(CurrentStrIndex, 5)
						txtPptWt5.Text = VB6.Format(Val(PptWt(CurrentStrIndex, 5)), "#0.00")
						If ((Trim(txtElev.Text) <> "") And (Trim(txtElev.Text) <> "-999")) AndAlso ((Trim(StaElev(StaIndex)) <> "") And (Trim(StaElev(StaIndex)) <> "-999")) Then
							Check5.Enabled = True
							If (Trim(OroTmpAdj(CurrentStrIndex, 5)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 5)) <> "") Then
								Check5.CheckState = System.Windows.Forms.CheckState.Checked
								txtOroTmpAdj5.Enabled = True
								txtOroPptAdj5.Enabled = True
								If Trim(OroTmpAdj(CurrentStrIndex, 5)) <> "" Then
									txtOroTmpAdj5.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 5), "#0.00"))
								Else
									txtOroTmpAdj5.Text = Trim(VB6.Format(3.6, "#0.00"))
								End If
								If Trim(OroPptAdj(CurrentStrIndex, 5)) <> "" Then
									txtOroPptAdj5.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 5), "#0.00"))
								Else
									txtOroPptAdj5.Text = Trim(VB6.Format(1#, "#0.00"))
								End If
							Else
								Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj5.Text = ""
								txtOroPptAdj5.Text = ""
								txtOroTmpAdj5.Enabled = False
								txtOroPptAdj5.Enabled = False
							End If
						End If
					End If
					
				Else
					' A missing structure ID ends the load the same way as in the other mode.
					MsgBox("Error in frmClimWts - structure index not found.  StateCU GUI will exit.")
					ExitFlagfrmClimWts = 0
					Me.Close()
					ok_to_validate = True
					Exit Sub
				End If
				
			Case Else
				' Any iclim other than 0 or 1 ends the load here.
				MsgBox("Error in frmClimWts - invalid value of iclim variable.  StateCU GUI will exit.")
				ExitFlagfrmClimWts = 0
				Me.Close()
				ok_to_validate = True
				Exit Sub
				
		End Select
		
		' Final pass: a slot whose combo sits on the blank entry at index 0 has no station to
		' weight, so its weight boxes are locked whatever the branches above set.
		If Combo1.SelectedIndex = 0 Then
			txtTmpWt1.Enabled = False
			txtPptWt1.Enabled = False
		End If
		If Combo2.SelectedIndex = 0 Then
			txtTmpWt2.Enabled = False
			txtPptWt2.Enabled = False
		End If
		If Combo3.SelectedIndex = 0 Then
			txtTmpWt3.Enabled = False
			txtPptWt3.Enabled = False
		End If
		If Combo4.SelectedIndex = 0 Then
			txtTmpWt4.Enabled = False
			txtPptWt4.Enabled = False
		End If
		If Combo5.SelectedIndex = 0 Then
			txtTmpWt5.Enabled = False
			txtPptWt5.Enabled = False
		End If
		
		' Reached only when the chosen branch finished without an error exit.
		ok_to_validate = True
		
	End Sub
End Class
