' Lets the user pick one or more measurement time series for one structure, fetched from a remote
' web service and shown as checkable grid rows. On load the form logs in, attaches an
' authentication header, queries the service with the WDID set beforehand, and refills the shared
' dataset table "wizard_structure_diversion_list" that the grid is bound to. The OK button
' enforces the selection rules before closing with an OK result. Any other close clears that
' table, so callers should read the ticked rows only after OK. A separate button previews the
' highlighted row in another modal form.
Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class StructureDiversionTypesSelectionForm
    Private wd_id As String
    ''' <summary>
    ''' Set this before showing the form, because Load uses it for the query, for each row's wdid
    ''' column and for the title bar.
    ''' </summary>
    Public Property WDID() As String
        Get
            Return wd_id
        End Get
        Set(ByVal value As String)
            wd_id = value
        End Set
    End Property

    ''' <summary>
    ''' The table lives in the shared dataset, so its rows outlast this form; they are kept for the
    ''' caller after OK and discarded on Cancel or any other close.
    ''' </summary>
    Private Sub StructureDiversionTypesSelectionForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            StateCUDataSet.Tables("wizard_structure_diversion_list").Clear()
        End If
    End Sub
    Private Sub StructureDiversionTypesSelectionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Connect to the web_services for the data
        Dim sc As New statecui.us.co.state.zalmenex.www.StateCU
        Dim s_auth_h As statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
        Dim l As New statecui.us.co.state.zalmenex.www.Login
        Dim ls As System.Guid
        Dim d As statecui.us.co.state.zalmenex.www.StructureMeasurementType()
        Dim i As Integer
        Dim r As DataRow

        ' Create the soap authentication header
        s_auth_h = New us.co.state.zalmenex.www.HbAuthenticationHeader
        ' The login must come before the query. Its user number and session id are copied into the
        ' header, and the proxy then sends that header with later calls.
        l = sc.StateCuLogin(statecui.Dimensions.hbws_username, statecui.Dimensions.hbws_password)
        s_auth_h.UserNum = l.userNum
        s_auth_h.SessionID = l.sessionId.ToString
        sc.HbAuthenticationHeaderValue = s_auth_h

        ' Set the cursor
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Query the web services
        d = sc.GetStructureMeasurementTypes(wd_id)

        ' Display the records found
        If d Is Nothing Then
            ' When the service returns Nothing, the table is emptied and the jump skips grid
            ' binding and the title update.
            PublicFunctions.StateCUDataSet.Tables("wizard_structure_diversion_list").Clear()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            GoTo EndOnErrorFound
        Else
            PublicFunctions.StateCUDataSet.Tables("wizard_structure_diversion_list").Clear()
            ' div_index is 1-based: the third record (i = 2) gets div_index 3. Every row starts
            ' with select_div False, so nothing counts as selected until the user ticks it.
            For i = 0 To d.Length - 1 Step 1
                ' Create temporary data row to work with
                r = StateCUDataSet.Tables("wizard_structure_diversion_list").NewRow

                ' Load the information into the row
                r.Item("select_div") = False
                r.Item("wdid") = Me.wd_id
                r.Item("div_index") = i + 1
                r.Item("measurementNum") = d(i).measurementNum
                r.Item("measurementType") = d(i).measurementType
                r.Item("identifier") = d(i).identifier
                r.Item("quality") = d(i).quality
                r.Item("source") = d(i).source
                r.Item("type") = d(i).type
                r.Item("timeStep") = d(i).timeStep
                r.Item("measurementCount") = d(i).measurementCount
                r.Item("startYear") = d(i).startYear
                r.Item("endYear") = d(i).endYear

                ' Copy the row into the table.
                StateCUDataSet.Tables("wizard_structure_diversion_list").Rows.Add(r)
            Next i
            With Me.DataGridView1
                ' Set the data source of the grid view
                .DataSource = StateCUDataSet.Tables("wizard_structure_diversion_list")

                ' Format all columns that can be seen.
                Dim g As System.Windows.Forms.DataGridViewColumn
                ' All bound columns are hidden first and then only eight are shown, with fixed
                ' widths and order. measurementNum and measurementType stay hidden but remain in
                ' each row for the preview button.
                For Each g In .Columns
                    g.Visible = False
                Next g
                ' The narrow, untitled first column holds the select_div flag that Button1_Click
                ' counts.
                With Me.DataGridView1.Columns("select_div")
                    .Visible = True
                    .Width = 20
                    .HeaderText = ""
                    .DisplayIndex = 0
                End With
                With Me.DataGridView1.Columns("type")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Type"
                    .DisplayIndex = 1
                End With
                With Me.DataGridView1.Columns("timeStep")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Time Step"
                    .DisplayIndex = 2
                End With
                With Me.DataGridView1.Columns("identifier")
                    .Visible = True
                    .Width = 150
                    .HeaderText = "Identifier"
                    .DisplayIndex = 3
                End With
                With Me.DataGridView1.Columns("quality")
                    .Visible = True
                    .Width = 50
                    .HeaderText = "Quality"
                    .DisplayIndex = 4
                End With
                With Me.DataGridView1.Columns("startYear")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Start Year"
                    .DisplayIndex = 5
                End With
                With Me.DataGridView1.Columns("endYear")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "End Year"
                    .DisplayIndex = 6
                End With
                With Me.DataGridView1.Columns("measurementCount")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Meas Count"
                    .DisplayIndex = 7
                End With

            End With
            ' Update the title bar
            Me.Text = "Select HydroBase diversion data for structure " & Me.wd_id

            ' Set the cursor
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

        ' If jumped, end the procedure
EndOnErrorFound:  ' If error prior to display of forms
        Exit Sub
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    ''' <summary>
    ''' A RowIndex of -1 means the header row, so a click there returns False even in a link column.
    ''' </summary>
    Private Function IsANonHeaderLinkCell(ByVal cellEvent As System.Windows.Forms.DataGridViewCellEventArgs) As Boolean
        ' Return true if the user clicks on a
        ' celll in any column of type DataGridViewLinkColumn.
        If TypeOf DataGridView1.Columns(cellEvent.ColumnIndex) Is DataGridViewLinkColumn Then
            If cellEvent.RowIndex <> -1 Then Return True
        End If
        ' Return false for all non-link cells. 
        Return False
    End Function
    ''' <summary>
    ''' This is the button-column counterpart of the link check above, with the same header
    ''' exclusion.
    ''' </summary>
    Private Function IsANonHeaderButtonCell(ByVal cellEvent As System.Windows.Forms.DataGridViewCellEventArgs) As Boolean
        ' Return true if the user clicks on a
        ' celll in any column of type DataGridViewButtonColumn.
        If TypeOf DataGridView1.Columns(cellEvent.ColumnIndex) Is DataGridViewButtonColumn Then
            If cellEvent.RowIndex <> -1 Then Return True
        End If
        ' Return false for all non-button cells. 
        Return False
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A Cancel result makes the FormClosed handler clear the shared table.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Get the number of rows selected
        Dim row_cnt As Integer
        ' Check to make sure something is selected
        row_cnt = StateCUDataSet.Tables("wizard_structure_diversion_list").Select("select_div = TRUE").Length
        ' The count comes from the table's select_div values, not from the grid's highlighted
        ' rows. With zero ticked the form stays open, and with exactly one it always closes with
        ' OK.
        Select Case row_cnt
            Case 0
                MsgBox("Error: At least one diversion time series must be selected.")
                Exit Sub
            Case 1
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Case Else
                ' With two or more ticked rows, the choice is rejected whenever the table's first
                ' row is among them, because the message treats that row as DivTotal. For example,
                ' ticking rows 1 and 3 shows the error, while ticking rows 2 and 3 closes with OK.
                If StateCUDataSet.Tables("wizard_structure_diversion_list").Rows(0).Item("select_div") = True Then
                    MsgBox("Error: DivTotal can not be combined with other DivClasses.")
                    Exit Sub
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
        End Select
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Open the Diversion data preview form
        If Me.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim diversion_preview_form As DiversionDataPreviewForm2
        diversion_preview_form = New DiversionDataPreviewForm2
        With Me.DataGridView1.SelectedRows(0)
            ' The hidden measurementNum cell is converted with CInt. The other two values are
            ' passed through as they come from the cells.
            diversion_preview_form.measurementNumber = CInt(.Cells.Item("measurementNum").Value)
            diversion_preview_form.measurementType = .Cells.Item("measurementType").Value
            diversion_preview_form.identifier = .Cells.Item("identifier").Value
            diversion_preview_form.ShowDialog()
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here once
        ' the preview returns.
        diversion_preview_form.Dispose()
    End Sub
End Class
