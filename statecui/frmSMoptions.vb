' Edits the soil moisture options kept in the shared TMP variables. Load copies those values into
' the radio buttons and text boxes, and it decides which controls can be used from the rerouting
' option on frmStrucControl. The two content buttons then enable or disable the fraction inputs as
' the user switches between them. Save checks the inputs and writes every value back before
' closing. Cancel and any failed check leave the TMP variables as they were.
Option Strict Off
Option Explicit On
Friend Class frmSMoptions
	Inherits System.Windows.Forms.Form
	
	'===============================================================================
	'Open and close the Soil Moisture Options menu form
	'
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		' These three integers are codes read from the radio buttons. iprytsm is 1 for seniority
		' and 0 otherwise, ipresim is 1 for presimulation and 0 for user input, and ismsw follows
		' ipresim as 2 or 1.
		Dim iprytsm As Integer
		Dim ipresim As Integer
		Dim ismsw As Integer
		' The fractions start from the stored values. When presimulation is chosen the text boxes
		' are not read, so Save writes the old fractions back unchanged. For example, with
		' presimulation checked only Text4 is checked, and TMPis1 to TMPis3 keep their values.
		Dim s1 As Single = TMPis1
		Dim s2 As Single = TMPis2
		Dim s3 As Single = TMPis3
		Dim smcar As Single
		'Determine if the operating method has changed
		If btnSMOpSeniority.Checked = True Then
			iprytsm = 1
		ElseIf btnSMOpSeniority.Checked = False Then 
			' Any state other than seniority checked stores 0, including both buttons unchecked.
			iprytsm = 0
		End If
		
		'Determine if the content method has changed
		If btnSMContentPresim.Checked = True Then
			ipresim = 1
			' ismsw is not taken from any control; it simply tracks the content choice, 2 for
			' presimulation and 1 for user input.
			ismsw = 2
		ElseIf btnSMContentPresim.Checked = False Then 
			ipresim = 0
			ismsw = 1
            ' TryParse writes into a local, so the stored values change only after every
            ' check below passes.
            If Single.TryParse(Text1.Text, s1) Then
                ' The range is inclusive, so 0 and 1 pass. Text such as NaN parses, but it fails
                ' both comparisons, so Not rejects it with the same message as text that does not
                ' parse.
                If Not (s1 >= 0.0 And s1 <= 1.0) Then
                    MyMsgBoxPrompt = "The senior soil moisture fraction must be a value between 0.0 and 1.0."
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check Data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Text1.Focus()
                    Exit Sub
                End If
            Else
                MyMsgBoxPrompt = "The senior soil moisture fraction must be a value between 0.0 and 1.0."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Text1.Focus()
                Exit Sub
            End If

            ' Text2 and Text3 are checked in user-input mode even when Load has hidden them. They
            ' then hold the stored values, so they pass as long as those values are in range.
            If Single.TryParse(Text2.Text, s2) Then
                If Not (s2 >= 0.0 And s2 <= 1.0) Then
                    MyMsgBoxPrompt = "The junior soil moisture fraction must be a value between 0.0 and 1.0."
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check Data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Text2.Focus()
                    Exit Sub
                End If
            Else
                MyMsgBoxPrompt = "The junior soil moisture fraction must be a value between 0.0 and 1.0."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Text2.Focus()
                Exit Sub
            End If

            If Single.TryParse(Text3.Text, s3) Then
                If Not (s3 >= 0.0 And s3 <= 1.0) Then
                    MyMsgBoxPrompt = "The other soil moisture fraction must be a value between 0.0 and 1.0."
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check Data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Text3.Focus()
                    Exit Sub
                End If
            Else
                MyMsgBoxPrompt = "The other soil moisture fraction must be a value between 0.0 and 1.0."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Text3.Focus()
                Exit Sub
            End If
        End If

        'Verify the winter precipitation fraction is between 0.0 and 1.0
        If Single.TryParse(Text4.Text, smcar) Then
            ' Unlike the three fractions, this value is checked and stored in both content modes.
            If Not (smcar >= 0.0 And smcar <= 1.0) Then
                MyMsgBoxPrompt = "The Fraction of Winter Precipition must be a value between 0.0 and 1.0."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Text4.Focus()
                Exit Sub
            End If
        Else
            MyMsgBoxPrompt = "The Fraction of Winter Precipition must be a value between 0.0 and 1.0."
            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text4.Focus()
            Exit Sub
        End If

        ' This point is reached only after every check passes, and all seven values are written
        ' together here.
        TMPiprytsm = iprytsm
        TMPipresim = ipresim
        TMPismsw = ismsw
        TMPis1 = s1
        TMPis2 = s2
        TMPis3 = s3
        TMPismcar = smcar
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ' Cancel writes no TMP values itself, and a failed Save stores none either.
        Me.Close()

    End Sub

    Private Sub btnSMContentPresim_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSMContentPresim.CheckedChanged
        ' eventSender is late bound under Option Strict Off. The handler acts only when this
        ' button becomes checked, and ignores the event raised when it is unchecked.
        If eventSender.Checked Then

            Label3.Enabled = False
            Label4.Enabled = False
            Text1.Enabled = False
            Label5.Enabled = False
            Text2.Enabled = False
            Label6.Enabled = False
            Text3.Enabled = False
        End If
    End Sub

    Private Sub btnSMContentUserInput_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSMContentUserInput.CheckedChanged
        If eventSender.Checked Then

            ' With rerouting on, all three fractions become editable. Otherwise only Label3,
            ' Label4 and Text1 are enabled, which matches Load hiding the other fields in that
            ' case.
            If frmStrucControl.optionWatRtYes.Checked = True And frmStrucControl.optionWatRtNo.Checked = False Then
                Label3.Enabled = True
                Label4.Enabled = True
                Text1.Enabled = True
                Label5.Enabled = True
                Text2.Enabled = True
                Label6.Enabled = True
                Text3.Enabled = True
            Else
                Label3.Enabled = True
                Label4.Enabled = True
                Text1.Enabled = True
            End If
        End If
    End Sub

    Private Sub frmSMoptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Determine if watershed rerouting methods should be enabled
        If frmStrucControl.optionWatRtYes.Checked = True Then
            ' This is the first enable pass. The TMPiwatsup check below can only disable the frame
            ' again, never re-enable it.
            Frame1.Enabled = True
            btnSMOpSeniority.Enabled = True
            btnSMOpProration.Enabled = True
        Else
            Frame1.Enabled = False
            btnSMOpSeniority.Enabled = False
            btnSMOpSeniority.Checked = False
            btnSMOpProration.Enabled = False
            btnSMOpProration.Checked = False
        End If

        'Turn off operating methods if neither senior
        'right detail nor senior structure detail is used
        If TMPiwatsup = 4 Then
            ' This check runs after the rerouting check, so a TMPiwatsup of 4 turns the operating
            ' methods off even when rerouting is on.
            Frame1.Enabled = False
            btnSMOpSeniority.Enabled = False
            btnSMOpSeniority.Checked = False
            btnSMOpProration.Enabled = False
            btnSMOpProration.Checked = False
        End If

        'Set the operating option
        If TMPiprytsm = 0 Then
            ' This is set after the enable checks. The stored code therefore decides which
            ' operating button is checked, even when the frame was just disabled and its buttons
            ' unchecked.
            btnSMOpSeniority.Checked = False
            btnSMOpProration.Checked = True
        Else
            btnSMOpSeniority.Checked = True
            btnSMOpProration.Checked = False
        End If

        'Display the soil moisture variables
        Text1.Text = Str(TMPis1)
        ' Str gives a leading space for non-negative numbers. TryParse in Save accepts this as
        ' leading white space.
        Text2.Text = Str(TMPis2)
        Text3.Text = Str(TMPis3)

        'Set the content option and enable values if appropriate
        If TMPipresim = 0 Then
            'Soil moisture values are set by the user
            btnSMContentPresim.Checked = False
            ' Setting Checked here may raise the content CheckedChanged handlers above, so the
            ' lines after it settle the final Enabled and Visible states.
            btnSMContentUserInput.Checked = True
            Label3.Enabled = True
            Text1.Enabled = True
            If frmStrucControl.optionWatRtYes.Checked = True Then
                Label4.Enabled = True
                Label5.Enabled = True
                Text2.Enabled = True
                Label6.Enabled = True
                Text3.Enabled = True
            Else
                ' These fields are hidden rather than disabled, so the junior and other fractions
                ' disappear completely when rerouting is off.
                Label4.Visible = False
                Label5.Visible = False
                Text2.Visible = False
                Label6.Visible = False
                Text3.Visible = False
            End If
        Else
            'Soil moisture values are computed in the presimulation
            btnSMContentPresim.Checked = True
            ' In presimulation mode every fraction input is disabled, and Save ignores their text.
            btnSMContentUserInput.Checked = False
            Label3.Enabled = False
            Label4.Enabled = False
            Text1.Enabled = False
            Label5.Enabled = False
            Text2.Enabled = False
            Label6.Enabled = False
            Text3.Enabled = False
        End If

        'Display the fraction of winter precipitation to the soil moisture reservoir
        Text4.Text = TMPismcar

    End Sub
End Class
