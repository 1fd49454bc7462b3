' Shows one water structure, chosen by its WDID, as a two-column list of parameter names and
' values fetched from a web service. The caller sets WDID before the form is shown. On load the
' form logs in, attaches the session to the service, and asks for the structure list and
' measurement types for that WDID. It builds a table of ten fixed rows from the first structure
' plus three rows for each measurement type, then binds the table to the grid. A wait cursor is
' shown while this runs and is reset in Finally.
Imports statecui.us.co.state.zalmenex.www

Public Class StructureDataPreviewForm

    ''' <summary>
    ''' Read only by the Load handler, so it must be set through WDID before the form loads, or both
    ''' web calls get no identifier.
    ''' </summary>
    Private wd_id As String

    Public Property WDID() As String
        Get
            Return wd_id
        End Get
        Set(ByVal value As String)
            wd_id = value
        End Set
    End Property

    Private Sub StructureDataPreviewForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim data_row As DataRow

        Dim StateCUWebService As New StateCU
        Dim StateCuAuthenticationHeaderValue As HbAuthenticationHeader
        Dim StateCuLogin As New Login
        StateCuAuthenticationHeaderValue = New HbAuthenticationHeader
        ' Logging in first gives a user number and session id; they go into the authentication
        ' header on the service object, and the later calls on the same object send that header.
        StateCuLogin = StateCUWebService.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        StateCuAuthenticationHeaderValue.UserNum = StateCuLogin.userNum
        StateCuAuthenticationHeaderValue.SessionID = StateCuLogin.sessionId.ToString
        StateCUWebService.HbAuthenticationHeaderValue = StateCuAuthenticationHeaderValue

        ' Set just before Try, so the Finally block resets it even when a web call throws.
        Me.Cursor = Cursors.WaitCursor
        Try


        Dim ws_diversion_structure_array() As [Structure]
        ws_diversion_structure_array = StateCUWebService.GetStructureList_WDID(wd_id)
        ' When no structure list comes back, the cursor is reset and the grid stays empty.
        If ws_diversion_structure_array Is Nothing Then
            Me.Cursor = Cursors.Default

        Else
            Dim ws_site_diversion_code_array() As StructureMeasurementType
            Dim loopCounter As Int32
            Dim dt As DataTable
            ws_site_diversion_code_array = StateCUWebService.GetStructureMeasurementTypes(wd_id)

            ' start processing diversion site and write to table.
            dt = New DataTable

            ' Both columns hold strings, so numbers such as elevation or coordinates are stored as
            ' their text form.
            With dt
                .Columns.Add("parameter", GetType(String))
                .Columns.Add("value", GetType(String))
            End With

            ' Only the first structure in the returned array is shown; an array with no elements
            ' would fail here on index 0.
            data_row = dt.NewRow()
            data_row("parameter") = "Structure Name"
            data_row("value") = ws_diversion_structure_array(0).structureName
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "Structure ID (WDID)"
            data_row("value") = ws_diversion_structure_array(0).wdid
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "County"
            data_row("value") = ws_diversion_structure_array(0).county
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "Division"
            data_row("value") = ws_diversion_structure_array(0).div
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "Elevation"
            data_row("value") = ws_diversion_structure_array(0).elev
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "Latitude"
            data_row("value") = ws_diversion_structure_array(0).latdecdeg
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "Longitude"
            data_row("value") = ws_diversion_structure_array(0).longdecdeg
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "UTM X"
            data_row("value") = ws_diversion_structure_array(0).UTM_x
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "UTM Y"
            data_row("value") = ws_diversion_structure_array(0).UTM_y
            dt.Rows.Add(data_row)

            data_row = dt.NewRow()
            data_row("parameter") = "Structure Type"
            data_row("value") = ws_diversion_structure_array(0).structureType
            dt.Rows.Add(data_row)

            ws_site_diversion_code_array = StateCUWebService.GetStructureMeasurementTypes(wd_id)

            ' Each measurement type adds three rows, numbered from 1. For example, two types add
            ' "Structure diversion 1 code", "start year" and "end year", then the same three for
            ' 2, giving 16 rows in all.
            For loopCounter = 0 To ws_site_diversion_code_array.Length - 1
                data_row = dt.NewRow()
                data_row("parameter") = "Structure diversion " & loopCounter + 1 & " code"
                data_row("value") = ws_site_diversion_code_array(loopCounter).identifier
                dt.Rows.Add(data_row)

                data_row = dt.NewRow()
                data_row("parameter") = "Structure diversion " & loopCounter + 1 & " start year"
                data_row("value") = ws_site_diversion_code_array(loopCounter).startYear
                dt.Rows.Add(data_row)

                data_row = dt.NewRow()
                data_row("parameter") = "Structure diversion " & loopCounter + 1 & " end year"
                data_row("value") = ws_site_diversion_code_array(loopCounter).endYear
                dt.Rows.Add(data_row)
            Next loopCounter

            ' The grid columns are found by the DataTable column names, and DisplayIndex keeps the
            ' parameter name left of its value.
            With Me.DataGridView1
                .DataSource = dt
                With .Columns("parameter")
                    .HeaderText = "Parameter Name"
                    .Width = 300
                    .DisplayIndex = 0
                End With
                With .Columns("value")
                    .HeaderText = "Value"
                    .Width = 100
                    .DisplayIndex = 1
                End With
            End With

            Me.Text = "Preview diversion structure information"
            Me.Cursor = Cursors.Default
        End If
        Finally
        ' Runs on success and on any exception, so the wait cursor never stays on after the load
        ' ends.
        Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
