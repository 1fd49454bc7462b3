' Keeps the fifth station slot's weight and elevation-adjustment controls in step with the station
' picked in Combo5. Stored weights and adjustments for the current entry (CurrentStrIndex, column
' 5) fill the text boxes. Adjustment is offered only when both the target elevation and the chosen
' station's elevation are known. The ok_to_validate flag stays False while the controls are
' rewritten.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmClimWts
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
#End Region 
	
	Private Sub Combo5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo5.SelectedIndexChanged
		' Every path out of this handler sets the flag back to True.
		ok_to_validate = False
		
		' Combo5ListIndex holds the last handled index, so reselecting the same entry returns
		' without reloading values already on screen.
		If Combo5.SelectedIndex = Combo5ListIndex Then
			ok_to_validate = True
			Exit Sub
		End If
		
		Combo5ListIndex = CShort(Combo5.SelectedIndex)
		
		Select Case CShort(Me.Combo5.SelectedIndex)
			' Index 0 is the blank entry, and -1 (nothing selected) also falls to Case Else.
			Case Is > 0 'nonblank entry - enable appropriate fields
				Me.txtTmpWt5.Enabled = True
				Me.txtPptWt5.Enabled = True
				Me.txtTmpWt5.Text = Trim$(TmpWt(CurrentStrIndex, 5))
				Me.txtPptWt5.Text = Trim$(PptWt(CurrentStrIndex, 5))
				
				'Enter default elevation adjustments here
				If Trim$(Me.txtElev.Text) <> "" And Trim$(Me.txtElev.Text) <> "-999" Then
					' StaElev is indexed by the combo position, so its entries must line up with
					' the list items.
					If Trim$(StaElev(Me.Combo5.SelectedIndex)) <> "" And Trim$(StaElev(Me.Combo5.SelectedIndex)) <> "-999" Then
						Me.Check5.Enabled = True
						' The box is ticked only when an adjustment is already stored. If just one
						' is stored, the other shows a default; a stored temperature value with a
						' blank precipitation value shows 1.00 for precipitation.
						If Trim$(OroTmpAdj(CurrentStrIndex, 5)) <> "" Or Trim$(OroPptAdj(CurrentStrIndex, 5)) <> "" Then
							Me.Check5.CheckState = 1
							Me.txtOroTmpAdj5.Enabled = True
							Me.txtOroPptAdj5.Enabled = True
							If Trim$(OroTmpAdj(CurrentStrIndex, 5)) <> "" Then
								Me.txtOroTmpAdj5.Text = Trim$(VB6.Format(OroTmpAdj(CurrentStrIndex, 5), "#0.00"))
							Else
								' The default is shown as "3.60" by the #0.00 format.
								Me.txtOroTmpAdj5.Text = Trim$(VB6.Format(3.6, "#0.00"))
							End If
							If Trim$(OroPptAdj(CurrentStrIndex, 5)) <> "" Then
								Me.txtOroPptAdj5.Text = Trim$(VB6.Format(OroPptAdj(CurrentStrIndex, 5), "#0.00"))
							Else
								Me.txtOroPptAdj5.Text = Trim$(VB6.Format(1.0#, "#0.00"))
							End If
						Else
							Me.Check5.CheckState = 0
							Me.txtOroTmpAdj5.Enabled = False
							Me.txtOroPptAdj5.Enabled = False
						End If
					Else 'cannot adjust precip/temperature... disable appropriate fields
						Me.Check5.CheckState = 0
						Me.Check5.Enabled = False
						Me.txtOroTmpAdj5.Text = ""
						Me.txtOroPptAdj5.Text = ""
						Me.txtOroTmpAdj5.Enabled = False
						Me.txtOroPptAdj5.Enabled = False
					End If
				Else 'Cannot adjust precip/temperature - Elevation of target data not specified
					Me.Check5.CheckState = 0
					Me.Check5.Enabled = False
					Me.txtOroTmpAdj5.Text = ""
					Me.txtOroPptAdj5.Text = ""
					Me.txtOroTmpAdj5.Enabled = False
					Me.txtOroPptAdj5.Enabled = False
				End If
				
			Case Else 'blank entry - disable all fields
				Me.txtTmpWt5.Enabled = False
				Me.txtPptWt5.Enabled = False
				Me.txtTmpWt5.Text = ""
				Me.txtPptWt5.Text = ""
				Me.Check5.CheckState = 0
				Me.Check5.Enabled = False
				Me.txtOroTmpAdj5.Text = ""
				Me.txtOroPptAdj5.Text = ""
				Me.txtOroTmpAdj5.Enabled = False
				Me.txtOroPptAdj5.Enabled = False
		End Select
		
		ok_to_validate = True
		
	End Sub
End Class
