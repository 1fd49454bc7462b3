' Lets the user pick one of five daily-processing modes and an administration number, and stores
' the choice in the shared values TMPidaily (1 to 5) and TMPiwrad (a string with five decimals).
' On load, each set file path (dddfile, admfile, addfile) is checked on disk. A missing file
' clears its path and disables the options that need it, and a saved mode that is now disabled
' falls back to mode 5. The option handlers switch which buttons and the admin-number box can be
' used, the box's Validating handler range-checks its text, and OK writes the results before
' closing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmDailyProcessing
    Inherits System.Windows.Forms.Form

    Private Sub cmdAdminNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdminNo.Click

        Call frmAdminNo.ShowDialog()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ' Closing here leaves TMPidaily untouched, though TMPiwrad may already hold a value
        ' written by txtAdminNo_Validating.
        Me.Close()

    End Sub

    Private Sub cmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOkay.Click

        'if no option is selected, processing stops as usual in other modules
        'we'll always set a default administration number
        Dim d As Double = 99999
        ' Modes 1, 2 and 4 accept any number that parses, while modes 3 and 5 also require 0 to
        ' 99999. A failed check stores "99999.00000". For example, text "12.5" in mode 3 stores
        ' "12.50000", while "123456" stores "99999.00000".
        If Option1.Checked Then
            TMPidaily = 1
            If Double.TryParse(txtAdminNo.Text, d) Then
                TMPiwrad = d.ToString("#####0.00000")
            Else
                'assign a BAD admin no, which should stop operations
                TMPiwrad = "99999" & ".00000"
            End If
        ElseIf Option2.Checked Then
            TMPidaily = 2
            If Double.TryParse(txtAdminNo.Text, d) Then
                TMPiwrad = d.ToString("#####0.00000")
            Else
                'assign a BAD admin no, which should stop operations
                TMPiwrad = "99999" & ".00000"
            End If
        ElseIf Option3.Checked Then
            TMPidaily = 3
            If Double.TryParse(txtAdminNo.Text, d) AndAlso d >= 0 AndAlso d <= 99999 Then
                TMPiwrad = d.ToString("#####0.00000")
            Else
                'assign a BAD admin no, which should stop operations
                TMPiwrad = "99999" & ".00000"
            End If
        ElseIf Option4.Checked Then
            TMPidaily = 4
            If Double.TryParse(txtAdminNo.Text, d) Then
                TMPiwrad = d.ToString("#####0.00000")
            Else
                'assign a BAD admin no, which should stop operations
                TMPiwrad = "99999" & ".00000"
            End If
        ElseIf Option5.Checked Then
            TMPidaily = 5
            If Double.TryParse(txtAdminNo.Text, d) AndAlso d >= 0 AndAlso d <= 99999 Then
                TMPiwrad = d.ToString("#####0.00000")
            Else
                'assign a BAD admin no, which should stop operations
                TMPiwrad = "99999" & ".00000"
            End If
        Else
            'nothing selected, do nothing
        End If

        ' With no option checked, this handler changes neither shared value.
        Me.Close()

    End Sub

    Private Sub cmdViewDailyDiversions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewDailyDiversions.Click

        ' Modal, so control returns here only after the viewer is closed.
        Call frmDDD2.ShowDialog()

    End Sub

    Private Sub frmDailyProcessing_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Everything starts enabled, and each missing or unset file path below then switches off
        ' the controls that depend on it.
        Option1.Enabled = True
        Option2.Enabled = True
        Option3.Enabled = True
        Option4.Enabled = True
        Option5.Enabled = True
        cmdViewDailyDiversions.Enabled = True
        cmdAdminNo.Enabled = True
        lblSingleAdminNo.Enabled = True
        txtAdminNo.Enabled = True

        'Following must use My (not Me) to work with Shared method (in VB.NET at least)
        If dddfile <> "" Then
            If Not My.Computer.FileSystem.FileExists(dddfile) Then
                MsgBox("Warning: Specified daily diversion file (" & dddfile & ") does not exist.  Daily diversion options disabled.")
                ' Clearing the path makes the check below treat the file as unset, and the cleared
                ' value stays in the shared variable after this form closes.
                dddfile = ""
            End If
        End If
        ' Taken together, option 1 needs the daily diversion and daily administration files,
        ' option 2 needs the daily diversion and monthly administration files, option 3 needs only
        ' the daily diversion file, option 4 needs only the monthly administration file, and
        ' option 5 needs none.
        If dddfile = "" Then
            Option1.Enabled = False
            Option2.Enabled = False
            Option3.Enabled = False
            cmdViewDailyDiversions.Enabled = False
        End If

        If admfile <> "" Then
            If Not My.Computer.FileSystem.FileExists(admfile) Then
                MsgBox("Warning: Specified monthly administration file (" & admfile & ") does not exist.  Monthly administration options disabled.")
                admfile = ""
            End If
        End If
        If admfile = "" Then
            Option2.Enabled = False
            Option4.Enabled = False
        End If
        If addfile <> "" Then
            If Not My.Computer.FileSystem.FileExists(addfile) Then
                MsgBox("Warning: Specified daily administration file (" & addfile & ") does not exist.  Daily administration options disabled.")
                addfile = ""
            End If

        End If
        If addfile = "" Then
            Option1.Enabled = False
        End If

        ' cmdAdminNo stays enabled if either administration file is present.
        If admfile = "" And addfile = "" Then
            cmdAdminNo.Enabled = False
        End If



        'make sure admin no. is between 0 and 99999
        Dim d As Double = 0
        ' TMPiwrad is normalized before any option is checked below, because the Option3 and
        ' Option5 handlers copy it into the text box. For example, "250" becomes "250.00000",
        ' while "-3", "100000" or non-numeric text becomes "99999.00000".
        If Double.TryParse(TMPiwrad, d) Then
            Select Case d
                Case 0 To 99999
                    TMPiwrad = d.ToString("#####0.00000")
                Case Else
                    TMPiwrad = "99999.00000"
            End Select
        Else
            TMPiwrad = "99999.00000"
        End If
        txtAdminNo.Text = TMPiwrad


        ' Setting Checked raises that option's CheckedChanged handler, which sets the enabled
        ' state of the buttons and text box. A stored mode whose option was disabled above, or any
        ' value outside 1 to 5, falls back to mode 5, which depends on no file.
        Select Case TMPidaily
            Case 1
                If Option1.Enabled = True Then
                    Option1.Checked = True
                Else
                    'leave it unchecked
                    TMPidaily = 5
                    Option5.Checked = True
                End If
            Case 2
                If Option2.Enabled = True Then
                    Option2.Checked = True
                Else
                    'leave it unchecked
                    TMPidaily = 5
                    Option5.Checked = True
                End If
            Case 3
                If Option3.Enabled = True Then
                    Option3.Checked = True
                Else
                    'leave it unchecked
                    TMPidaily = 5
                    Option5.Checked = True
                End If
            Case 4
                If Option4.Enabled = True Then
                    Option4.Checked = True
                Else
                    'leave it unchecked
                    TMPidaily = 5
                    Option5.Checked = True
                End If
            Case 5
                'Option5.Enabled should always be true
                TMPidaily = 5
                Option5.Checked = True
            Case Else
                'Default is single monthly round off
                TMPidaily = 5
                Option5.Checked = True
        End Select

        Me.Validate()

    End Sub

    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        ' Only the newly checked option acts here, since the option being unchecked also raises
        ' this event with Checked false. Options 1 and 2 take administration numbers through
        ' cmdAdminNo, so the single-number box is disabled.
        If eventSender.Checked Then

            cmdViewDailyDiversions.Enabled = True
            cmdAdminNo.Enabled = True
            lblSingleAdminNo.Enabled = False
            txtAdminNo.Enabled = False

        End If
    End Sub

    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If eventSender.Checked Then

            cmdViewDailyDiversions.Enabled = True
            cmdAdminNo.Enabled = True
            lblSingleAdminNo.Enabled = False
            txtAdminNo.Enabled = False

        End If
    End Sub

    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        If eventSender.Checked Then

            cmdViewDailyDiversions.Enabled = True
            lblSingleAdminNo.Enabled = True
            cmdAdminNo.Enabled = False
            txtAdminNo.Enabled = True
            ' Resets the box to the last stored number and drops any edits that were not saved.
            txtAdminNo.Text = VB6.Format(TMPiwrad, "#####0.00000")

        End If
    End Sub

    Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
        If eventSender.Checked Then

            ' Mode 4 uses no daily diversion file, so its viewer is disabled.
            cmdViewDailyDiversions.Enabled = False
            cmdAdminNo.Enabled = True
            lblSingleAdminNo.Enabled = False
            txtAdminNo.Enabled = False

        End If
    End Sub

    Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
        If eventSender.Checked Then

            cmdViewDailyDiversions.Enabled = False
            cmdAdminNo.Enabled = False
            lblSingleAdminNo.Enabled = True
            txtAdminNo.Enabled = True
            ' Same reset as option 3, since mode 5 also takes its single number from this box.
            txtAdminNo.Text = VB6.Format(TMPiwrad, "#####0.00000")

        End If
    End Sub

    Private Sub txtAdminNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAdminNo.Validating
        'make sure admin no. is between 0 and 99999
        Dim d As Double
        ' Text that is out of range or not numeric shows a message and returns focus, but leaves
        ' TMPiwrad unchanged. A valid entry is reformatted and stored in both places; for example,
        ' "42" becomes "42.00000".
        If Double.TryParse(txtAdminNo.Text, d) Then
            Select Case d
                Case Is < 0
                    MsgBox("Administration number must be a number between 0 and 99999", MsgBoxStyle.Critical)
                    txtAdminNo.Focus()
                Case Is > 99999
                    MsgBox("Administration number must be a number between 0 and 99999", MsgBoxStyle.Critical)
                    txtAdminNo.Focus()
                Case Else
                    TMPiwrad = d.ToString("####0.00000")
                    txtAdminNo.Text = TMPiwrad
            End Select
        Else
            MsgBox("Administration number must be a number between 0 and 99999", MsgBoxStyle.Critical)
            txtAdminNo.Focus()
        End If

    End Sub

End Class
