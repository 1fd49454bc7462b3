' Range-checks the numeric text boxes of this form as each one loses focus, using the standard
' WinForms Validating event. Every handler follows the same steps: skip all checks while
' ok_to_validate is False, parse the text as a Single with Single.TryParse, then compare it
' against fixed inclusive bounds in a Select Case. A value outside the bounds shows a message box
' and moves focus back to the box. The five precipitation weights and five precipitation
' adjustments allow 0 to 10, and the five temperature adjustments allow -10 to 10. Latitude (0 to
' 90) and elevation (-200 to 12000) also accept a blank box.
Option Strict Off
Option Explicit On

Partial Friend Class frmClimWts
    Inherits System.Windows.Forms.Form

#Region "Classwide Declarations"
#End Region

	''' <summary>
	''' Checks the fourth precipitation weight box. It shares the 0 to 10 range and the message text
	''' with the fifth weight box below, so a change to the allowed range must be made in both
	''' handlers.
	''' </summary>
	Private Sub txtpptwt4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPptWt4.Validating
        ' ok_to_validate is a form-level switch. While it is False, any text, including
        ' non-numeric text, is accepted without a message, so the checks only run while code
        ' elsewhere in the class has set it True.
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        ' TryParse reads the text using the current culture's number format. On failure it leaves
        ' tempstate at 0 and returns False, so the Else branch handles every text that is not a
        ' number.
        If Single.TryParse(txtPptWt4.Text, tempstate) Then
            ' Neither Case matches at the ends of the range, so the bounds are inclusive. For
            ' example, "10" and "0" pass silently, while "10.5" falls into Case Is > 10.
            Select Case tempstate
                Case Is < 0
                    MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                    ' Setting e.Cancel keeps the box as the active control and stops the Validated
                    ' event for this edit. The user cannot tab away until the value is back in
                    ' range.
                    e.Cancel = True
                    txtPptWt4.Focus()
                Case Is > 10
                    MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                    e.Cancel = True
                    txtPptWt4.Focus()
            End Select
        Else
            ' The weight boxes have no blank check, so empty or whitespace-only text fails
            ' TryParse and reaches this message, unlike the latitude and elevation boxes.
            MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
            txtPptWt4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checks the fifth precipitation weight. It is identical to the fourth apart from the control
    ''' it reads and focuses.
    ''' </summary>
    Private Sub txtpptwt5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPptWt5.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtPptWt5.Text, tempstate) Then
            Select Case tempstate
                Case Is < 0
                    MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                    e.Cancel = True
                    txtPptWt5.Focus()
                Case Is > 10
                    MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
                    e.Cancel = True
                    txtPptWt5.Focus()
            End Select
        Else
            MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
            txtPptWt5.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the first orographic temperature adjustment. Unlike the weights, this range is
	''' symmetric about zero, so negative adjustments are valid input.
	''' </summary>
	Private Sub txtorotmpadj1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroTmpAdj1.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroTmpAdj1.Text, tempstate) Then
            Select Case tempstate
                ' Values from -10 through 10 inclusive pass. For example, "-10" matches neither
                ' case, while "-10.1" is caught here.
                Case Is < -10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj1.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj1.Focus()
            End Select
        Else
            MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
            txtOroTmpAdj1.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the second temperature adjustment, using the same -10 to 10 bounds and message as the
	''' first.
	''' </summary>
	Private Sub txtorotmpadj2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroTmpAdj2.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroTmpAdj2.Text, tempstate) Then
            Select Case tempstate
                Case Is < -10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj2.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj2.Focus()
            End Select
        Else
            MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
            txtOroTmpAdj2.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the third temperature adjustment, using the same bounds. All five temperature
	''' handlers repeat their message string three times each, so a wording change must be made in
	''' fifteen places.
	''' </summary>
	Private Sub txtorotmpadj3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroTmpAdj3.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroTmpAdj3.Text, tempstate) Then
            Select Case tempstate
                Case Is < -10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj3.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj3.Focus()
            End Select
        Else
            MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
            txtOroTmpAdj3.Focus()
        End If
    End Sub
	''' <summary>
	''' Checks the fourth temperature adjustment, using the same bounds and flow as the other
	''' temperature handlers.
	''' </summary>
	Private Sub txtorotmpadj4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroTmpAdj4.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroTmpAdj4.Text, tempstate) Then
            Select Case tempstate
                Case Is < -10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj4.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj4.Focus()
            End Select
        Else
            MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
            txtOroTmpAdj4.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the fifth temperature adjustment, which ends the temperature group.
	''' </summary>
	Private Sub txtorotmpadj5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroTmpAdj5.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroTmpAdj5.Text, tempstate) Then
            Select Case tempstate
                Case Is < -10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj5.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
                    e.Cancel = True
                    txtOroTmpAdj5.Focus()
            End Select
        Else
            MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
            txtOroTmpAdj5.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the first orographic precipitation adjustment. Its 0 to 10 range matches the weights,
	''' so negative values are refused, unlike the temperature adjustments.
	''' </summary>
	Private Sub txtoropptadj1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroPptAdj1.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroPptAdj1.Text, tempstate) Then
            Select Case tempstate
                ' A value of "0" is accepted because only values strictly below zero match here.
                ' For example, "-0.5" gives the message and keeps focus in the box.
                Case Is < 0
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj1.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj1.Focus()
            End Select
        Else
            MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
            txtOroPptAdj1.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the second precipitation adjustment, using the same bounds and message as the first.
	''' </summary>
	Private Sub txtoropptadj2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroPptAdj2.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroPptAdj2.Text, tempstate) Then
            Select Case tempstate
                Case Is < 0
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj2.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj2.Focus()
            End Select
        Else
            MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
            txtOroPptAdj2.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the third precipitation adjustment, using the same 0 to 10 check.
	''' </summary>
	Private Sub txtoropptadj3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroPptAdj3.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroPptAdj3.Text, tempstate) Then
            Select Case tempstate
                Case Is < 0
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj3.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj3.Focus()
            End Select
        Else
            MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
            txtOroPptAdj3.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the fourth precipitation adjustment, using the same 0 to 10 check.
	''' </summary>
	Private Sub txtoropptadj4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroPptAdj4.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroPptAdj4.Text, tempstate) Then
            Select Case tempstate
                Case Is < 0
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj4.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj4.Focus()
            End Select
        Else
            MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
            txtOroPptAdj4.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the fifth precipitation adjustment, which ends the precipitation adjustment group.
	''' </summary>
	Private Sub txtoropptadj5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOroPptAdj5.Validating
        If ok_to_validate = False Then Exit Sub
        Dim tempstate As Single
        If Single.TryParse(txtOroPptAdj5.Text, tempstate) Then
            Select Case tempstate
                Case Is < 0
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj5.Focus()
                Case Is > 10
                    MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
                    e.Cancel = True
                    txtOroPptAdj5.Focus()
            End Select
        Else
            MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
            txtOroPptAdj5.Focus()
        End If
    End Sub


	''' <summary>
	''' Checks the latitude box. Unlike the weight and adjustment boxes, a blank entry is allowed
	''' here and is not treated as a parse failure.
	''' </summary>
	Private Sub txtLat_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLat.Validating
        If ok_to_validate = False Then Exit Sub
        ' Text made only of spaces counts as blank. The box is reset to an empty string so that
        ' later reads of txtLat.Text see "" and not the spaces, and the handler returns before
        ' TryParse would fail on it.
        If Trim(txtLat.Text) = "" Then
            txtLat.Text = ""
            Exit Sub
        End If
        Dim tempstate As Single
        ' The bounds are inclusive, so 0 and 90 both pass. For example, "90.01" matches Case Is >
        ' 90 and sets e.Cancel.
        If Single.TryParse(txtLat.Text, tempstate) Then
            Select Case tempstate
                Case Is < 0
                    MsgBox("Invalid latitude value. Enter a value between 0 and 90")
                    txtLat.Focus()
                ' Only the upper bound and the parse failure set e.Cancel in this handler.
                Case Is > 90
                    MsgBox("Invalid latitude value. Enter a value between 0 and 90")
                    e.Cancel = True
                    txtLat.Focus()
            End Select
        Else
            MsgBox("Invalid latitude value. Enter a value between 0 and 90")
            e.Cancel = True
            txtLat.Focus()
        End If
    End Sub

	''' <summary>
	''' Checks the elevation box. It uses the same blank-handling pattern as the latitude box, with
	''' bounds of -200 and 12000.
	''' </summary>
	Private Sub txtelev_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtElev.Validating
        If ok_to_validate = False Then Exit Sub
        ' As with latitude, whitespace-only text is cleared to "" and accepted without a message.
        If Trim(txtElev.Text) = "" Then
            txtElev.Text = ""
            Exit Sub
        End If
        Dim tempstate As Single
        ' A number is compared against the inclusive bounds -200 and 12000. For example, "12000"
        ' passes, while "12000.5" matches Case Is > 12000.
        If Single.TryParse(txtElev.Text, tempstate) Then
            Select Case tempstate
                Case Is < -200
                    MsgBox("Invalid elevation value. Enter a value between -200 and 12000")
                    txtElev.Focus()
                ' This case sets e.Cancel, so an elevation above 12000 holds focus in the box
                ' until it is corrected or validation is switched off through ok_to_validate.
                Case Is > 12000
                    MsgBox("Invalid elevation value. Enter a value between -200 and 12000")
                    e.Cancel = True
                    txtElev.Focus()
            End Select
        Else
            MsgBox("Invalid elevation value. Enter a value between -200 and 12000")
            e.Cancel = True
            txtElev.Focus()
        End If
    End Sub

End Class
