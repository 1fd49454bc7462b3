Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmClimWts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the orographic adjustment help with ShowDialog, so this form waits until the help
    ''' window closes.
    ''' </summary>
    Public Sub OroAdjHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OroAdjHelp.Click
        frmOroAdjHelp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs on every change to the elevation text, including each keystroke, and rebuilds all five
    ''' orographic slots from the combo selections and the stored arrays. Each run overwrites or
    ''' clears the adjustment boxes from OroTmpAdj and OroPptAdj, so anything typed into those boxes
    ''' before the elevation changes is replaced. Typing "-999" passes through "-", "-9" and "-99",
    ''' and each of those counts as an entered elevation until the last key clears every slot.
    ''' </summary>
    Private Sub txtElev_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtElev.TextChanged

        'UPGRADE_WARNING: Couldn't resolve default property of object txtElev.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
            ' Reaching here means the trimmed elevation is neither blank nor exactly "-999". The
            ' test is on text, not on the number, so " -999 " counts as missing, but "-999.0" or
            ' "-999.00" counts as an entered elevation.
            Dim i As Short

            'UPGRADE_WARNING: Couldn't resolve default property of object Combo1.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            i = Combo1.SelectedIndex
            ' SelectedIndex is -1 when nothing is selected, and both -1 and 0 are treated as no
            ' station for this slot. i indexes StaElev directly, so the item order in each combo
            ' has to match the order of StaElev.
            If i > 0 Then
                'UPGRADE_WARNING: Couldn't resolve default property of object StaElev(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'

                If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
                    ' The checkbox is enabled only when the selected station has an elevation of
                    ' its own. The same blank and "-999" text rule applies as for the form's
                    ' elevation, so both elevations are needed before a slot can be checked.
                    Check1.Enabled = True
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If (ClimStaExists > 0) And ((Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 1)) <> "")) Then


                        'UPGRADE_WARNING: Couldn't resolve default property of object Check1.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check1.CheckState = Windows.Forms.CheckState.Checked
                        ' Slot 1 loads stored values only when ClimStaExists > 0 and at least one
                        ' of its two stored adjustments is non-blank. Slots 2 to 5 test only the
                        ' stored values and never look at ClimStaExists. If either stored value is
                        ' present the box is checked, and the missing one is filled with its
                        ' default.
                        txtOroTmpAdj1.Enabled = True
                        txtOroPptAdj1.Enabled = True
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'

                        If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroTmpAdj1.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 1), "#0.00"))
                        Else
                            ' Default temperature adjustment, used when only the precipitation
                            ' value is stored. "#0.00" always gives two decimals and at least one
                            ' integer digit, so 3.6 shows as "3.60" and a stored 0.5 shows as
                            ' "0.50".
                            txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
                        End If
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroPptAdj1.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 1), "#0.00"))
                        Else
                            ' Default precipitation adjustment, used when only the temperature
                            ' value is stored. 1.0 shows as "1.00".
                            txtOroPptAdj1.Text = Trim(VB6.Format(1.0, "#0.00"))
                        End If
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object Check1.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check1.CheckState = Windows.Forms.CheckState.Unchecked

                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroTmpAdj1.Text = ""
                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroPptAdj1.Text = ""
                        ' With no stored values the slot stays unchecked but usable. Check1 keeps
                        ' the Enabled = True set above, while both text boxes are emptied and
                        ' disabled.
                        txtOroTmpAdj1.Enabled = False
                        txtOroPptAdj1.Enabled = False
                    End If
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object Check1.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Check1.CheckState = Windows.Forms.CheckState.Unchecked
                    ' The selected station has no usable elevation. The slot is unchecked and
                    ' fully disabled, and any shown values are discarded.
                    Check1.Enabled = False
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroTmpAdj1.Text = ""
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroPptAdj1.Text = ""
                    txtOroTmpAdj1.Enabled = False
                    txtOroPptAdj1.Enabled = False
                End If
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object Check1.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Check1.CheckState = Windows.Forms.CheckState.Unchecked
                ' No station is selected for slot 1 (index 0 or -1). This gets the same reset as a
                ' station without an elevation.
                Check1.Enabled = False
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroTmpAdj1.Text = ""
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroPptAdj1.Text = ""
                txtOroTmpAdj1.Enabled = False
                txtOroPptAdj1.Enabled = False
            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object Combo2.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            i = Combo2.SelectedIndex
            ' Slot 2 repeats the slot 1 rules using Combo2, Check2 and column 2 of the stored
            ' arrays. The only difference is that ClimStaExists is not consulted.
            If i > 0 Then
                'UPGRADE_WARNING: Couldn't resolve default property of object StaElev(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
                    Check2.Enabled = True
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If (Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 2)) <> "") Then


                        'UPGRADE_WARNING: Couldn't resolve default property of object Check2.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check2.CheckState = Windows.Forms.CheckState.Checked
                        ' Column 2 of OroTmpAdj and OroPptAdj belongs to slot 2. The column number
                        ' must match the slot's combo, checkbox and text boxes.
                        txtOroTmpAdj2.Enabled = True
                        txtOroPptAdj2.Enabled = True
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroTmpAdj2.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 2), "#0.00"))
                        Else
                            ' Same default and format as slot 1: 3.6 shows as "3.60".
                            txtOroTmpAdj2.Text = Trim(VB6.Format(3.6, "#0.00"))
                        End If
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroPptAdj(CurrentStrIndex, 2)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroPptAdj2.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 2), "#0.00"))
                        Else
                            ' Same default as slot 1: 1.0 shows as "1.00".
                            txtOroPptAdj2.Text = Trim(VB6.Format(1.0, "#0.00"))
                        End If
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object Check2.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check2.CheckState = Windows.Forms.CheckState.Unchecked
                        ' Slots 2 to 5 set Enabled again here, which gives the same result as slot
                        ' 1: the box can still be checked although nothing is stored.
                        Check2.Enabled = True

                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroTmpAdj2.Text = ""
                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroPptAdj2.Text = ""
                        txtOroTmpAdj2.Enabled = False
                        txtOroPptAdj2.Enabled = False
                    End If
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object Check2.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Check2.CheckState = Windows.Forms.CheckState.Unchecked
                    ' The station has no usable elevation, so slot 2 is disabled and emptied.
                    Check2.Enabled = False
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroTmpAdj2.Text = ""
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroPptAdj2.Text = ""
                    txtOroTmpAdj2.Enabled = False
                    txtOroPptAdj2.Enabled = False
                End If
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object Check2.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Check2.CheckState = Windows.Forms.CheckState.Unchecked
                ' No station is selected for slot 2, so it gets the same reset.
                Check2.Enabled = False
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroTmpAdj2.Text = ""
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroPptAdj2.Text = ""
                txtOroTmpAdj2.Enabled = False
                txtOroPptAdj2.Enabled = False
            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object Combo3.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            i = Combo3.SelectedIndex
            ' Slot 3 follows the slot 2 rules with Combo3, Check3 and column 3.
            If i > 0 Then
                'UPGRADE_WARNING: Couldn't resolve default property of object StaElev(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
                    Check3.Enabled = True
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If (Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 3)) <> "") Then


                        'UPGRADE_WARNING: Couldn't resolve default property of object Check3.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check3.CheckState = Windows.Forms.CheckState.Checked
                        txtOroTmpAdj3.Enabled = True
                        txtOroPptAdj3.Enabled = True
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroTmpAdj3.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 3), "#0.00"))
                        Else
                            txtOroTmpAdj3.Text = Trim(VB6.Format(3.6, "#0.00"))
                        End If
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroPptAdj(CurrentStrIndex, 3)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroPptAdj3.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 3), "#0.00"))
                        Else
                            txtOroPptAdj3.Text = Trim(VB6.Format(1.0, "#0.00"))
                        End If
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object Check3.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check3.CheckState = Windows.Forms.CheckState.Unchecked
                        ' Kept enabled so the slot can still be checked with nothing stored.
                        Check3.Enabled = True

                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroTmpAdj3.Text = ""
                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroPptAdj3.Text = ""
                        txtOroTmpAdj3.Enabled = False
                        txtOroPptAdj3.Enabled = False
                    End If
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object Check3.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Check3.CheckState = Windows.Forms.CheckState.Unchecked
                    ' The station has no usable elevation, so slot 3 is disabled and emptied.
                    Check3.Enabled = False
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroTmpAdj3.Text = ""
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroPptAdj3.Text = ""
                    txtOroTmpAdj3.Enabled = False
                    txtOroPptAdj3.Enabled = False
                End If
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object Check3.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Check3.CheckState = Windows.Forms.CheckState.Unchecked
                ' No station is selected for slot 3.
                Check3.Enabled = False
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroTmpAdj3.Text = ""
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroPptAdj3.Text = ""
                txtOroTmpAdj3.Enabled = False
                txtOroPptAdj3.Enabled = False
            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object Combo4.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            i = Combo4.SelectedIndex
            ' Slot 4 follows the slot 2 rules with Combo4, Check4 and column 4.
            If i > 0 Then
                'UPGRADE_WARNING: Couldn't resolve default property of object StaElev(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
                    Check4.Enabled = True
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If (Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 4)) <> "") Then


                        'UPGRADE_WARNING: Couldn't resolve default property of object Check4.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check4.CheckState = Windows.Forms.CheckState.Checked
                        txtOroTmpAdj4.Enabled = True
                        txtOroPptAdj4.Enabled = True
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroTmpAdj4.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 4), "#0.00"))
                        Else
                            txtOroTmpAdj4.Text = Trim(VB6.Format(3.6, "#0.00"))
                        End If
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroPptAdj(CurrentStrIndex, 4)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroPptAdj4.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 4), "#0.00"))
                        Else
                            txtOroPptAdj4.Text = Trim(VB6.Format(1.0, "#0.00"))
                        End If
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object Check4.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check4.CheckState = Windows.Forms.CheckState.Unchecked
                        ' Kept enabled so the slot can still be checked with nothing stored.
                        Check4.Enabled = True

                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroTmpAdj4.Text = ""
                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroPptAdj4.Text = ""
                        txtOroTmpAdj4.Enabled = False
                        txtOroPptAdj4.Enabled = False
                    End If
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object Check4.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Check4.CheckState = Windows.Forms.CheckState.Unchecked
                    ' The station has no usable elevation, so slot 4 is disabled and emptied.
                    Check4.Enabled = False
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroTmpAdj4.Text = ""
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroPptAdj4.Text = ""
                    txtOroTmpAdj4.Enabled = False
                    txtOroPptAdj4.Enabled = False
                End If
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object Check4.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Check4.CheckState = Windows.Forms.CheckState.Unchecked
                ' No station is selected for slot 4.
                Check4.Enabled = False
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroTmpAdj4.Text = ""
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroPptAdj4.Text = ""
                txtOroTmpAdj4.Enabled = False
                txtOroPptAdj4.Enabled = False
            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object Combo5.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            i = Combo5.SelectedIndex
            ' Slot 5 follows the slot 2 rules with Combo5, Check5 and column 5.
            If i > 0 Then
                'UPGRADE_WARNING: Couldn't resolve default property of object StaElev(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
                    Check5.Enabled = True
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If (Trim(OroTmpAdj(CurrentStrIndex, 5)) <> "") Or (Trim(OroPptAdj(CurrentStrIndex, 5)) <> "") Then


                        'UPGRADE_WARNING: Couldn't resolve default property of object Check5.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check5.CheckState = Windows.Forms.CheckState.Checked
                        txtOroTmpAdj5.Enabled = True
                        txtOroPptAdj5.Enabled = True
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroTmpAdj(CurrentStrIndex, 5)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroTmpAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroTmpAdj5.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 5), "#0.00"))
                        Else
                            txtOroTmpAdj5.Text = Trim(VB6.Format(3.6, "#0.00"))
                        End If
                        'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If Trim(OroPptAdj(CurrentStrIndex, 5)) <> "" Then

                            'UPGRADE_WARNING: Couldn't resolve default property of object OroPptAdj(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            txtOroPptAdj5.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 5), "#0.00"))
                        Else
                            txtOroPptAdj5.Text = Trim(VB6.Format(1.0, "#0.00"))
                        End If
                    Else
                        'UPGRADE_WARNING: Couldn't resolve default property of object Check5.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        Check5.CheckState = Windows.Forms.CheckState.Unchecked
                        ' Kept enabled so the slot can still be checked with nothing stored.
                        Check5.Enabled = True

                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroTmpAdj5.Text = ""
                        'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOroPptAdj5.Text = ""
                        txtOroTmpAdj5.Enabled = False
                        txtOroPptAdj5.Enabled = False
                    End If
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object Check5.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Check5.CheckState = Windows.Forms.CheckState.Unchecked
                    ' The station has no usable elevation, so slot 5 is disabled and emptied.
                    Check5.Enabled = False
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroTmpAdj5.Text = ""
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtOroPptAdj5.Text = ""
                    txtOroTmpAdj5.Enabled = False
                    txtOroPptAdj5.Enabled = False
                End If
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object Check5.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Check5.CheckState = Windows.Forms.CheckState.Unchecked
                ' No station is selected for slot 5.
                Check5.Enabled = False
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroTmpAdj5.Text = ""
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtOroPptAdj5.Text = ""
                txtOroTmpAdj5.Enabled = False
                txtOroPptAdj5.Enabled = False
            End If

        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object Check1.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Check1.CheckState = Windows.Forms.CheckState.Unchecked
            ' No elevation on the form, so every slot is unchecked, disabled and emptied, whatever
            ' the combo selections or stored values are. No orographic field can be edited until
            ' an elevation is entered.
            Check1.Enabled = False
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroTmpAdj1.Text = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroPptAdj1.Text = ""
            ' This handler never writes to OroTmpAdj or OroPptAdj. Clearing the boxes resets only
            ' the display, and the stored values come back the next time an elevation is entered.
            txtOroTmpAdj1.Enabled = False
            txtOroPptAdj1.Enabled = False


            'UPGRADE_WARNING: Couldn't resolve default property of object Check2.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Check2.CheckState = Windows.Forms.CheckState.Unchecked
            Check2.Enabled = False
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroTmpAdj2.Text = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroPptAdj2.Text = ""
            txtOroTmpAdj2.Enabled = False
            txtOroPptAdj2.Enabled = False


            'UPGRADE_WARNING: Couldn't resolve default property of object Check3.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Check3.CheckState = Windows.Forms.CheckState.Unchecked
            Check3.Enabled = False
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroTmpAdj3.Text = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj3.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroPptAdj3.Text = ""
            txtOroTmpAdj3.Enabled = False
            txtOroPptAdj3.Enabled = False


            'UPGRADE_WARNING: Couldn't resolve default property of object Check4.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Check4.CheckState = Windows.Forms.CheckState.Unchecked
            Check4.Enabled = False
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroTmpAdj4.Text = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj4.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroPptAdj4.Text = ""
            txtOroTmpAdj4.Enabled = False
            txtOroPptAdj4.Enabled = False

            'UPGRADE_WARNING: Couldn't resolve default property of object Check5.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Check5.CheckState = Windows.Forms.CheckState.Unchecked
            Check5.Enabled = False
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroTmpAdj5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroTmpAdj5.Text = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object txtOroPptAdj5.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            txtOroPptAdj5.Text = ""
            txtOroTmpAdj5.Enabled = False
            txtOroPptAdj5.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Checks temperature weight 1 when focus leaves the box, but only while ok_to_validate is
    ''' True. When the flag is False no check is made. The accepted range is 0.0 to 10.0 inclusive:
    ''' 0 and 10 pass, -0.01 and 10.01 are reported. A value out of range is refused (e.Cancel) and
    ''' focus stays in the box; text that is not a number gets the message and is left as typed.
    ''' </summary>
    Private Sub txtTmpWt1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt1.Validating
        If ok_to_validate = True Then
            Dim tWt1 As Single
            ' TryParse uses the current culture with group separators allowed. A blank box fails
            ' and is reported. Under a culture whose group separator is a comma, "1,000" parses as
            ' 1000 and is then rejected as above 10.
            If Single.TryParse(txtTmpWt1.Text, tWt1) Then
                ' The Single value is compared with Double literals. 10 widens exactly, so a
                ' weight of exactly 10.0 is accepted and is not caught by Is > 10.0.
                Select Case tWt1
                    Case Is < 0.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt1.Focus()
                    Case Is > 10.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt1.Focus()
                End Select

            Else
                ' Text that is not a number, including an empty box, gets the same message as a
                ' number outside the range.
                MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                txtTmpWt1.Focus()

            End If
        End If

    End Sub

    ''' <summary>
    ''' The Handles clause binds this to txtTmpWt2, and the lowercase name has no effect. The rules
    ''' are the same as for txtTmpWt1: the ok_to_validate guard, 0.0 to 10.0 inclusive, and a
    ''' message plus Focus, with a value out of range refused.
    ''' </summary>
    Private Sub txttmpwt2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt2.Validating
        If ok_to_validate = True Then
            Dim tWt2 As Single
            ' Blank or non-numeric text fails here and is reported below.
            If Single.TryParse(txtTmpWt2.Text, tWt2) Then
                Select Case tWt2
                    Case Is < 0.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt2.Focus()
                    Case Is > 10.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt2.Focus()
                End Select

            Else
                MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                txtTmpWt2.Focus()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Bound to txtTmpWt3 by its Handles clause. The rules are the same as for temperature weight
    ''' 1.
    ''' </summary>
    Private Sub txttmpwt3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt3.Validating
        If ok_to_validate = True Then
            Dim tWt3 As Single
            ' Blank or non-numeric text fails here and is reported below.
            If Single.TryParse(txtTmpWt3.Text, tWt3) Then
                Select Case tWt3
                    Case Is < 0.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt3.Focus()
                    Case Is > 10.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt3.Focus()
                End Select
            Else
                MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                txtTmpWt3.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Bound to txtTmpWt4 by its Handles clause. The rules are the same as for temperature weight
    ''' 1.
    ''' </summary>
    Private Sub txttmpwt4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt4.Validating
        If ok_to_validate = True Then
            Dim tWt4 As Single
            If Single.TryParse(txtTmpWt4.Text, tWt4) Then

                ' Both ends are inclusive, so 0.0 and 10.0 are accepted.
                Select Case tWt4
                    Case Is < 0.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt4.Focus()
                    Case Is > 10.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt4.Focus()
                End Select
            Else
                MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                txtTmpWt4.Focus()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Bound to txtTmpWt5 by its Handles clause. The rules are the same as for temperature weight
    ''' 1.
    ''' </summary>
    Private Sub txttmpwt5_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt5.Validating
        If ok_to_validate = True Then
            Dim tWt5 As Single
            If Single.TryParse(txtTmpWt5.Text, tWt5) Then

                ' Both ends are inclusive, so 0.0 and 10.0 are accepted.
                Select Case tWt5
                    Case Is < 0.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt5.Focus()
                    Case Is > 10.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtTmpWt5.Focus()
                End Select

            Else
                MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                txtTmpWt5.Focus()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Precipitation weight 1 uses the same ok_to_validate guard, the same 0.0 to 10.0 inclusive
    ''' range and the same message as the temperature weights. A bad value is only reported, and the
    ''' text stays in the box.
    ''' </summary>
    Private Sub txtpptwt1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPptWt1.Validating
        If ok_to_validate = True Then
            Dim pWt1 As Single
            If Single.TryParse(txtPptWt1.Text, pWt1) Then

                ' A value of 10 passes and 10.01 is reported; a value of 0 passes and -0.01 is
                ' reported.
                Select Case pWt1
                    Case Is < 0.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtPptWt1.Focus()
                    Case Is > 10.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtPptWt1.Focus()
                End Select

            Else
                MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                txtPptWt1.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Bound to txtPptWt2 by its Handles clause. The rules are the same as for precipitation weight
    ''' 1.
    ''' </summary>
    Private Sub txtpptwt2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPptWt2.Validating
        If ok_to_validate = True Then
            Dim pWt2 As Single
            ' Parsing follows the current culture, and an empty box fails and is reported.
            If Single.TryParse(txtPptWt2.Text, pWt2) Then

                Select Case pWt2
                    Case Is < 0.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtPptWt2.Focus()
                    Case Is > 10.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtPptWt2.Focus()
                End Select

            Else
                MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                txtPptWt2.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Bound to txtPptWt3 by its Handles clause. The rules are the same as for precipitation weight
    ''' 1.
    ''' </summary>
    Private Sub txtpptwt3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPptWt3.Validating
        If ok_to_validate = True Then
            Dim pWt3 As Single
            ' Parsing follows the current culture, and an empty box fails and is reported.
            If Single.TryParse(txtPptWt3.Text, pWt3) Then

                Select Case pWt3
                    Case Is < 0.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtPptWt3.Focus()
                    Case Is > 10.0
                        MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                        e.Cancel = True
                        txtPptWt3.Focus()
                End Select

            Else
                MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                txtPptWt3.Focus()

            End If
        End If
    End Sub

End Class
