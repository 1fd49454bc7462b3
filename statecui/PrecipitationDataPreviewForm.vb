' Shows a station's monthly precipitation totals in a grid when the form loads. The caller sets
' precipId and stationID first. The load handler then logs in to the web service with the
' module-level credentials and attaches the returned user number and session ID to the service
' proxy as its authentication header. It then requests the monthly records for precipId and binds
' them to DataGridView1, showing only the year, month and total columns.
Imports statecui.us.co.state.zalmenex.www

Public Class PrecipitationDataPreviewForm

    ''' <summary>
    ''' Identifier sent in the data request; it must be set before the form loads.
    ''' </summary>
    Private precip_id As Integer
    ''' <summary>
    ''' Used only in the window title.
    ''' </summary>
    Private station_id As String

    Public Property precipId() As Integer
        Get
            Return Me.precip_id
        End Get
        Set(ByVal Value As Integer)
            Me.precip_id = Value
        End Set
    End Property

    Public Property stationID() As String
        Get
            Return Me.station_id
        End Get
        Set(ByVal Value As String)
            Me.station_id = Value
        End Set
    End Property

    Private Sub PrecipitationDataPreviewForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dss As New StateCU
        Dim ah As New HbAuthenticationHeader
        Dim log As New Login
        Dim precip() As MonthlyPrecip
        Dim c As DataGridViewColumn

        With Me
            .Text = "Precipitation Data Preview Form"
        End With

        ' Runs before the wait cursor is set and outside the Try, so a login failure propagates
        ' without the cursor changing. The header is assigned before GetStationPrecip so that
        ' request carries this login's user number and session.
        log = dss.StateCuLogin(hbws_username, hbws_password)
        ah.UserNum = log.userNum
        ah.SessionID = log.sessionId.ToString
        dss.HbAuthenticationHeaderValue = ah

        Me.Cursor = Cursors.WaitCursor
        Try
        With DataGridView1
            ' Clear out the existing table.
            .Enabled = True

            .DataSource = Nothing

            ' Request data from hb web service.
            Me.Text = "Preview climate station " & Me.station_id & " monthly total precipitation data"

            ' Get the data.
            precip = dss.GetStationPrecip(Me.precip_id, 0, 0)

            ' Insert the results into the table.
            .DataSource = precip

            ' Initially hide all of the columns.
            For Each c In .Columns
                ' Every bound property of MonthlyPrecip starts hidden. The three named columns
                ' below must exist; otherwise the lookup returns Nothing and setting Visible
                ' throws.
                c.Visible = False
            Next

            ' Show the columns to the user and sequence them.
            With .Columns("calYear")
                .Visible = True
                .Width = 70
                .HeaderText = "Year"
                .DisplayIndex = 0
            End With
            With .Columns("calMonth")
                .Visible = True
                .Width = 70
                .HeaderText = "Month"
                .DisplayIndex = 1
            End With
            With .Columns("totalPrecip")
                .Visible = True
                .Width = 120
                .HeaderText = "Total precip. (in)"
                .DisplayIndex = 2
            End With

            ' Select the first row (before sorting).
            If (.Rows.Count > 0) Then

                .Rows(0).Selected = True
                ' Selects only visible cells, so the hidden columns stay out of the selection.
                For Each cell As DataGridViewCell In .Rows(0).Cells
                    If cell.Visible Then cell.Selected = True
                Next

            End If
        End With
        Finally
        ' Runs even if the request or binding throws, so the wait cursor is always restored.
        Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
