' Handles the station-weight part of the form. Four station combo boxes each fill one numbered row
' of temperature and precipitation weight boxes, and five check boxes switch the matching rows of
' orographic adjustment boxes on or off. When a combo selection changes, the row's values are read
' from the shared arrays TmpWt, PptWt, OroTmpAdj and OroPptAdj, at the row given by
' CurrentStrIndex and the column equal to the row number. Adjustments are offered only when both
' the site elevation in txtElev and the chosen station's StaElev entry are present and not -999.
' Every handler sets the shared ok_to_validate flag False while it writes controls and sets it
' True at the end.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Class frmClimWts
	Inherits System.Windows.Forms.Form

	Public WithEvents Label8 As System.Windows.Forms.Label

    ''' <summary>
    ''' Makes row 1 of the adjustment boxes follow Check1. Checking writes the default texts and
    ''' enables both boxes, and unchecking blanks and disables them. The Indeterminate state matches
    ''' neither case and leaves the boxes as they are. This handler also runs when
    ''' Combo1_SelectedIndexChanged sets Check1.CheckState, but only if that assignment actually
    ''' changes the state.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged

        ' Held False while this method writes the text boxes, and set back to True once both boxes
        ' hold matching values.
        ok_to_validate = False
        Select Case Check1.CheckState
            Case System.Windows.Forms.CheckState.Unchecked
                txtOroTmpAdj1.Text = "" : txtOroPptAdj1.Text = ""
                txtOroTmpAdj1.Enabled = False : txtOroPptAdj1.Enabled = False
            Case System.Windows.Forms.CheckState.Checked
                ' The "#0.00" pattern always gives two decimals, so 3.6 shows as 3.60 and 1.0
                ' shows as 1.00. Trim drops any padding.
                txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
                txtOroPptAdj1.Text = Trim(VB6.Format(1.0, "#0.00"))
                txtOroTmpAdj1.Enabled = True : txtOroPptAdj1.Enabled = True

        End Select
        ' Set to True unconditionally, even when this handler was raised from inside a combo
        ' handler that had set the flag False.
        ok_to_validate = True

    End Sub

    ''' <summary>
    ''' Same steps as Check1_CheckStateChanged, for row 2 of the adjustment boxes.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged

        ok_to_validate = False
        Select Case Check2.CheckState
            Case System.Windows.Forms.CheckState.Unchecked
                txtOroTmpAdj2.Text = "" : txtOroPptAdj2.Text = ""
                txtOroTmpAdj2.Enabled = False : txtOroPptAdj2.Enabled = False
            Case System.Windows.Forms.CheckState.Checked
                txtOroTmpAdj2.Text = Trim(VB6.Format(3.6, "#0.00"))
                txtOroPptAdj2.Text = Trim(VB6.Format(1.0, "#0.00"))
                txtOroTmpAdj2.Enabled = True : txtOroPptAdj2.Enabled = True

        End Select
        ok_to_validate = True

    End Sub

    ''' <summary>
    ''' Same steps as Check1_CheckStateChanged, for row 3 of the adjustment boxes.
    ''' </summary>
    Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged

        ok_to_validate = False
        Select Case Check3.CheckState
            Case System.Windows.Forms.CheckState.Unchecked
                txtOroTmpAdj3.Text = "" : txtOroPptAdj3.Text = ""
                txtOroTmpAdj3.Enabled = False : txtOroPptAdj3.Enabled = False
            Case System.Windows.Forms.CheckState.Checked
                txtOroTmpAdj3.Text = Trim(VB6.Format(3.6, "#0.00"))
                txtOroPptAdj3.Text = Trim(VB6.Format(1.0, "#0.00"))
                txtOroTmpAdj3.Enabled = True : txtOroPptAdj3.Enabled = True

        End Select
        ok_to_validate = True

    End Sub

    ''' <summary>
    ''' Same steps as Check1_CheckStateChanged, for row 4 of the adjustment boxes.
    ''' </summary>
    Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged

        ok_to_validate = False
        Select Case Check4.CheckState
            Case System.Windows.Forms.CheckState.Unchecked
                txtOroTmpAdj4.Text = "" : txtOroPptAdj4.Text = ""
                txtOroTmpAdj4.Enabled = False : txtOroPptAdj4.Enabled = False
            Case System.Windows.Forms.CheckState.Checked
                txtOroTmpAdj4.Text = Trim(VB6.Format(3.6, "#0.00"))
                txtOroPptAdj4.Text = Trim(VB6.Format(1.0, "#0.00"))
                txtOroTmpAdj4.Enabled = True : txtOroPptAdj4.Enabled = True

        End Select
        ok_to_validate = True

    End Sub

    ''' <summary>
    ''' Same steps as Check1_CheckStateChanged, for row 5 of the adjustment boxes.
    ''' </summary>
    Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged

        ok_to_validate = False
        Select Case Check5.CheckState
            Case System.Windows.Forms.CheckState.Unchecked
                txtOroTmpAdj5.Text = "" : txtOroPptAdj5.Text = ""
                txtOroTmpAdj5.Enabled = False : txtOroPptAdj5.Enabled = False
            Case System.Windows.Forms.CheckState.Checked
                txtOroTmpAdj5.Text = Trim(VB6.Format(3.6, "#0.00"))
                txtOroPptAdj5.Text = Trim(VB6.Format(1.0, "#0.00"))
                txtOroTmpAdj5.Enabled = True : txtOroPptAdj5.Enabled = True

        End Select
        ok_to_validate = True

    End Sub

    ''' <summary>
    ''' Loads row 1 of the weight and adjustment boxes for the station picked in Combo1. Index 0 and
    ''' index -1 (nothing selected) both clear and disable the row. A higher index copies the stored
    ''' weights for CurrentStrIndex, then uses the two elevations to decide whether adjustments may
    ''' be used. Unlike the other combo handlers, this one also sets the combo text to Sta_IDName of
    ''' the chosen index.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged

        ok_to_validate = False
        ' Compares against the index saved on the previous run, so an event that reports an
        ' unchanged selection returns at once with ok_to_validate restored.
        If Combo1.SelectedIndex = Combo1ListIndex Then
            ok_to_validate = True
            Exit Sub
        End If
        ' Saved before any control is written, so a nested SelectedIndexChanged raised by the
        ' writes below finds the same index and leaves at the early exit.
        Combo1ListIndex = CShort(Combo1.SelectedIndex)
        Dim StaIndex As Short = CShort(Combo1.SelectedIndex)

        ' Only indexes above 0 name a station, so entry 0 behaves like no selection. StaIndex
        ' indexes StaElev and Sta_IDName directly by list position.
        Select Case StaIndex
            Case Is > 0
                Combo1.Text = Sta_IDName(StaIndex)

                txtTmpWt1.Enabled = True : txtPptWt1.Enabled = True
                ' Weights come from column 1 of the weight arrays, at row CurrentStrIndex. The
                ' column number ties the values to this combo, so Combo2 reads column 2, and so
                ' on.
                txtTmpWt1.Text = Trim(TmpWt(CurrentStrIndex, 1))
                txtPptWt1.Text = Trim(PptWt(CurrentStrIndex, 1))

                ' Both tests are needed, because an empty box and the text -999 each count as no
                ' site elevation. VB's And evaluates both sides, which is harmless here because
                ' each side only compares strings.
                If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
                    'There's a site elev entered
                    If Trim(StaElev(StaIndex)) <> "" And Trim(StaElev(StaIndex)) <> "-999" Then
                        'There's a sta elev for this weight so turn the 
                        'adjustments on.
                        Check1.Enabled = True
                        ' A stored value in either array is enough to show the adjustments, and
                        ' the one that is blank then gets its default. For example, a blank
                        ' OroTmpAdj with a stored OroPptAdj fills the temperature box with 3.60
                        ' and the precipitation box with the stored value.
                        If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
                            'Either there's an adjustement check 'em, enable
                            Check1.CheckState = System.Windows.Forms.CheckState.Checked
                            ' If Check1 was unchecked, the assignment above has already raised
                            ' Check1_CheckStateChanged, which wrote the defaults. The lines below
                            ' run after it, so any stored value replaces those defaults.
                            txtOroTmpAdj1.Enabled = True : txtOroPptAdj1.Enabled = True
                            If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Then
                                ' The stored value is shown in the same two-decimal pattern as the
                                ' defaults.
                                txtOroTmpAdj1.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 1), "#0.00"))
                            Else
                                txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
                            End If
                            If Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
                                txtOroPptAdj1.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 1), "#0.00"))
                            Else
                                txtOroPptAdj1.Text = Trim(VB6.Format(1.0, "#0.00"))
                            End If
                        Else
                            'There's not an adjustment check'em, disable
                            Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
                            ' Only the boxes are disabled here. Their text is cleared by
                            ' Check1_CheckStateChanged, and only when the assignment above moves
                            ' Check1 from Checked to Unchecked. If Check1 was already unchecked,
                            ' no event fires and the text stays as it was.
                            txtOroTmpAdj1.Enabled = False : txtOroPptAdj1.Enabled = False
                        End If
                    Else
                        'No sta elev
                        Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
                        ' Without a station elevation, the check box itself is disabled so
                        ' adjustments cannot be turned on for this row. The text is cleared
                        ' directly here, because the state assignment raises no event when Check1
                        ' was already unchecked.
                        Check1.Enabled = False
                        txtOroTmpAdj1.Text = "" : txtOroPptAdj1.Text = ""
                        txtOroTmpAdj1.Enabled = False : txtOroPptAdj1.Enabled = False
                    End If
                Else
                    'No site elev
                    Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
                    ' Same reset as for a missing station elevation: with no site elevation, no
                    ' station in this row can be adjusted.
                    Check1.Enabled = False
                    txtOroTmpAdj1.Text = "" : txtOroPptAdj1.Text = ""
                    txtOroTmpAdj1.Enabled = False : txtOroPptAdj1.Enabled = False
                End If

            ' Reached for index 0 and for -1. The whole row, weights included, is blanked and
            ' locked.
            Case Else
                txtTmpWt1.Enabled = False : txtPptWt1.Enabled = False
                txtTmpWt1.Text = "" : txtPptWt1.Text = ""

                'Turn off ortographic adjustements
                Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
                Check1.Enabled = False
                txtOroTmpAdj1.Text = "" : txtOroPptAdj1.Text = ""
                txtOroTmpAdj1.Enabled = False : txtOroPptAdj1.Enabled = False
        End Select
        ' Restored on the normal path, just as the early exit above restores it.
        ok_to_validate = True

    End Sub

    ''' <summary>
    ''' Same flow as Combo1_SelectedIndexChanged, for row 2 and column 2 of the arrays, but without
    ''' changing the combo text.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged

        ok_to_validate = False
        If Combo2.SelectedIndex = Combo2ListIndex Then
            ok_to_validate = True
            Exit Sub
        End If
        ' Stored before any control is written, as in the Combo1 handler, so a repeat event with
        ' this index exits early.
        Combo2ListIndex = CShort(Combo2.SelectedIndex)
        Dim StaIndex As Short = CShort(Combo2.SelectedIndex)
        Select Case StaIndex
            Case Is > 0
                txtTmpWt2.Enabled = True : txtPptWt2.Enabled = True
                txtTmpWt2.Text = Trim(TmpWt(CurrentStrIndex, 2))
                txtPptWt2.Text = Trim(PptWt(CurrentStrIndex, 2))

                ' Same two elevation tests as for row 1. StaElev is indexed by the station's
                ' position in the list, not by the row number.
                If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
                    'There's a site elev entered
                    If Trim(StaElev(StaIndex)) <> "" And Trim(StaElev(StaIndex)) <> "-999" Then
                        'There's a sta elev for this weight so turn the 
                        'adjustments on.
                        Check2.Enabled = True
                        ' As for row 1, either stored adjustment is enough to check Check2. The
                        ' defaults written by the check handler are then replaced by any stored
                        ' value in the lines that follow.
                        If Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 2)) <> "" Then
                            'Either there's an adjustement check 'em, enable
                            Check2.CheckState = System.Windows.Forms.CheckState.Checked
                            txtOroTmpAdj2.Enabled = True : txtOroPptAdj2.Enabled = True
                            If Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "" Then
                                txtOroTmpAdj2.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 2), "#0.00"))
                            Else
                                txtOroTmpAdj2.Text = Trim(VB6.Format(3.6, "#0.00"))
                            End If
                            If Trim(OroPptAdj(CurrentStrIndex, 2)) <> "" Then
                                txtOroPptAdj2.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 2), "#0.00"))
                            Else
                                txtOroPptAdj2.Text = Trim(VB6.Format(1.0, "#0.00"))
                            End If
                        Else
                            'There's not an adjustment check'em, disable
                            Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                            ' The text is left for Check2_CheckStateChanged to clear, which
                            ' happens only if Check2 was checked before.
                            txtOroTmpAdj2.Enabled = False : txtOroPptAdj2.Enabled = False
                        End If
                    Else
                        'No sta elev
                        Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                        Check2.Enabled = False
                        txtOroTmpAdj2.Text = "" : txtOroPptAdj2.Text = ""
                        txtOroTmpAdj2.Enabled = False : txtOroPptAdj2.Enabled = False
                    End If
                Else
                    'No site elev
                    Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Check2.Enabled = False
                    txtOroTmpAdj2.Text = "" : txtOroPptAdj2.Text = ""
                    txtOroTmpAdj2.Enabled = False : txtOroPptAdj2.Enabled = False
                End If

            ' Index 0 or no selection: blanks and locks row 2, weights included.
            Case Else
                txtTmpWt2.Enabled = False : txtPptWt2.Enabled = False
                txtTmpWt2.Text = "" : txtPptWt2.Text = ""
                'Turn off ortographic adjustements
                Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                Check2.Enabled = False
                txtOroTmpAdj2.Text = "" : txtOroPptAdj2.Text = ""
                txtOroTmpAdj2.Enabled = False : txtOroPptAdj2.Enabled = False
        End Select
        ok_to_validate = True

    End Sub

    ''' <summary>
    ''' Same flow for row 3, reading column 3 of TmpWt, PptWt, OroTmpAdj and OroPptAdj.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged

        ok_to_validate = False
        If Combo3.SelectedIndex = Combo3ListIndex Then
            ok_to_validate = True
            Exit Sub
        End If
        Combo3ListIndex = CShort(Combo3.SelectedIndex)
        Dim StaIndex As Short = CShort(Combo3.SelectedIndex)
        Select Case StaIndex
            Case Is > 0
                txtTmpWt3.Enabled = True : txtPptWt3.Enabled = True
                txtTmpWt3.Text = Trim(TmpWt(CurrentStrIndex, 3))
                txtPptWt3.Text = Trim(PptWt(CurrentStrIndex, 3))

                ' An empty box or -999 in either the site or the station elevation keeps Check3
                ' disabled and unchecked.
                If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
                    'There's a site elev entered
                    If Trim(StaElev(StaIndex)) <> "" And Trim(StaElev(StaIndex)) <> "-999" Then
                        'There's a sta elev for this weight so turn the 
                        'adjustments on.
                        Check3.Enabled = True
                        ' The order matters: Check3 is checked first, so its handler's defaults
                        ' appear before the stored values replace them.
                        If Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 3)) <> "" Then
                            'Either there's an adjustement check 'em, enable
                            Check3.CheckState = System.Windows.Forms.CheckState.Checked
                            txtOroTmpAdj3.Enabled = True : txtOroPptAdj3.Enabled = True
                            If Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "" Then
                                txtOroTmpAdj3.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 3), "#0.00"))
                            Else
                                txtOroTmpAdj3.Text = Trim(VB6.Format(3.6, "#0.00"))
                            End If
                            If Trim(OroPptAdj(CurrentStrIndex, 3)) <> "" Then
                                txtOroPptAdj3.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 3), "#0.00"))
                            Else
                                txtOroPptAdj3.Text = Trim(VB6.Format(1.0, "#0.00"))
                            End If
                        Else
                            'There's not an adjustment check'em, disable
                            Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
                            ' The text is cleared by Check3_CheckStateChanged only if Check3 moves
                            ' from Checked to Unchecked.
                            txtOroTmpAdj3.Enabled = False : txtOroPptAdj3.Enabled = False
                        End If
                    Else
                        'No sta elev
                        Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
                        Check3.Enabled = False
                        txtOroTmpAdj3.Text = "" : txtOroPptAdj3.Text = ""
                        txtOroTmpAdj3.Enabled = False : txtOroPptAdj3.Enabled = False
                    End If
                Else
                    'No site elev
                    Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Check3.Enabled = False
                    txtOroTmpAdj3.Text = "" : txtOroPptAdj3.Text = ""
                    txtOroTmpAdj3.Enabled = False : txtOroPptAdj3.Enabled = False
                End If

            ' Index 0 or no selection: blanks and locks row 3, weights included.
            Case Else
                txtTmpWt3.Enabled = False : txtPptWt3.Enabled = False
                txtTmpWt3.Text = "" : txtPptWt3.Text = ""
                'Turn off ortographic adjustements
                Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
                Check3.Enabled = False
                txtOroTmpAdj3.Text = "" : txtOroPptAdj3.Text = ""
                txtOroTmpAdj3.Enabled = False : txtOroPptAdj3.Enabled = False
        End Select
        ok_to_validate = True

    End Sub

    ''' <summary>
    ''' Same flow for row 4, reading column 4 of the weight and adjustment arrays and StaElev at the
    ''' chosen list index.
    ''' </summary>
    Private Sub Combo4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.SelectedIndexChanged

        ok_to_validate = False
        If Combo4.SelectedIndex = Combo4ListIndex Then
            ok_to_validate = True
            Exit Sub
        End If
        Combo4ListIndex = CShort(Combo4.SelectedIndex)
        Dim StaIndex As Short = CShort(Combo4.SelectedIndex)
        Select Case StaIndex
            Case Is > 0
                txtTmpWt4.Enabled = True : txtPptWt4.Enabled = True
                txtTmpWt4.Text = Trim(TmpWt(CurrentStrIndex, 4))
                txtPptWt4.Text = Trim(PptWt(CurrentStrIndex, 4))
                ' An empty box or -999 for either elevation leads to the reset branches below,
                ' which disable Check4.
                If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
                    'There's a site elev entered
                    If Trim(StaElev(StaIndex)) <> "" And Trim(StaElev(StaIndex)) <> "-999" Then
                        'There's a sta elev for this weight so turn the 
                        'adjustments on.
                        Check4.Enabled = True
                        ' Either stored adjustment turns on Check4. A blank one falls back to 3.60
                        ' for temperature or 1.00 for precipitation.
                        If Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 4)) <> "" Then
                            'Either there's an adjustement check 'em, enable
                            Check4.CheckState = System.Windows.Forms.CheckState.Checked
                            txtOroTmpAdj4.Enabled = True : txtOroPptAdj4.Enabled = True
                            If Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "" Then
                                txtOroTmpAdj4.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 4), "#0.00"))
                            Else
                                txtOroTmpAdj4.Text = Trim(VB6.Format(3.6, "#0.00"))
                            End If
                            If Trim(OroPptAdj(CurrentStrIndex, 4)) <> "" Then
                                txtOroPptAdj4.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 4), "#0.00"))
                            Else
                                txtOroPptAdj4.Text = Trim(VB6.Format(1.0, "#0.00"))
                            End If
                        Else
                            'There's not an adjustment check'em, disable
                            Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
                            ' The text is cleared by Check4_CheckStateChanged only if Check4 was
                            ' checked before this assignment.
                            txtOroTmpAdj4.Enabled = False : txtOroPptAdj4.Enabled = False
                        End If
                    Else
                        'No sta elev
                        Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
                        Check4.Enabled = False
                        txtOroTmpAdj4.Text = "" : txtOroPptAdj4.Text = ""
                        txtOroTmpAdj4.Enabled = False : txtOroPptAdj4.Enabled = False
                    End If
                Else
                    'No site elev
                    Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
                    Check4.Enabled = False
                    txtOroTmpAdj4.Text = "" : txtOroPptAdj4.Text = ""
                    txtOroTmpAdj4.Enabled = False : txtOroPptAdj4.Enabled = False
                End If

            ' Index 0 or no selection: blanks and locks row 4, weights included.
            Case Else
                txtTmpWt4.Enabled = False : txtPptWt4.Enabled = False
                txtTmpWt4.Text = "" : txtPptWt4.Text = ""
                'Turn off ortographic adjustements
                Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
                Check4.Enabled = False
                txtOroTmpAdj4.Text = "" : txtOroPptAdj4.Text = ""
                txtOroTmpAdj4.Enabled = False : txtOroPptAdj4.Enabled = False
        End Select
        ' Restored on every path that gets past the early exit, so validation resumes once row 4
        ' is consistent.
        ok_to_validate = True

    End Sub

End Class
