' Shows one climate station's attributes in a two-column name/value grid. The caller sets
' stationID before the form is shown. On load, the form logs in to the StateCU web service with
' the credentials held in Dimensions. It then attaches the returned user number and session ID as
' the authentication header and requests the station by ID. The first returned record becomes one
' table row per attribute, and the table is bound to the grid with fixed headers and widths.
Imports statecui.us.co.state.zalmenex.www

Public Class ClimateStationDataPreviewForm

    ''' <summary>
    ''' Station identifier sent to the service by the Load handler. It must be assigned through
    ''' stationID before Load runs, because nothing else sets it.
    ''' </summary>
    Private station_id As String

    Public Property stationID() As String
        Get
            Return station_id
        End Get
        Set(ByVal Value As String)
            station_id = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs once when the form first loads. Login and header setup come before the Try, so the wait
    ''' cursor covers only the station lookup and the display steps.
    ''' </summary>
    Private Sub ClimateStationDataPreviewForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim my_row As DataRow
        Dim my_table As DataTable

        Dim stateCUWS As New StateCU()
        Dim hb_header As HbAuthenticationHeader
        Dim stateCULogin As New Login

        hb_header = New HbAuthenticationHeader()

        stateCULogin = stateCUWS.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        ' The header must be filled in and assigned before GetStation_ID is called, because the
        ' proxy sends HbAuthenticationHeaderValue with the request. The session ID is stored in
        ' the header as text.
        hb_header.UserNum = stateCULogin.userNum
        hb_header.SessionID = stateCULogin.sessionId.ToString

        stateCUWS.HbAuthenticationHeaderValue = hb_header

        Me.Cursor = Cursors.WaitCursor
        Try

        ' Only element 0 of the returned array is read below, so the service must return at least
        ' one station. Any further stations in the array are not shown.
        Dim stationData As ClimateStation() = stateCUWS.GetStation_ID(station_id)

        ' A fresh table is built on each load. Both columns are string-typed, so numeric
        ' attributes such as elevation, coordinates and the counts are stored as text.
        my_table = New DataTable

        ' define columns
        With my_table
            .Columns.Add("parameter", GetType(String))
            .Columns.Add("value", GetType(String))
        End With

        ' Insert rows

        my_row = my_table.NewRow
        ' Each block follows the same three steps: create a row from the table schema, fill in the
        ' label and value, then add the row. NewRow alone does not put the row in the table, so
        ' leaving out Rows.Add drops that attribute. The order of the blocks is the display order.
        my_row.Item("parameter") = "Station Name"
        my_row.Item("value") = stationData(0).stationName
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Station ID"
        my_row.Item("value") = stationData(0).stationID
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "State"
        my_row.Item("value") = stationData(0).state
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "County"
        my_row.Item("value") = stationData(0).county
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Division"
        my_row.Item("value") = stationData(0).div
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Water District"
        my_row.Item("value") = stationData(0).wd
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Elevation"
        my_row.Item("value") = stationData(0).elev
        my_table.Rows.Add(my_row)

        '===================================
        my_row = my_table.NewRow
        my_row.Item("parameter") = "Latitude"
        my_row.Item("value") = stationData(0).latdecdeg
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Longitude"
        my_row.Item("value") = stationData(0).longdecdeg
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "UTM X"
        my_row.Item("value") = stationData(0).UTM_x
        my_table.Rows.Add(my_row)


        my_row = my_table.NewRow
        my_row.Item("parameter") = "UTM Y"
        my_row.Item("value") = stationData(0).UTM_y
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "First year of frost date data"
        my_row.Item("value") = stationData(0).frostStart
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Last year of frost date data"
        my_row.Item("value") = stationData(0).frostEnd
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Number of years of frost date data"
        ' The frost series is counted in years, while the temperature and precipitation series
        ' below are counted in months, as their labels state.
        my_row.Item("value") = stationData(0).frostCount
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "First year of monthly mean temperature data"
        my_row.Item("value") = stationData(0).meanTempStart
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Last year of monthly mean temperature data"
        my_row.Item("value") = stationData(0).meanTempEnd
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Number of months of monthly mean temperature data"
        my_row.Item("value") = stationData(0).meanTempCount
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "First year of monthly total precipitation data"
        my_row.Item("value") = stationData(0).precipStart
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Last year of monthly total precipitation data"
        my_row.Item("value") = stationData(0).precipEnd
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Number of months of monthly total precipitation data"
        my_row.Item("value") = stationData(0).precipCount
        my_table.Rows.Add(my_row)

        '===============================================

        ' Bind the data table to the data grid view
        With DataGridView1
            ' Setting DataSource makes the grid generate columns named after the table's columns,
            ' and that naming is what lets Columns("parameter") and Columns("value") be found.
            ' Renaming a table column without changing these lookups leaves them Nothing.
            .DataSource = my_table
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

        Me.Text = "StateCU: Preview climate station information"
        ' The cursor is restored whether the steps above succeed or a service error or an empty
        ' result stops them.
        Finally
        Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
